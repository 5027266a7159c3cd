' The fee list's columns and rules that the fee screens read: a fee's payment priority and
' effective date rule, its court types, what its disbursements are figured on, the court type's
' special fees (registry, garnishment, extension, partial payment), and disbursements made anew
' when a statute changes a fee's split. Also the interest types and the yearly interest rates.
Namespace FENRIZA.Court.Business

    Partial Public Class cFee

        ''' <summary>The order fees are paid (and waived) in; a case fee takes it as its own.</summary>
        <DBColumn("int")>
        Public Overridable Property FeePaymentPriority As Integer
            Get
                Return CIntFromObj(GetValue("FeePaymentPriority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeePaymentPriority", value)
            End Set
        End Property

        ''' <summary>Whether the fee's amount depends on the date it is effective (the screen asks for one).</summary>
        <DBColumn("bit")>
        Public Overridable Property AddBasedOnEffectiveDates As Boolean
            Get
                Return CBoolFromObj(GetValue("AddBasedOnEffectiveDates"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AddBasedOnEffectiveDates", value)
            End Set
        End Property

        ''' <summary>The date field the fee's effective date is compared with (e.g. SentenceEffectiveDate).</summary>
        <DBColumn("nvarchar")>
        Public Overridable Property EffectiveDateCompareField As String
            Get
                Return CStrFromObj(GetValue("EffectiveDateCompareField"))
            End Get
            Set(ByVal value As String)
                SetValue("EffectiveDateCompareField", value)
            End Set
        End Property

        Private _CourtTypeFees As cCourtTypeFees

        ''' <summary>The court types the fee is used in, kept with the fee so that links added to it stay.</summary>
        Public ReadOnly Property CourtTypeFees As cCourtTypeFees
            Get
                Return ChildList(_CourtTypeFees, Me)
            End Get
        End Property

    End Class

    Partial Public Class cFeeDisbursement

        <DBColumn("int")>
        Public Overridable Property AgencyID As Integer
            Get
                Return CIntFromObj(GetValue("AgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AgencyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property JurisdictionID As Integer
            Get
                Return CIntFromObj(GetValue("JurisdictionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JurisdictionID", value)
            End Set
        End Property

        ''' <summary>The input the disbursement's amount is figured on ("" when none).</summary>
        <DBColumn("nvarchar")>
        Public Overridable Property FeeBasedOn As String
            Get
                Return CStrFromObj(GetValue("FeeBasedOn"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeBasedOn", value)
            End Set
        End Property

    End Class

    Partial Public Class cFees

        ''' <summary>Raised as each fee is taken up by RecalculateDisbursementsAsPerTheCurrentStatute, with its number of case fees.</summary>
        Public Shared Event FeeCodeChanged(ByVal pFeeCode As String, ByVal pNumberCaseFees As Integer)
        ''' <summary>Raised as each case's fee is taken up.</summary>
        Public Shared Event CaseNumberChanged(ByVal pCaseNumber As String)

        ''' <summary>
        ''' Splits what is outstanding on each case fee of the fees anew by the fee's current
        ''' disbursements: the outstanding part of the old ones is taken off them (those left
        ''' with nothing are dated inactive) and new disbursements hold it.
        ''' </summary>
        Public Shared Sub RecalculateDisbursementsAsPerTheCurrentStatute(ByVal pGlobals As cGlobal, ByVal pFeeIDs As List(Of Integer))
            Dim lDB As FENRIZADataBase = pGlobals.Database
            For Each lFeeID As Integer In pFeeIDs.ToList
                Dim lFee As cFee = pGlobals.Fees.GetByFeeID(lFeeID)
                If lFee Is Nothing Then Continue For
                Dim lCaseFees As New cCaseFees(lDB, pGlobals)
                lCaseFees.LoadBySQL("SELECT * FROM tblCaseFee WHERE FeeID = @FeeID AND AmountOutstanding > 0", lDB.Param("@FeeID", lFeeID))
                RaiseEvent FeeCodeChanged(lFee.FeeCode, lCaseFees.Count)
                Dim lNow As Date = lDB.GetCurrentDateTime
                For Each lCaseFee As cCaseFee In lCaseFees
                    RaiseEvent CaseNumberChanged(CStrFromObj(Scalar(lDB, "SELECT CaseNumber FROM tblCase WHERE CaseID = @ID", "@ID", lCaseFee.CaseID)))
                    Dim lOutstanding As Decimal = 0D
                    For Each lOld As cCaseFeeDisbursement In lCaseFee.CaseFeeDisbursements.Where(Function(d) d.AmountOutstanding > 0 AndAlso d.InactivePerStatuteFeeChange = Date.MinValue).ToList
                        lOutstanding += lOld.AmountOutstanding
                        lOld.DisburseAmount -= lOld.AmountOutstanding
                        lOld.AmountOutstanding = 0D
                        If lOld.DisburseAmount = 0 Then lOld.InactivePerStatuteFeeChange = lNow
                    Next
                    If lOutstanding = 0 Then Continue For
                    lCaseFee.CreateDisbursements(lFee, lOutstanding)
                    lCaseFee.CaseFeeDisbursements.Save()
                Next
            Next
        End Sub

    End Class

    Partial Public Class cCourtTypeFee

        ''' <summary>The interest type a case fee of this fee takes in this court type.</summary>
        <DBColumn("int")>
        Public Overridable Property InterestType As Integer
            Get
                Return CIntFromObj(GetValue("InterestType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InterestType", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeFees

        ''' <summary>Whether the fee has the special use (tblCourtTypeFee.SpecialUseCode) in the court type.</summary>
        Private Function HasSpecialUse(ByVal pFeeID As Integer, ByVal pCourtTypeID As Integer, ByVal pSpecialUseCode As Integer) As Boolean
            Return Me.Any(Function(f) Not f.IsDeleted AndAlso f.FeeID = pFeeID AndAlso f.CourtTypeID = pCourtTypeID AndAlso CIntFromObj(f.SpecialUseCode) = pSpecialUseCode)
        End Function

        ''' <summary>A registry fee: special use 8 (as the registry payment screen reads it).</summary>
        Public Function IsRegistryFeeID(ByVal pFeeID As Integer, ByVal pCourtTypeID As Integer) As Boolean
            Return HasSpecialUse(pFeeID, pCourtTypeID, 8)
        End Function

        ''' <summary>A garnishment fee: special use 19.</summary>
        Public Function IsGarnishmentFeeID(ByVal pFeeID As Integer, ByVal pCourtTypeID As Integer) As Boolean
            Return HasSpecialUse(pFeeID, pCourtTypeID, 19)
        End Function

        Private Shared Function CourtTypeOf(ByVal pCourtTypeID As Integer) As cCourtType
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            Return If(lGlobals Is Nothing, Nothing, lGlobals.CourtTypes.GetByID(pCourtTypeID))
        End Function

        ''' <summary>Whether the fee is the court type's extension fee.</summary>
        Public Function IsExtensionFeeID(ByVal pFeeID As Integer, ByVal pCourtTypeID As Integer) As Boolean
            Dim lCourtType As cCourtType = CourtTypeOf(pCourtTypeID)
            Return pFeeID > 0 AndAlso lCourtType IsNot Nothing AndAlso lCourtType.ExtensionFeeID = pFeeID
        End Function

        ''' <summary>Whether the fee is the court type's partial payment fee.</summary>
        Public Function IsPartialPaymentFeeID(ByVal pFeeID As Integer, ByVal pCourtTypeID As Integer) As Boolean
            Dim lCourtType As cCourtType = CourtTypeOf(pCourtTypeID)
            Return pFeeID > 0 AndAlso lCourtType IsNot Nothing AndAlso lCourtType.PartialPaymentFeeID = pFeeID
        End Function

    End Class

    Partial Public Class cInterestType

        Public ReadOnly Property ePercentageRateType As cCaseFee.ePercentageRateType
            Get
                Return CType(PercentageRateType, cCaseFee.ePercentageRateType)
            End Get
        End Property

        ''' <summary>The yearly rate (a fraction) on pDate: from the rate table for rates by date, else the type's own.</summary>
        Public Function CurrentPercentageRate(ByVal pDate As Date) As Decimal
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals IsNot Nothing AndAlso (ePercentageRateType = cCaseFee.ePercentageRateType.ByDate OrElse ePercentageRateType = cCaseFee.ePercentageRateType.ByDateRange) Then
                Return lGlobals.InterestRates.InterestRateByDate(pDate)
            End If
            Return PercentageRate
        End Function

    End Class

    ''' <summary>A yearly interest rate (a fraction) from its begin date up to its end date (none: open).</summary>
    <FENRIZATableInfo("tblInterestRate")>
    Public Class cInterestRate
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property InterestRateID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property BeginDate As Date
            Get
                Return CDateFromObj(GetValue("BeginDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("BeginDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property EndDate As Date
            Get
                Return CDateFromObj(GetValue("EndDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("EndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("decimal")>
        Public Property InterestRate As Decimal
            Get
                Return CDecFromObj(GetValue("InterestRate"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InterestRate", value)
            End Set
        End Property
    End Class

    Public Class cInterestRates
        Inherits FENRIZABaseClassCollection(Of cInterestRate)

        ''' <summary>The rate in force on pDate (begin date inclusive, end date exclusive); 0 when none.</summary>
        Public Function InterestRateByDate(ByVal pDate As Date) As Decimal
            Dim lRate As cInterestRate = Me.FirstOrDefault(Function(r) pDate >= r.BeginDate AndAlso pDate < If(r.EndDate = Date.MinValue, Date.MaxValue, r.EndDate))
            Return If(lRate Is Nothing, 0D, lRate.InterestRate)
        End Function
    End Class

    Partial Public Class cGlobal
        Public ReadOnly Property InterestRates As cInterestRates
            Get
                Return GetGlobalCollection(Of cInterestRates)()
            End Get
        End Property
    End Class

End Namespace
