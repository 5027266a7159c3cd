' Generated layer of the court's business objects: the columns of tblCaseProcessActionCaseCharge as properties.
' The business rules of cCaseProcessActionCaseCharge, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The FENRIZATableInfo attribute maps this class to tblCaseProcessActionCaseCharge. Each row
    ''' ties one charge to one process action and holds its own bond amount, release option and
    ''' extradition code.
    ''' </summary>
    <FENRIZATableInfo("tblCaseProcessActionCaseCharge")>
    Public Class cBaseCaseProcessActionCaseCharge
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base. A non-Nothing pGlobals replaces the shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key comes from the inherited ID rather than a column, so it has no DBColumn
        ''' attribute.
        ''' </summary>
        Public Property CaseProcessActionCaseChargeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' This amount belongs to the charge row and is separate from SetBondAmount on
        ''' cBaseCaseProcessAction. Nothing here adds them up or keeps them in step.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property BondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("BondAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' The Decimal is stored as given; a value of 0 is stored as 0, not as Nothing.
                SetValue("BondAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' The code string is stored unchanged, with no check against a list of allowed codes in
        ''' this layer.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ReleaseOptionCode As String
            Get
                Return CStrFromObj(GetValue("ReleaseOptionCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ReleaseOptionCode", value)
            End Set
        End Property

        ''' <summary>
        ''' The charge key is stored as given, so 0 is stored as 0. The charge itself is not loaded
        ''' here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Like the other text columns, this passes through unchanged; an empty string is not
        ''' turned into Nothing.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property ExtraditionRadiusCode As String
            Get
                Return CStrFromObj(GetValue("ExtraditionRadiusCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ExtraditionRadiusCode", value)
            End Set
        End Property

        ''' <summary>
        ''' This links the row back to its process action, whose key on that class is the inherited
        ''' ID exposed as CaseProcessActionID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseProcessActionID As Integer
            Get
                Return CIntFromObj(GetValue("CaseProcessActionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseProcessActionID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseProcessActionCaseCharge
        Inherits cBaseCaseProcessActionCaseCharge

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseProcessActionCaseCharges
        Inherits FENRIZABaseClassCollection(Of cCaseProcessActionCaseCharge)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is set directly, and GlobalClass changes only when pGlobals is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item goes to the base collection, which does all setup for this constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
