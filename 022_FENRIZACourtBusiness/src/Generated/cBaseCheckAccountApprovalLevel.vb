' Generated layer of the court's business objects: the columns of tblCheckAccountApprovalLevel as properties.
' The business rules of cCheckAccountApprovalLevel, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Item class for a tblCheckAccountApprovalLevel row with three int column properties, one of
    ''' which has the same name, CheckAccountID, that cBaseCheckAccount uses for its ID alias.
    ''' </summary>
    <FENRIZATableInfo("tblCheckAccountApprovalLevel")>
    Public Class cBaseCheckAccountApprovalLevel
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is Shared, so this replaces it for every item, but only when pGlobals is
            ' not Nothing.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Getting or setting CheckAccountApprovalLevelID gets or sets the inherited ID.
        ''' </summary>
        Public Property CheckAccountApprovalLevelID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' ApprovalLevelID and ApprovalLevel are separate int columns, so writing one leaves the
        ''' other untouched.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ApprovalLevelID As Integer
            Get
                Return CIntFromObj(GetValue("ApprovalLevelID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ApprovalLevelID", value)
            End Set
        End Property

        ''' <summary>
        ''' A real column read through GetValue, not an alias of ID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CheckAccountID As Integer
            Get
                Return CIntFromObj(GetValue("CheckAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckAccountID", value)
            End Set
        End Property

        ''' <summary>
        ''' No range check: an ApprovalLevel of 0 or a negative number is passed to SetValue as
        ''' given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ApprovalLevel As Integer
            Get
                Return CIntFromObj(GetValue("ApprovalLevel"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ApprovalLevel", value)
            End Set
        End Property

    End Class

    Partial Public Class cCheckAccountApprovalLevel
        Inherits cBaseCheckAccountApprovalLevel

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments to the base constructor.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCheckAccountApprovalLevels
        Inherits FENRIZABaseClassCollection(Of cCheckAccountApprovalLevel)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Assigns _DB on the collection directly.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent item on and assigns neither _DB nor GlobalClass.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
