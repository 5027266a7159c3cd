' Generated layer of the court's business objects: the columns of tblCourtTypePresentation as properties.
' The business rules of cCourtTypePresentation, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCourtTypePresentation")>
    Partial Public Class cBaseCourtTypePresentation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Passes the database up first. A non-Nothing pGlobals replaces the Shared GlobalClass for
        ''' all items, not only this presentation.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Wraps ID. cBaseCourtType stores an int column with this same name through GetValue and
        ''' SetValue.
        ''' </summary>
        Public Property CourtTypePresentationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' General_HeaderFormat, NewCase_CaseTypeDetailFormat, SentencingFormat and
        ''' ChargeDetailsFormat are four separate nvarchar columns kept as text; this class formats
        ''' nothing with them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property General_HeaderFormat As String
            Get
                Return CStrFromObj(GetValue("General_HeaderFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("General_HeaderFormat", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property NewCase_CaseTypeDetailFormat As String
            Get
                Return CStrFromObj(GetValue("NewCase_CaseTypeDetailFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("NewCase_CaseTypeDetailFormat", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SentencingFormat As String
            Get
                Return CStrFromObj(GetValue("SentencingFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("SentencingFormat", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ChargeDetailsFormat As String
            Get
                Return CStrFromObj(GetValue("ChargeDetailsFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("ChargeDetailsFormat", value)
            End Set
        End Property

        ''' <summary>
        ''' A bit column read through CBoolFromObj; it only records the choice, and nothing is shown
        ''' from this class.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property NewCase_ShowStatusDate As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_ShowStatusDate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_ShowStatusDate", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property General_Events_AppearanceReason As Boolean
            Get
                Return CBoolFromObj(GetValue("General_Events_AppearanceReason"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_Events_AppearanceReason", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypePresentation
        Inherits cBaseCourtTypePresentation

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCourtTypePresentations
        Inherits cGlobalList(Of cCourtTypePresentation)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Builds the list through its parameterless base constructor, then assigns _DB, and
        ''' touches the Shared GlobalClass only when pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Leaves _DB and GlobalClass to the base list, which receives the parent item.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
