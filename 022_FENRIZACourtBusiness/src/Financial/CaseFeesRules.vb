' What the fee screens ask of a case's fees together: interest accrued to today or charged by a
' payment plan, the holding (deposit) fees' totals, and a waive of one amount previewed over
' several fees in their waive order, then stored or dropped.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFees

        ''' <summary>Accrues each fee's interest from the day it was last accrued to today; True when any fee changed.</summary>
        Public Function ApplyInterest() As Boolean
            Dim lToday As Date = _DB.GetCurrentDateTime.Date
            Dim lChanged As Boolean = False
            For Each lFee As cCaseFee In Me.Where(Function(f) Not f.IsDeleted AndAlso f.InterestType <> 0)
                Dim lDays As Integer = CInt((lToday - lFee.InterestFrom).TotalDays)
                If lDays <= 0 Then Continue For
                Dim lInterest As Decimal = cCaseFee.CalculateInterest(lFee.AmountOutstanding, lFee.InterestRate / 100D, lDays, lFee.enumInterestType)
                lFee.InterestAccruedDate = lToday
                If lInterest = 0 Then Continue For
                lFee.InterestAccrued += lInterest
                lChanged = True
            Next
            Return lChanged
        End Function

        ''' <summary>Puts the payment plan's interest (type and yearly rate) on the fees of the plan.</summary>
        Public Sub ChargePaymentPlanInterest(ByVal pRate As Decimal, ByVal pType As cCaseFee.eInterestType, ByVal pPaymentPlanID As Integer)
            For Each lFee As cCaseFee In Me.Where(Function(f) f.PaymentPlanID = pPaymentPlanID AndAlso f.AmountOutstanding > 0)
                lFee.enumInterestType = pType
                lFee.InterestRate = pRate
                If lFee.InterestAccruedDate = Date.MinValue Then lFee.InterestAccruedDate = _DB.GetCurrentDateTime.Date
            Next
        End Sub

        ''' <summary>The lien's interest rate for its date by its interest type, written back to the lien.</summary>
        Public Shared Function UpdateCaseLienPercentage(ByVal pCaseLienID As Integer) As Decimal
            Dim lDB As FENRIZADataBase = DB()
            Dim lRows As DataTable = Table(lDB, "SELECT InterestTypeID, LienDate FROM tblCaseLien WHERE CaseLienID = @ID", "@ID", pCaseLienID)
            If lRows.Rows.Count = 0 Then Return 0D
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            Dim lType As cInterestType = If(lGlobals Is Nothing, Nothing, lGlobals.InterestTypes.GetByID(CIntFromObj(lRows.Rows(0)("InterestTypeID"))))
            If lType Is Nothing Then Return 0D
            Dim lDate As Date = CDateFromObj(lRows.Rows(0)("LienDate"))
            Dim lRate As Decimal = lType.CurrentPercentageRate(If(lDate = Date.MinValue, lDB.GetCurrentDateTime, lDate))
            lDB.ExecuteNonQuery(Command(lDB, "UPDATE tblCaseLien SET LienPercentage = @Rate WHERE CaseLienID = @ID", "@Rate", lRate, "@ID", pCaseLienID))
            Return lRate
        End Function

#Region "Holding fees"
        Private Function HoldingFees() As IEnumerable(Of cCaseFee)
            Return Me.Where(Function(f) Not f.IsDeleted AndAlso f.Assessed AndAlso f.DepositFee)
        End Function

        Public ReadOnly Property HoldingTotalFees As Decimal
            Get
                Return HoldingFees.Sum(Function(f) f.TotalFee)
            End Get
        End Property

        Public ReadOnly Property HoldingTotalPaid As Decimal
            Get
                Return HoldingFees.Sum(Function(f) f.AmountPaid)
            End Get
        End Property

        Public ReadOnly Property HoldingTotalWaived As Decimal
            Get
                Return HoldingFees.Sum(Function(f) f.WaivedAmount)
            End Get
        End Property

        Public ReadOnly Property HoldingTotalOutstanding As Decimal
            Get
                Return HoldingFees.Sum(Function(f) f.AmountOutstanding)
            End Get
        End Property
#End Region

#Region "Waive preview"
        ''' <summary>Clears the preview of every fee.</summary>
        Public Sub PreviewReset()
            For Each lFee As cCaseFee In Me
                lFee.PreviewWaiveSelected = False
                lFee.PreviewWaiveOrder = 0
                lFee.PreviewWaiveAmount = 0D
            Next
        End Sub

        ''' <summary>Selects every fee with something outstanding, in payment priority then effective date order.</summary>
        Public Sub DeterminePreviewWaiveOrder()
            PreviewReset()
            Dim lOrder As Integer = 0
            For Each lFee As cCaseFee In Me.Where(Function(f) Not f.IsDeleted AndAlso f.Assessed AndAlso f.AmountOutstanding > 0).OrderBy(Function(f) f.FeePaymentPriority).ThenBy(Function(f) f.EffectiveDate).ThenBy(Function(f) f.CaseFeeID)
                lOrder += 1
                lFee.PreviewWaiveSelected = True
                lFee.PreviewWaiveOrder = lOrder
            Next
        End Sub

        Public Function GetNextPreviewOrderNumber() As Integer
            Return If(Me.Any(Function(f) f.PreviewWaiveSelected), Me.Where(Function(f) f.PreviewWaiveSelected).Max(Function(f) f.PreviewWaiveOrder), 0) + 1
        End Function

        ''' <summary>Takes a place out of the waive order: the fee there is unselected and those after it move up.</summary>
        Public Sub RemovePreviewOrder(ByVal pOrder As Integer)
            For Each lFee As cCaseFee In Me.Where(Function(f) f.PreviewWaiveSelected)
                If lFee.PreviewWaiveOrder = pOrder Then
                    lFee.PreviewWaiveSelected = False
                    lFee.PreviewWaiveOrder = 0
                    lFee.PreviewWaiveAmount = 0D
                ElseIf lFee.PreviewWaiveOrder > pOrder Then
                    lFee.PreviewWaiveOrder -= 1
                End If
            Next
        End Sub

        ''' <summary>
        ''' Spreads pAmount over the selected fees in their waive order, each up to what it has
        ''' outstanding, and stages a waive of that share on each for the reason.
        ''' </summary>
        Public Sub DeterminePreview(ByVal pWaiveReasonID As Integer, ByVal pAmount As Decimal, ByVal pWaiveInterest As Boolean)
            CancelNewWaives()
            Dim lLeft As Decimal = pAmount
            For Each lFee As cCaseFee In Me.Where(Function(f) f.PreviewWaiveSelected).OrderBy(Function(f) f.PreviewWaiveOrder)
                Dim lPart As Decimal = Math.Min(lLeft, Math.Max(0D, lFee.AmountOutstanding))
                lFee.PreviewWaiveAmount = lPart
                If lPart <= 0 Then Continue For
                Dim lWaive As cCaseFeeWaive = lFee.AddWaiveRecord(True, pWaiveInterest)
                lWaive.WaiveReasonID = pWaiveReasonID
                lWaive.SetWaiveAmounts_Article5(lFee.CaseFeeDisbursements, lPart)
                lLeft -= lPart
            Next
        End Sub

        Public Sub CommitNewWaives()
            For Each lFee As cCaseFee In Me.ToList
                lFee.CommitNewWaives()
            Next
        End Sub

        Public Sub CancelNewWaives()
            For Each lFee As cCaseFee In Me
                lFee.CancelNewWaives()
            Next
        End Sub
#End Region

    End Class

End Namespace
