' Shows one fee as a row with its amounts, an allocation box and optional checkboxes for waiving
' related fees. The constructor fills the static text, builds one waive checkbox per related fee
' and sets a charge tooltip. After that, the fee thumbnail's UpdateControl event refreshes every
' amount label. Edits to the allocation and checkbox changes are written back into that thumbnail,
' which then raises its refactor event so other code can recalculate. Paint draws two dividing
' lines between the amount columns.
Imports FENRIZA.Court.Business

Public Class ucCaseReceiptItem
    ''' <summary>
    ''' Pass a flag to let me know if the case has a victim or not
    ''' </summary>
    ''' <remarks></remarks>
    Public HasVictim As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so that UpdateLabels can handle its UpdateControl event; DisposeMyStuff
    ''' sets it to Nothing.
    ''' </summary>
    Private WithEvents _FeeThumb As FENRIZA.Court.Business.cFeeThumbnail = Nothing
    ''' <summary>
    ''' Starts True, and the property setter only acts on a change, so a constructor argument of
    ''' True leaves the layout as designed.
    ''' </summary>
    Private _ShowInterestFields As Boolean = True
    Private _courtTypeID As Integer = 0

    Public Sub New(ByVal pcFeeThumb As cFeeThumbnail, ByVal pbShowInterestfields As Boolean, ByVal pCourtTypeID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ShowInterestFields = pbShowInterestfields
        _FeeThumb = pcFeeThumb
        _courtTypeID = pCourtTypeID
        SetReplaceText()
        ' Eight spaces, then the code in brackets, then the description, e.g. code F1 and
        ' description Filing give "        (F1) Filing".
        lblDesc.Text = String.Format("{2}({0}) {1}", _FeeThumb.FeeCode, _FeeThumb.FeeDescription, Space(8))
        ' The allocation box is editable only for users with the TransactionAddRemoveCase right.
        txtAllocate.Enabled = CourtGlobal.CurrentUser.Rights.CanAccess("TransactionAddRemoveCase")
        ' A plan ID of 42 gives the replacement text, two spaces, then 42; a fee with no plan (ID
        ' 0 or less) shows an empty label.
        lblPaymentPlan.Text = If(pcFeeThumb.PaymentPlanID > 0, String.Format("{0}  {1}", lblReplacePaymentPlanWithThisText.Text, pcFeeThumb.PaymentPlanID), "")

        SetupWaiveRelatedFees()
        SetUpToolTip()
    End Sub

    ''' <summary>
    ''' Clears the fee reference, then detaches the waive handler from each checkbox that
    ''' SetupWaiveRelatedFees added to panel 2.
    ''' </summary>
    Private Sub DisposeMyStuff()
        _FeeThumb = Nothing
        ' Add any procedures you need to have execute when the control is
        ' disposing here.
        ' may need to expand this to check for other types just checkboxes right now

        If Not IsDisposed Then
            For Each ctrdone As Control In spcMain.Panel2.Controls
                If TypeOf ctrdone Is CheckBox Then
                    RemoveHandler DirectCast(ctrdone, CheckBox).CheckedChanged, AddressOf HandleRelatedFeeWaivedUnWaived
                End If
            Next
        End If
    End Sub

    Private Sub SetReplaceText()
        ' Takes the first persisted text entry for this label under the frmCashier2 key; with no
        ' entry the designer text stays.
        Dim lData As List(Of SharedRemoting.PersistText) = PersistUI.GetTextPersistData("frmCashier2", "")
        Dim lDone As SharedRemoting.PersistText = lData.Where(Function(x) x.ControlName = "lblReplacePaymentPlanWithThisText").FirstOrDefault
        If lDone IsNot Nothing Then
            lblReplacePaymentPlanWithThisText.Text = lDone.TextReplacement
        End If

    End Sub

    ''' <summary>
    ''' Runs each time the thumbnail raises UpdateControl and is skipped once the control is
    ''' disposed or disposing. The "N" format uses two decimals with group separators, and interest
    ''' due is accrued minus paid, e.g. 5 - 2 shows 3.00.
    ''' </summary>
    Private Sub UpdateLabels() Handles _FeeThumb.UpdateControl
        If Not IsDisposed AndAlso Not Disposing Then
            lblTotalFee.Text = Format(_FeeThumb.EffectiveTotalFee, "N")
            lblPaid.Text = Format(_FeeThumb.EffectivePreviousPaid, "N")
            lblOustanding.Text = Format(_FeeThumb.EffectiveAmountOutstanding, "N")
            lblInterestDue.Text = Format(_FeeThumb.InterestAccrued - _FeeThumb.InterestPaid, "N")
            lblApplied.Text = Format(_FeeThumb.AmountApplied, "N")
            lblBalance.Text = Format(_FeeThumb.Balance, "N")
            txtAllocate.Text = Format(_FeeThumb.AllocationAmount, "N")
            lblAllocate.Text = txtAllocate.Text
            ' Exactly one of the editable box and the read-only label is visible, chosen by
            ' AllowAllocation, and both show the same text.
            txtAllocate.Visible = _FeeThumb.AllowAllocation
            lblAllocate.Visible = Not _FeeThumb.AllowAllocation

            ' Forces a repaint so the divider lines are drawn again.
            Invalidate()  ' redraw
        End If
    End Sub

    Private Sub ucCaseReceiptItem_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If Not IsDisposed AndAlso Not Disposing Then
            Dim g As Graphics = e.Graphics
                Using Font As New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Regular)
                    Dim iX1, iSpreadX1, iX2 As Integer
                    ' Each line sits midway in the gap between two labels: an outstanding label at
                    ' X 300 with width 80 ends at 380, an applied label at 420 gives a spread of
                    ' 20, so the line is drawn at X 400. Convert.ToInt32 rounds halves to even, so
                    ' a spread of 20.5 becomes 20.
                    iX1 = lblOustanding.Location.X + lblOustanding.Width
                    iSpreadX1 = Convert.ToInt32((lblApplied.Location.X - iX1) / 2)
                    iX2 = iX1 + iSpreadX1
                    g.DrawLine(Pens.DarkGray, iX2, 0, iX2, Height)


                    Dim iX3, iSpreadX2, iX4 As Integer
                    iX3 = lblApplied.Location.X + lblApplied.Width
                    iSpreadX2 = Convert.ToInt32((lblBalance.Location.X - iX3) / 2)
                    iX4 = iX3 + iSpreadX2
                    g.DrawLine(Pens.DarkGray, iX4, 0, iX4, Height)
                End Using
        End If
    End Sub

    Public Property ShowInterestFields() As Boolean
        Get
            Return _ShowInterestFields
        End Get
        Set(value As Boolean)
            ' SetInterestFields runs before the field changes because it reads the old value
            ' through this property to decide whether to move the labels.
            If _ShowInterestFields <> value Then
                SetInterestFields(value)
                _ShowInterestFields = value
            End If
        End Set
    End Property

    Private Sub txtAllocate_Validating(sender As System.Object, _
                                              e As System.ComponentModel.CancelEventArgs) _
    Handles txtAllocate.Validating
        If Not IsDisposed AndAlso Not Disposing Then
            Dim lDecimal As Decimal = Decimal.Zero
            ' Text that is not a decimal shows a message and cancels, so focus stays in the box.
            If Not Decimal.TryParse(Me.txtAllocate.Text, lDecimal) Then
                MessageBox.Show("Please enter a valid decimal amount", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            Else
                If Me._FeeThumb IsNot Nothing Then

                    ' Kept so the refactor event is raised only when the stored amount really
                    ' changes.
                    Dim lOriginalTotalAllocationAmount As Decimal = _FeeThumb.AllocationAmount
                    ' Rounded to cents with halves away from zero, e.g. 10.005 becomes 10.01.
                    _FeeThumb.AllocationAmount = System.Math.Round(lDecimal, 2, MidpointRounding.AwayFromZero)
                    Dim lPaymentPlanOutstanding As Decimal = Decimal.Zero
                    ' The plan's outstanding amount for this case fee is used only when the plan
                    ' has a non-blank reference number and contains a matching case fee.
                    If _FeeThumb.PaymentPlanID > 0 Then
                        Using lPaymentPlan As New cPaymentPlan(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                            lPaymentPlan.Load(_FeeThumb.PaymentPlanID)
                            If lPaymentPlan IsNot Nothing Then
                                If Not String.IsNullOrWhiteSpace(lPaymentPlan.ReferenceNumber) AndAlso lPaymentPlan.PaymentPlanCaseFees.Count > 0 Then
                                    Dim lPaymentPlanCaseFee As cPaymentPlanCaseFee = lPaymentPlan.PaymentPlanCaseFees.FirstOrDefault(Function(x) x.CaseFeeID = _FeeThumb.CaseFeeID)
                                    If lPaymentPlanCaseFee IsNot Nothing Then
                                        lPaymentPlanOutstanding = lPaymentPlanCaseFee.AmountOutstanding
                                    End If
                                End If
                            End If
                        End Using
                    End If
                    ' A plan cap applies only when it is positive. With no plan, no match or a
                    ' zero balance, the fee's own outstanding amount is the cap, e.g. entering 50
                    ' with 30 outstanding on the plan stores 30.
                    If lPaymentPlanOutstanding > Decimal.Zero Then
                        If _FeeThumb.AllocationAmount > lPaymentPlanOutstanding Then
                            _FeeThumb.AllocationAmount = lPaymentPlanOutstanding
                        End If
                    Else
                        If _FeeThumb.AllocationAmount > _FeeThumb.AmountOutstanding Then
                            _FeeThumb.AllocationAmount = _FeeThumb.AmountOutstanding
                        End If
                    End If
                    ' Writes back the rounded and capped value so the box matches the stored
                    ' amount.
                    Me.txtAllocate.Text = _FeeThumb.AllocationAmount.ToString("N")
                    If lOriginalTotalAllocationAmount <> _FeeThumb.AllocationAmount Then
                        _FeeThumb.RaiseTheRefactorEvent()
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub SetInterestFields(ByVal pbShow As Boolean)
        ' 4/2/2012 be a learning experience I was setting the location here wrong the first time around 
        ' I learned that I should have subtracted the control and applied the locations from that
        ' versus accumulating as I was doing before
        If pbShow = False Then
            ' Moves the labels only when the state really flips, so repeated calls cannot add up
            ' offsets. Hiding interest due shifts the total and paid labels 60 pixels right to
            ' fill its space.
            If ShowInterestFields = True Then
                lblInterestDue.Visible = False
                Dim lPoint As System.Drawing.Point = New Point(lblTotalFee.Location.X + 60, lblTotalFee.Location.Y)
                lblTotalFee.Location = lPoint
                lblTotalFee.Refresh()
                lblTotalFee.BringToFront()
                lPoint = New Point(lblPaid.Location.X + 60, lblPaid.Location.Y)
                lblPaid.Location = lPoint
                lblPaid.Refresh()
                lblPaid.BringToFront()
                Me.Invalidate()
                Me.Update()
            End If
        Else
            If ShowInterestFields = False Then
                lblInterestDue.Visible = True

                ' Showing interest again shifts both labels back 60 pixels left.
                Dim lPoint As System.Drawing.Point = New Point(lblTotalFee.Location.X - 60, lblTotalFee.Location.Y)
                lblTotalFee.Location = lPoint
                lPoint = New Point(lblPaid.Location.X - 60, lblPaid.Location.Y)
                lblPaid.Location = lPoint
            End If
        End If
    End Sub

    Private Sub SetupWaiveRelatedFees()
        ' if the item is fully outstanding or otherwise we might 
        'need to setup the components of the windows to allow for related waiving
        'comparing right now we are implying that we can waive a fee if we haven't
        ' applied some money against it
        'i change it to 0 instead of 1 so that they can waive if a fee is fully 
        'outstanding which sometimes is the dollar amount of the fee so you
        ' might have a 20 fee and pay it so it's 0 outstanding then you would not 
        'want to be able to waive if the related fee was 30
        If _FeeThumb.AmountOutstanding > 0 Then
            Dim Fees As cRelatedFee() = CourtGlobal.Globals.RelatedFees.GetRelatedFeesByFeeID(_FeeThumb.FeeID, _courtTypeID)
            Dim intHeight As Integer = 15
            If Fees IsNot Nothing AndAlso Fees.Length > 0 Then
                spcMain.Panel2Collapsed = False
                Dim chkBox As CheckBox = Nothing
                For Each Fee As cRelatedFee In Fees
                    spcMain.Panel2MinSize += intHeight
                    Me.Height += intHeight
                    chkBox = New CheckBox()
                    chkBox.Height = intHeight
                    With chkBox
                        ' The checkbox name holds the service fee ID; WaiveRelatedFees finds the
                        ' box by it and the handler parses it back into an integer.
                        .Name = Fee.ServiceFeeID.ToString
                        .TextAlign = ContentAlignment.TopLeft
                        .Text = String.Format("WAIVE {0} (Related Fee)", CourtGlobal.Globals.Fees(Fee.FeeID).FeeCode)
                        .Checked = False
                        .BackColor = Color.Transparent
                        .Dock = DockStyle.Top
                        .Font = lblDesc.Font
                    End With
                    AddHandler chkBox.CheckedChanged, AddressOf HandleRelatedFeeWaivedUnWaived
                    spcMain.Panel2.Controls.Add(chkBox)
                    chkBox.BringToFront()
                Next

            Else
                ' With no related fees, panel 2 is collapsed so the row shows only the fee itself.
                spcMain.Panel2Collapsed = True
            End If
            If Fees IsNot Nothing Then
                Array.Resize(Fees, 0)
                Fees = Nothing
            End If
        End If
    End Sub
    Private Sub SetUpToolTip()
        ' Each link from fee to case fee to parent case is checked before use. The tooltip on
        ' panel 1 then shows the statute of the charge this fee belongs to, and only when the case
        ' holds that charge ID and the charge has a current statute.
        If Not IsDisposed AndAlso Not Disposing AndAlso _FeeThumb IsNot Nothing AndAlso _FeeThumb.CaseFee IsNot Nothing _
            AndAlso _FeeThumb.CaseFee.CaseChargeID > 0 _
            AndAlso _FeeThumb.CaseFee.ParentCaseFees IsNot Nothing _
            AndAlso _FeeThumb.CaseFee.ParentCaseFees.ParentCase IsNot Nothing Then
            Dim lCase As cCase = _FeeThumb.CaseFee.ParentCaseFees.ParentCase
            If lCase.CaseCharges.Contains(_FeeThumb.CaseFee.CaseChargeID) Then
                If lCase.CaseCharges(_FeeThumb.CaseFee.CaseChargeID).CurrentPhaseStatute IsNot Nothing Then
                    ToolTip1.SetToolTip(spcMain.Panel1, lCase.CaseCharges(_FeeThumb.CaseFee.CaseChargeID).CurrentPhaseStatute.UserDefinedCodeAndDescription)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' This method is used to handle the check changed event to determine
    ''' if we should waive the related fee or un-waive the related fee
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub HandleRelatedFeeWaivedUnWaived(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Checking adds the ID parsed from the box name to WaivedFees. Unchecking removes it only
        ' if present. Either way the refactor event is raised so totals are recalculated.
        If Not IsDisposed AndAlso Not Disposing Then
            Dim rchk As CheckBox = TryCast(sender, CheckBox)
            If rchk IsNot Nothing Then
                If rchk.Checked Then
                    _FeeThumb.WaivedFees.Add(CInt(rchk.Name)) 'this should ensure that we aren't adding it again
                Else
                    If _FeeThumb.WaivedFees.Contains(CInt(rchk.Name)) Then
                        _FeeThumb.WaivedFees.Remove(CInt(rchk.Name))
                    End If
                End If
                _FeeThumb.RaiseTheRefactorEvent()
            End If
        End If
    End Sub
    Public Overrides Property AllowPersistUI() As Boolean
        Get
            ' Always False, and the setter ignores any value, so this control never takes part in
            ' persisted UI settings.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Sub WaiveRelatedFees()
        ' Uses the same outstanding check and lookup as SetupWaiveRelatedFees, so the checkboxes
        ' it looks for exist. Ticking a box fires CheckedChanged, and the handler records the
        ' waiver and raises the refactor event. A box that is already checked fires nothing.
        If _FeeThumb.AmountOutstanding > 0 Then
            Dim Fees As cRelatedFee() = CourtGlobal.Globals.RelatedFees.GetRelatedFeesByFeeID(_FeeThumb.FeeID, _courtTypeID)
            If Fees Is Nothing Then Exit Sub
            If Fees.Count > 0 Then
                For Each Fee As cRelatedFee In Fees
                    Dim rchk As CheckBox = TryCast(Me.spcMain.Panel2.Controls(Fee.ServiceFeeID.ToString), CheckBox)
                    If rchk IsNot Nothing Then
                        rchk.Checked = True
                    End If
                Next
            End If

        End If
    End Sub

    Public Sub ZeroOutAllocation()
        ' Acts only when allocation is allowed and the box is shown.
        If txtAllocate.Visible = True Then
            Try
                ' While this is False, moving focus into the box skips validation of the control
                ' that had focus. The Finally block restores it even if something throws.
                txtAllocate.CausesValidation = False
                txtAllocate.Select()
                txtAllocate.Text = "0.00"
                ' The amount is zeroed directly, without the capping in the Validating handler and
                ' without raising the refactor event.
                If _FeeThumb IsNot Nothing Then _FeeThumb.AllocationAmount = Decimal.Zero
            Finally
                txtAllocate.CausesValidation = True
            End Try
        End If
    End Sub

End Class
