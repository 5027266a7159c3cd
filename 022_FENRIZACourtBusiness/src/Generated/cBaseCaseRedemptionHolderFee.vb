' Generated layer of the court's business objects: the columns of tblCaseRedemptionHolderFee as properties.
' The business rules of cCaseRedemptionHolderFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The four column properties mix text, integer and decimal values. Each is converted on read
    ''' by the helper for its own type.
    ''' </summary>
    <FENRIZATableInfo("tblCaseRedemptionHolderFee")>
    Public Class cBaseCaseRedemptionHolderFee
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the base ID, and not Overridable.
        ''' </summary>
        Public Property CaseRedemptionHolderFeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PartyType As String
            Get
                Return CStrFromObj(GetValue("PartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyType", value)
            End Set
        End Property

        ''' <summary>
        ''' The class attaches no meaning to FeeType values. 0 is stored as 0 rather than as
        ''' Nothing.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FeeType As Integer
            Get
                Return CIntFromObj(GetValue("FeeType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeType", value)
            End Set
        End Property

        ''' <summary>
        ''' Decimal rather than Double, so an amount like 10.10 is kept without binary rounding. No
        ''' range or sign check is made, so negative fees are accepted.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property FeeAmount As Decimal
            Get
                Return CDecFromObj(GetValue("FeeAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("FeeAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Note As String
            Get
                Return CStrFromObj(GetValue("Note"))
            End Get
            Set(ByVal value As String)
                SetValue("Note", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseRedemptionHolderFee
        Inherits cBaseCaseRedemptionHolderFee

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards the database and the optional globals unchanged to
        ''' cBaseCaseRedemptionHolderFee.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
