' Generated layer of the court's business objects: the columns of tblAutoDisposition as properties.
' The business rules of cAutoDisposition, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds this class to tblAutoDisposition. FieldName, FieldValue, ConditionalCompare and
    ''' AutoDispositionType are all plain nvarchar text, and nothing in this class checks or
    ''' interprets them.
    ''' </summary>
    <FENRIZATableInfo("tblAutoDisposition")>
    Public Class cBaseAutoDisposition
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' AutoDispositionID is an alias of the inherited ID, so it shares its value with ID.
        ''' </summary>
        Public Property AutoDispositionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldValue As String
            Get
                Return CStrFromObj(GetValue("FieldValue"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldValue", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AutoDispositionType As String
            Get
                Return CStrFromObj(GetValue("AutoDispositionType"))
            End Get
            Set(ByVal value As String)
                SetValue("AutoDispositionType", value)
            End Set
        End Property

        ''' <summary>
        ''' CourtTypeID is an int column. A court type of 0 is written as 0 and is not mapped to
        ''' Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldName As String
            Get
                Return CStrFromObj(GetValue("FieldName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ConditionalCompare As String
            Get
                Return CStrFromObj(GetValue("ConditionalCompare"))
            End Get
            Set(ByVal value As String)
                SetValue("ConditionalCompare", value)
            End Set
        End Property

        ''' <summary>
        ''' Sequence is stored as given, and this class enforces no ordering or uniqueness among
        ''' rows.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property Sequence As Integer
            Get
                Return CIntFromObj(GetValue("Sequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Sequence", value)
            End Set
        End Property

    End Class

    Partial Public Class cAutoDisposition
        Inherits cBaseAutoDisposition

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards to cBaseAutoDisposition, which applies pGlobals to the shared
            ' GlobalClass only when it is not Nothing.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cAutoDispositions
        Inherits FENRIZABaseClassCollection(Of cAutoDisposition)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB is set directly here, after the base collection's parameterless constructor has
            ' already run.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' This constructor passes the parent item to FENRIZABaseClassCollection without
            ' setting _DB or GlobalClass.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
