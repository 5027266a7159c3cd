' Generated layer of the court's business objects: the columns of tblCasePartyAddress as properties.
' The business rules of cCasePartyAddress, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds the class to tblCasePartyAddress. The column name strings passed to GetValue and
    ''' SetValue are what select each value.
    ''' </summary>
    <FENRIZATableInfo("tblCasePartyAddress")>
    Public Class cBaseCasePartyAddress
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is replaced only for a non-null pGlobals. Because it is Shared, the new
        ''' value reaches every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key reuses the inherited ID rather than a column of its own, so CasePartyAddressID
        ''' and ID cannot differ.
        ''' </summary>
        Public Property CasePartyAddressID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Date.MinValue is written as Nothing, and any other date is written unchanged.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Stores display text, not a user key, so nothing here keeps it in step with any user
        ''' record. It changes only when set.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ModifiedByDisplayName As String
            Get
                Return CStrFromObj(GetValue("ModifiedByDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("ModifiedByDisplayName", value)
            End Set
        End Property

        ''' <summary>
        ''' With PartyAddressID below, this column links a case party to a party address as plain
        ''' integers. No object is loaded from either, and duplicates of the same pair are not
        ''' prevented here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartyAddressID As Integer
            Get
                Return CIntFromObj(GetValue("PartyAddressID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyAddressID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePartyAddress
        Inherits cBaseCasePartyAddress

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePartyAddresses
        Inherits FENRIZABaseClassCollection(Of cCasePartyAddress)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the database in _DB directly and changes the shared GlobalClass only when
        ''' pGlobals is supplied.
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
