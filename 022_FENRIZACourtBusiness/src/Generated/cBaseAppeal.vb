' Generated layer of the court's business objects: the columns of tblAppeal as properties.
' The business rules of cAppeal, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Ties the class to tblAppeal. cAppeal builds three child lists, from tblAppealCase,
    ''' tblAppealParty and tblAppealRecordEntry, and the AppealID columns of those tables point back
    ''' to the ID exposed here.
    ''' </summary>
    <FENRIZATableInfo("tblAppeal")>
    Public Class cBaseAppeal
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the base ID. The AppealID columns of the child tables refer to this value.
        ''' </summary>
        Public Property AppealID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property AppealDispositionDate As Date
            Get
                Return CDateFromObj(GetValue("AppealDispositionDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is written as Nothing, so an appeal that has no disposition yet
                ' can be saved by leaving this property at its default value.
                SetValue("AppealDispositionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property AppealDate As Date
            Get
                Return CDateFromObj(GetValue("AppealDate"))
            End Get
            Set(ByVal value As Date)
                ' Uses the same rule: Date.MinValue is stored as Nothing, and any other date is
                ' stored as given.
                SetValue("AppealDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AppealType As String
            Get
                Return CStrFromObj(GetValue("AppealType"))
            End Get
            Set(ByVal value As String)
                SetValue("AppealType", value)
            End Set
        End Property

        ''' <summary>
        ''' A text column, kept apart from the integer CaseID below. Nothing here keeps the two
        ''' consistent.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property AppealCaseNumber As String
            Get
                Return CStrFromObj(GetValue("AppealCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("AppealCaseNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' CreateDate follows the Date.MinValue-to-Nothing rule as well.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' cAppeal.ParentCase uses CaseID only when no containing cCase is found. It caches the
        ''' loaded case and loads it again when CaseID changes. For example, with CaseID 7 it loads
        ''' case 7. After CaseID is set to 9, the next read sees 7 ≠ 9 and loads case 9. A CaseID of
        ''' 0 or less, or a Load result of 0, gives Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        ''' <summary>
        ''' The Boolean is passed to SetValue as given, so False is stored as False rather than
        ''' turned into Nothing.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property PrimaryCase As Boolean
            Get
                Return CBoolFromObj(GetValue("PrimaryCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PrimaryCase", value)
            End Set
        End Property

    End Class

    Partial Public Class cAppeal
        Inherits cBaseAppeal

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cAppeals
        Inherits FENRIZABaseClassCollection(Of cAppeal)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets _DB directly. Only a non-Nothing pGlobals changes the shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
