' Generated layer of the court's business objects: the columns of tblNoteType as properties.
' The business rules of cNoteType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblNoteType. The four text columns have no backing fields in this class; each lives
    ''' only as a keyed value in the base item.
    ''' </summary>
    <FENRIZATableInfo("tblNoteType")>
    Public Class cBaseNoteType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Same rule as the other generated items: GlobalClass changes only when pGlobals is not
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias for ID, so any code reading ID sees the value written here.
        ''' </summary>
        Public Property NoteTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' RightKey and RightName (further down) are separate columns with separate keys, so
        ''' setting one never changes the other.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property RightKey As String
            Get
                Return CStrFromObj(GetValue("RightKey"))
            End Get
            Set(ByVal value As String)
                SetValue("RightKey", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        ''' <summary>
        ''' The getter and setter must use the same key string; renaming one without the other would
        ''' make the property read a different column than it writes.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property NoteTypeCode As String
            Get
                Return CStrFromObj(GetValue("NoteTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("NoteTypeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RightName As String
            Get
                Return CStrFromObj(GetValue("RightName"))
            End Get
            Set(ByVal value As String)
                SetValue("RightName", value)
            End Set
        End Property

    End Class

    Partial Public Class cNoteType
        Inherits cBaseNoteType

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments unchanged, so the optional-globals rule of the base constructor
        ''' still applies.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
