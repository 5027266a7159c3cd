' Generated layer of the court's business objects: the columns of tblCaseEmail as properties.
' The business rules of cCaseEmail, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Row of tblCaseEmail. Properties reach their columns by literal name through GetValue and
    ''' SetValue, with the SQL type recorded in DBColumn.
    ''' </summary>
    <FENRIZATableInfo("tblCaseEmail")>
    Public Class cBaseCaseEmail
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base. GlobalClass is shared, so a non-Nothing pGlobals replaces
        ''' it for every item, while Nothing leaves it as it was.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseEmailID wraps the inherited ID. UID, below, is a different, ordinary Integer column.
        ''' </summary>
        Public Property CaseEmailID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property UID As Integer
            Get
                Return CIntFromObj(GetValue("UID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("UID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FromAddress As String
            Get
                Return CStrFromObj(GetValue("FromAddress"))
            End Get
            Set(ByVal value As String)
                ' The from address, subject and body are stored as given. No format check,
                ' trimming or length limit is applied by these setters.
                SetValue("FromAddress", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Subject As String
            Get
                Return CStrFromObj(GetValue("Subject"))
            End Get
            Set(ByVal value As String)
                SetValue("Subject", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SentDate As Date
            Get
                Return CDateFromObj(GetValue("SentDate"))
            End Get
            Set(ByVal value As Date)
                ' Assigning an unset Date (Date.MinValue) to SentDate saves Nothing, so the column
                ' is cleared rather than given the minimum date.
                SetValue("SentDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SentByUserID As Integer
            Get
                Return CIntFromObj(GetValue("SentByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' SentByUserID = 0 is kept as 0, unlike SentDate, whose default becomes Nothing.
                SetValue("SentByUserID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Body As String
            Get
                Return CStrFromObj(GetValue("Body"))
            End Get
            Set(ByVal value As String)
                SetValue("Body", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                ' CaseID is an ordinary Integer column, and 0 is written as 0.
                SetValue("CaseID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseEmail
        Inherits cBaseCaseEmail

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseEmails
        Inherits FENRIZABaseClassCollection(Of cCaseEmail)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Assigns _DB directly. When pGlobals is given, it also sets the shared GlobalClass
            ' through the item type, the same value the item constructor sets.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Forwards the parent item to FENRIZABaseClassCollection and leaves _DB and
            ' GlobalClass to it.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
