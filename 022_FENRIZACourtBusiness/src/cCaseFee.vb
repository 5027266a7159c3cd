' A fee assessed on a case (or one of its charges): its total, what was paid and waived, and
' what is outstanding.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFee

        Public Enum eInterestType
            eNone = 0
            eSimple = 1
            eCompound = 2
            PaymentPlan = 3
        End Enum

        Public Enum ePercentageRateType
            ByDate = 0
            ByDateRange = 1
            InterestOnly = 2
            eCPR_ReadOnly = 3
        End Enum

        ''' <summary>Set while a screen adds the fee, until it is saved.</summary>
        Public Property JustAdded As Boolean

        ''' <summary>Whether the screen must ask who the fee's check is paid to (set by the fee screens).</summary>
        Public Property RequiresCheckPayeeSelected As Boolean

        Public ReadOnly Property CheckPayeePartyDisplayName As String
            Get
                Return If(CheckPayeePartyID > 0, cParty.GetPartyDisplayName(CheckPayeePartyID, _DB), "")
            End Get
        End Property

        Public ReadOnly Property DisplayPayeePartyDisplayName As String
            Get
                Return If(DisplayPayeePartyID > 0, cParty.GetPartyDisplayName(DisplayPayeePartyID, _DB), "")
            End Get
        End Property

        ''' <summary>The fee's code in the global fee list; "" when the fee is not there.</summary>
        Public ReadOnly Property FeeCode As String
            Get
                Return If(Fee Is Nothing, "", Fee.FeeCode)
            End Get
        End Property

        Public ReadOnly Property FeeShortDescription As String
            Get
                Return If(Fee Is Nothing, "", Fee.FeeShortDescription)
            End Get
        End Property

        ''' <summary>Sets AmountOutstanding to the total less what was paid and waived.</summary>
        Public Sub Recalculate()
            AmountOutstanding = TotalFee - AmountPaid - WaivedAmount
        End Sub

        ''' <summary>Applies a payment (a negative amount takes one back) and recalculates what is outstanding.</summary>
        Public Sub ApplyPayment(ByVal pAmount As Decimal)
            AmountPaid += pAmount
            Recalculate()
        End Sub

        ''' <summary>The CaseID of a case fee; 0 when there is none.</summary>
        Public Shared Function GetCaseIDFromCaseFeeID(ByVal pCaseFeeID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CaseID FROM tblCaseFee WHERE CaseFeeID = @CaseFeeID", "@CaseFeeID", pCaseFeeID))
        End Function

        Public Overrides Function ToString() As String
            Return FeeCode & " " & TotalFee.ToString("N2")
        End Function

    End Class

    Partial Public Class cCaseFees

        ''' <summary>What is outstanding on the assessed fees.</summary>
        Public Function GetTotalAssessedAmountOutstanding() As Decimal
            Return Me.Where(Function(f) f.Assessed).Sum(Function(f) f.AmountOutstanding)
        End Function

        Public Function TotalEffectiveAmountOutstanding() As Decimal
            Return GetTotalAssessedAmountOutstanding()
        End Function

    End Class

    Partial Public Class cCase

        Public ReadOnly Property TotalAssessedAmountOutstanding As Decimal
            Get
                Return CaseFees.GetTotalAssessedAmountOutstanding
            End Get
        End Property

        Public ReadOnly Property TotalAmountOutstanding As Decimal
            Get
                Return CaseFees.Sum(Function(f) f.AmountOutstanding)
            End Get
        End Property

    End Class

End Namespace
