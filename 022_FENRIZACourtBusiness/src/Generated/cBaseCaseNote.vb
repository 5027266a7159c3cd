' Generated layer of the court's business objects: the columns of tblCaseNote as properties.
' The business rules of cCaseNote, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute names tblCaseNote. The class mixes Integer, String and Date columns, and each
    ''' Date setter turns Date.MinValue into Nothing before calling SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblCaseNote")>
    Public Class cBaseCaseNote
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database reaches the base constructor first. pGlobals replaces the Shared
        ''' GlobalClass only when it is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This property is an alias for ID, so it has no DBColumn attribute and no column key.
        ''' </summary>
        Public Property CaseNoteID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The column is typed int and read through CIntFromObj. Any Integer is passed through to
        ''' SetValue as given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PrivateNote As Integer
            Get
                Return CIntFromObj(GetValue("PrivateNote"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PrivateNote", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property NoteText As String
            Get
                Return CStrFromObj(GetValue("NoteText"))
            End Get
            Set(ByVal value As String)
                ' The text goes to SetValue exactly as supplied. Nothing here trims it or limits
                ' its length.
                SetValue("NoteText", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property NoteDate As Date
            Get
                Return CDateFromObj(GetValue("NoteDate"))
            End Get
            Set(ByVal value As Date)
                ' Because of CObj, the If result is an Object. A NoteDate of Date.MinValue is sent
                ' to SetValue as a null reference, while any other date is sent boxed. Without
                ' CObj, Nothing would turn back into Date.MinValue.
                SetValue("NoteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' The user ID is stored as given. Nothing in this class sets it automatically when
                ' the note is created.
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' This follows the same MinValue-to-Nothing rule as NoteDate, so clearing
                ' CreateDate means assigning Date.MinValue.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' ModifyDate is not updated by any other setter here. It changes only when
                ' assigned directly.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        ''' <summary>
        ''' The last column property is CourtTypePresentationID. Its key literal must match in the
        ''' getter and setter.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypePresentationID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypePresentationID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypePresentationID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseNote
        Inherits cBaseCaseNote

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseNotes
        Inherits FENRIZABaseClassCollection(Of cCaseNote)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' _DB takes the database after the implicit base constructor has run. A non-Nothing
            ' pGlobals changes GlobalClass for all items.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
