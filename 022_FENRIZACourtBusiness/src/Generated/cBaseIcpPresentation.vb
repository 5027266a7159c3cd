' Generated layer of the court's business objects: the columns of tblIcpPresentation as properties.
' The business rules of cIcpPresentation, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblIcpPresentation onto cBaseIcpPresentation, with IcpPresentationID aliasing the
    ''' inherited ID and every other property reading and writing a column by name through GetValue
    ''' and SetValue. The e-mail defaults are stored as plain strings and the event and court type
    ''' references as integers, and nothing here validates or combines them. cIcpPresentation
    ''' forwards its constructors, and cIcpPresentations holds the items in a
    ''' FENRIZABaseClassCollection.
    ''' </summary>
    <FENRIZATableInfo("tblIcpPresentation")>
    Public Class cBaseIcpPresentation
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property IcpPresentationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Bit column read with CBoolFromObj; the flag is only stored here and does not change any
        ''' of the e-mail strings below.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property IncludePartyEmails As Boolean
            Get
                Return CBoolFromObj(GetValue("IncludePartyEmails"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IncludePartyEmails", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer references converted with CIntFromObj; no check is made that the event type or
        ''' court type exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property EventTypeID As Integer
            Get
                Return CIntFromObj(GetValue("EventTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EventTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        ''' <summary>
        ''' The code is stored as given, with no uniqueness or format check in this class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property IcpPresentationCode As String
            Get
                Return CStrFromObj(GetValue("IcpPresentationCode"))
            End Get
            Set(ByVal value As String)
                SetValue("IcpPresentationCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EmailSubjectDefault As String
            Get
                Return CStrFromObj(GetValue("EmailSubjectDefault"))
            End Get
            Set(ByVal value As String)
                SetValue("EmailSubjectDefault", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property EMailBodyDefault As String
            Get
                Return CStrFromObj(GetValue("EMailBodyDefault"))
            End Get
            Set(ByVal value As String)
                SetValue("EMailBodyDefault", value)
            End Set
        End Property

        ''' <summary>
        ''' The column key is spelled like the property, EmailDefaultAdresses, in both the getter
        ''' and the setter, so both strings must change together with the column. The value is held
        ''' as one string, and nothing here splits it into separate entries.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property EmailDefaultAdresses As String
            Get
                Return CStrFromObj(GetValue("EmailDefaultAdresses"))
            End Get
            Set(ByVal value As String)
                SetValue("EmailDefaultAdresses", value)
            End Set
        End Property

    End Class

    Partial Public Class cIcpPresentation
        Inherits cBaseIcpPresentation

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cIcpPresentations
        Inherits FENRIZABaseClassCollection(Of cIcpPresentation)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The implicit parameterless base constructor runs, then _DB is set; a non-Nothing
            ' pGlobals replaces GlobalClass for every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Redeclared because constructors are not inherited; it passes the parent item to
        ''' FENRIZABaseClassCollection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
