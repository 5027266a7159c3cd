' Generated layer of the court's business objects: the columns of tblProsecutorFinalAction as properties.
' The business rules of cProsecutorFinalAction, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The key and four columns of tblProsecutorFinalAction are reached through the string names
    ''' used in each accessor.
    ''' </summary>
    <FENRIZATableInfo("tblProsecutorFinalAction")>
    Public Class cBaseProsecutorFinalAction
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' As in the other items, the database goes to the base first and GlobalClass changes only
        ''' for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' ProsecutorFinalActionID and ID are the same stored value under two names.
        ''' </summary>
        Public Property ProsecutorFinalActionID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                ' Active is stored exactly as given; any filtering of inactive rows is not done in
                ' this class.
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowCourtPhase As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowCourtPhase"))
            End Get
            Set(ByVal value As Boolean)
                ' AllowCourtPhase is an independent flag, and nothing here ties it to Active.
                SetValue("AllowCourtPhase", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProsecutorCode As String
            Get
                Return CStrFromObj(GetValue("ProsecutorCode"))
            End Get
            Set(ByVal value As String)
                ' ProsecutorCode is stored as free text with no length or format check here.
                SetValue("ProsecutorCode", value)
            End Set
        End Property

    End Class

    Partial Public Class cProsecutorFinalAction
        Inherits cBaseProsecutorFinalAction

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Only forwards the arguments, because constructors are not inherited.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBaseProsecutorFinalActions
        Inherits cGlobalList(Of cProsecutorFinalAction)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cProsecutorFinalActions
        Inherits cBaseProsecutorFinalActions

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database is assigned to _DB after the implicit parameterless base constructor
            ' has run, and a given pGlobals replaces the Shared GlobalClass for every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Forwards the parent item through cBaseProsecutorFinalActions to cGlobalList.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
