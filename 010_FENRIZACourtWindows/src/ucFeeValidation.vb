' A user control that previews how a fee would be assessed, without using a real case. Assigning
' the fee fills the court type, agency and jurisdiction combos, adds one labelled text box for
' each distinct FeeBasedOn name, and gates the Calculate button through EnableButtons, which runs
' again on every Validated event. Calculate builds a temporary case with the matching charge,
' citation and payment objects, attaches a case fee, and shows its amounts in two grids through
' LoadGrids. It then deletes and saves those temporary objects. listExtraControls is the shared
' state: DetermineExtraControls builds it, EnableButtons and btnCalculate_Click read it, and
' Disposed clears it.
Imports FENRIZA.Core
Imports FENRIZA.CourtLibrary
Imports FENRIZA.Shared
Imports FENRIZA.Documents
Imports FENRIZA.WordProcessor
Imports FENRIZA.Controls
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports System.Text

Public Class ucFeeValidation

    ''' <summary>
    ''' Column indexes into fgFees, used by LoadGrids; numbering starts at 1, so column 0 is never
    ''' written here.
    ''' </summary>
    Private Enum fgFeeCol
        Assessed = 1
        FeeID = 2
        CaseChargeID = 3
        FeeDescription = 4
        BaseFineAmount = 5
        TotalFee = 6
        AmountOutstanding = 7
        EffectiveDate = 8
        DueDate = 9
    End Enum

    ''' <summary>
    ''' Column indexes into fgFeeDisbursements, one row per case fee disbursement, also starting at
    ''' 1.
    ''' </summary>
    Private Enum fgFeeDisbursementCol
        FeeDisbursementCode = 1
        GLNumber = 2
        GLDescription = 3
        CalculatedAmount = 4
        DisburseAmount = 5
        AmountPaid = 6
        AmountOutstanding = 7
        FSReference = 8
        PaymentPriority = 9
    End Enum

    ''' <summary>
    ''' Backing field for Fee; always assign through the property so the display is rebuilt.
    ''' </summary>
    Private _fee As cFee = Nothing
    ''' <summary>
    ''' One text box per distinct FeeBasedOn name, with the name kept in Tag; btnCalculate_Click
    ''' parses that tag to decide which object receives the typed value.
    ''' </summary>
    Private listExtraControls As New List(Of TextBox)
   
    ''' <summary>
    ''' InitializeComponent must run before Fee is assigned, because the setter fills and positions
    ''' controls that it creates.
    ''' </summary>
    Public Sub New(ByVal pfee As cFee)
        InitializeComponent()
        Fee = pfee
    End Sub
    ''' <summary>
    ''' The setter calls SetupDisplay, whose body is skipped when the value is Nothing, as it is on
    ''' Disposed.
    ''' </summary>
    Private Property Fee() As cFee
        Get
            Return _fee
        End Get
        Set(ByVal value As cFee)
            _fee = value
            SetupDisplay()
        End Set
    End Property

    Private Sub SetupDisplay()
        If (Fee IsNot Nothing) Then

            Dim count = Fee.FeeDisbursements.Count
            lblFee.Text = Fee.ToString
            LoadCombos()
            ' The date picker is reset to today even when hidden, so the date check in
            ' EnableButtons still passes.
            dtpEffectiveDate.Visible = Fee.AddBasedOnEffectiveDates
            dtpEffectiveDate.Value = Date.Now.Date
            ' The agency and jurisdiction combos show only when some disbursement has a nonzero ID
            ' of that kind; when hidden they keep the "ALL" item selected, so EnableButtons still
            ' treats them as complete.
            cboAgencyID.Visible = (From x In Fee.FeeDisbursements Where x.AgencyID > 0).Count > 0
            cboJurisdictionID.Visible = (From x In Fee.FeeDisbursements Where x.JurisdictionID > 0).Count > 0
            DetermineExtraControls()
            txtFine.Visible = (Fee.FeeType = cFee.eFeeType.FINE)
            lblFine.Visible = txtFine.Visible

            EnableButtons()

            ' Grids stay hidden until LoadGrids fills them after a calculation.
            fgFees.Visible = False
            fgFeeDisbursements.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Each check runs only while all earlier ones passed, and any failure disables Calculate. For
    ''' example, a fine fee with "$12.50" passes, because IsPlainNumeric strips the "$" and sees
    ''' only digits and a dot, and TryParse gives 12.50; "1,000" fails because a comma is not
    ''' allowed.
    ''' </summary>
    Private Sub EnableButtons()
        Dim bAllComplete As Boolean = False

        bAllComplete = (cboCourtType.SelectedValue IsNot Nothing)
        If bAllComplete Then bAllComplete = (cboAgencyID.SelectedValue IsNot Nothing)
        If bAllComplete Then bAllComplete = (cboJurisdictionID.SelectedValue IsNot Nothing)
        If bAllComplete Then
            If Fee.FeeType = cFee.eFeeType.FINE Then
                Dim dFine As Decimal
                ' TryParse also rejects text such as "1.2.3", which IsPlainNumeric alone would
                ' accept.
                bAllComplete = (txtFine.Text.Trim.Length > 0) AndAlso IsPlainNumeric(txtFine.Text) AndAlso Decimal.TryParse(txtFine.Text.Replace("$", "").Trim, dFine)
            End If
        End If
        If bAllComplete Then bAllComplete = (dtpEffectiveDate.Value > Date.MinValue) AndAlso (dtpEffectiveDate.Value < Date.MaxValue)

        ' Every extra text box must hold some non-blank text before Calculate is enabled.
        For Each txt In listExtraControls
            If bAllComplete Then bAllComplete = (txt.Text.Trim.Length <> 0)
        Next

        btnCalculate.Enabled = bAllComplete

    End Sub

    ''' <summary>
    ''' Duplicate FeeBasedOn names share one box, matched by Tag. Boxes are stacked in pnlControls:
    ''' the first at the top, the second centred, and the third at the bottom. For example, with a
    ''' panel height of 60 and a box height of 20, the second box's top is 30 - 10 = 20.
    ''' </summary>
    Private Sub DetermineExtraControls()
        For Each fd In (From x In Fee.FeeDisbursements Where x.FeeBasedOn.Trim.Length > 0).ToList
            If (From x In listExtraControls Where x.Tag.ToString = fd.FeeBasedOn).FirstOrDefault Is Nothing Then
                Dim lbl As New Label
                lbl.Text = fd.FeeBasedOn
                pnlLabels.Controls.Add(lbl)

                Dim txt As New TextBox
                txt.Tag = fd.FeeBasedOn
                pnlControls.Controls.Add(txt)

                Dim nTop As Integer = 0
                Select Case listExtraControls.Count
                    Case 0
                        nTop = 0
                    Case 1
                        nTop = CInt(pnlControls.Height / 2) - CInt(txt.Height / 2)
                    Case 2
                        nTop = pnlControls.Height - txt.Height
                End Select
                listExtraControls.Add(txt)
                ' Typing in an extra box re-evaluates EnableButtons once focus leaves it; the
                ' handler is removed on Disposed.
                AddHandler txt.Validated, AddressOf Control_Validated
                Dim pt As New Point(0, nTop)
                txt.Location = pt
                ' The label gets the same point in pnlLabels, so each label lines up with its box
                ' across the two panels.
                lbl.Location = pt

            End If
        Next
    End Sub

    ''' <summary>
    ''' Court types are limited to those linked to this fee in CourtTypeFees. When the fee has no
    ''' such links, all court types are used. In both cases, names containing "noncase" are dropped,
    ''' except entries with ID 0. If nothing remains, the first court type is used, so the combo is
    ''' never empty.
    ''' </summary>
    Private Sub LoadCombos()
        Dim typefees = (From x In CourtGlobal.Globals.CourtTypeFees Where x.FeeID = Fee.FeeID).OrderBy(Function(x) CourtGlobal.Globals.CourtTypes.Item(x.CourtTypeID).CourtType).ToList
        Dim lst As List(Of cCourtType)
        If (typefees.Count > 0) Then
            Dim list = (From x In typefees Where (x.CourtTypeID = 0 OrElse Not (CourtGlobal.Globals.CourtTypes.Item(x.CourtTypeID).CourtType.ToLower.Contains("noncase"))) Select x.CourtTypeID).ToList
            lst = (From x In CourtGlobal.Globals.CourtTypes Where list.Contains(x.CourtTypeID) Order By x.CourtType).ToList
        Else
            lst = (From x In CourtGlobal.Globals.CourtTypes Where Not x.CourtType.ToLower.Contains("noncase") Order By x.CourtType).ToList
        End If
        If (lst.Count = 0) Then
            lst.Add(CourtGlobal.Globals.CourtTypes.Items(0))
        End If
        Dim comboList As New List(Of cComboItem)
        For Each ct In lst
            comboList.Add(New cComboItem(ct.CourtType, ct.CourtTypeID))
        Next
        With cboCourtType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = comboList
            ' Selecting index 0 gives each combo a non-null SelectedValue, so EnableButtons can
            ' pass without any choice from the user.
            If comboList.Count > 0 Then
                cboCourtType.SelectedIndex = 0
            End If
        End With

        Dim partylist = (From x In CourtGlobal.Globals.PartyAgencies Where x.Active AndAlso x.PartyCode.Trim.Length > 0 Order By x.PartyCode).ToList
        Dim partyCombo As New List(Of cComboItem)
        ' "ALL" carries value 0, which btnCalculate_Click copies to the temporary case as AgencyID
        ' 0.
        partyCombo.Add(New cComboItem("ALL", 0))
        For Each party In partylist
            partyCombo.Add(New cComboItem(party.PartyCode, party.PartyID))
        Next
        With cboAgencyID
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = partyCombo
            If partyCombo.Count > 0 Then
                cboAgencyID.SelectedIndex = 0
            End If
        End With

        Dim jurislist = (From x In CourtGlobal.Globals.Jurisdictions Order By x.JurisdictionCode).ToList
        Dim jurisdictionCombo As New List(Of cComboItem)
        jurisdictionCombo.Add(New cComboItem("ALL", 0))
        For Each juris In jurislist
            jurisdictionCombo.Add(New cComboItem(juris.JurisdictionCode, juris.JurisdictionID))
        Next

        With cboJurisdictionID
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = jurisdictionCombo
            If jurisdictionCombo.Count > 0 Then
                cboJurisdictionID.SelectedIndex = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Strips "$" and surrounding spaces, then requires every character to be a digit or "."; empty
    ''' text returns False. Signs, commas and exponents are rejected, and the first bad character
    ''' jumps to done.
    ''' </summary>
    Public Function IsPlainNumeric(ByVal txt As String) As Boolean
        Dim lstNumeric() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."}
        Dim bRet As Boolean
        txt = txt.Replace("$", "").Trim
        If txt.Length = 0 Then
            bRet = False
        Else
            For n = 0 To txt.Length - 1
                Dim s = txt.Substring(n, 1)
                Dim b = lstNumeric.Contains(s)
                If Not b Then
                    bRet = False
                    GoTo done
                End If
            Next
            Array.Resize(lstNumeric, 0)
            lstNumeric = Nothing
            bRet = True
        End If
done:

        Return bRet
    End Function
    ''' <summary>
    ''' Runs the fee's own validation with empty arguments and lists each message, adding a heading
    ''' line only when there is at least one message.
    ''' </summary>
    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click


        Dim str As New StringBuilder
        Dim retVal As cValidation = Fee.Validate(Nothing, "", False, Nothing)
        For Each Validation In retVal.Validations
            str.AppendLine(Validation.Message)
        Next

        If (str.Length > 0) Then
            str.Insert(0, "The following problems need to be corrected:" & vbCrLf)
        Else
            str.AppendLine("Validation is Successfull!")
        End If
        MessageBox.Show(str.ToString, "ValidationResults", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Builds an in-memory case from the chosen combos and the extra boxes, computes one case fee
    ''' for Fee, shows it, and then removes every temporary object.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click


        Dim tempCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        tempCase.SuppressDirty = True

        tempCase.CourtTypeID = FENRIZALib.Conversion.CIntFromObj(cboCourtType.SelectedValue)
        tempCase.AgencyID = FENRIZALib.Conversion.CIntFromObj(cboAgencyID.SelectedValue)
        tempCase.JurisdictionID = FENRIZALib.Conversion.CIntFromObj(cboJurisdictionID.SelectedValue)
        Dim caseCharge As cCaseCharge = Nothing
        Dim citation As cCitation = Nothing
        Dim fbo_transactionpayment As cTransactionPayment = Nothing
        Dim fbo_paymentplancase As cPaymentPlanCase = Nothing
        For Each txt In listExtraControls
            Dim s = txt.Tag.ToString.Trim
            Dim sArr = Split(s, ".")
            ' A tag with no dot is treated as a citation speed. PostedSpeed is set to 0 and
            ' ActualSpeed is parsed from the box, becoming 0 if the text is not an integer. A
            ' charge is also created so the citation can be linked to it.
            If (sArr.Length = 1) Then 'all citation related
                If citation Is Nothing Then
                    citation = New cCitation(CourtGlobal.Database, CourtGlobal.Globals)
                    citation.SuppressDirty = True
                End If
                If caseCharge Is Nothing Then
                    caseCharge = New cCaseCharge(CourtGlobal.Database, CourtGlobal.Globals)
                    caseCharge.SuppressDirty = True
                End If
                citation.PostedSpeed = 0
                Integer.TryParse(txt.Text, citation.ActualSpeed)

            ElseIf (sArr.Length = 2) Then
                Select Case sArr(0).Trim.ToLower
                    Case "case"
                        If (tempCase.FieldExists(s.Substring(s.IndexOf(".") + 1))) Then
                            Try
                                tempCase.FieldByName(s.Substring(s.IndexOf(".") + 1)) = txt.Text
                            Catch ex As Exception
                            End Try
                        End If
                    Case "casecharge"
                        If caseCharge Is Nothing Then
                            caseCharge = New cCaseCharge(CourtGlobal.Database, CourtGlobal.Globals)
                            caseCharge.SuppressDirty = True
                        End If
                        If (caseCharge.FieldExists(s.Substring(s.IndexOf(".") + 1))) Then
                            Try
                                caseCharge.FieldByName(s.Substring(s.IndexOf(".") + 1)) = txt.Text
                            Catch ex As Exception
                            End Try
                        End If
                    Case "transactionpayment"
                        If fbo_transactionpayment Is Nothing Then
                            fbo_transactionpayment = New cTransactionPayment(CourtGlobal.Database, CourtGlobal.Globals)
                            fbo_transactionpayment.SuppressDirty = True
                        End If
                        If (fbo_transactionpayment.FieldExists(s.Substring(s.IndexOf(".") + 1))) Then
                            Try
                                fbo_transactionpayment.FieldByName(s.Substring(s.IndexOf(".") + 1)) = txt.Text
                            Catch ex As Exception
                            End Try
                        End If
                    Case "paymentplancase"
                        If fbo_paymentplancase Is Nothing Then
                            fbo_paymentplancase = New cPaymentPlanCase(CourtGlobal.Database, CourtGlobal.Globals)
                            fbo_paymentplancase.SuppressDirty = True
                        End If
                        If (fbo_paymentplancase.FieldExists(s.Substring(s.IndexOf(".") + 1))) Then
                            Try
                                fbo_paymentplancase.FieldByName(s.Substring(s.IndexOf(".") + 1)) = txt.Text
                            Catch ex As Exception
                            End Try
                        End If
                End Select
            End If

        Next
        ' The payment objects are not attached to the case; they reach the calculation only
        ' through the fee's FeeBasedOnItems.
        Dim lst As New List(Of FENRIZABaseClassItem)
        If (fbo_transactionpayment IsNot Nothing) Then
            lst.Add(fbo_transactionpayment)
        End If
        If (fbo_paymentplancase IsNot Nothing) Then
            lst.Add(fbo_paymentplancase)
        End If


        ' Placeholder ID 1 ties the charge, citation and fee together. A non-null citation implies
        ' a non-null caseCharge, because both are created in the no-dot branch, so the assignment
        ' to caseCharge.CitationID is reached only when the charge exists.
        If (caseCharge IsNot Nothing) Then
            caseCharge.CaseChargeID = 1
            tempCase.CaseCharges.Add(caseCharge)
        End If
        If (citation IsNot Nothing) Then
            citation.CitationID = 1
            caseCharge.CitationID = 1
            tempCase.Citations.Add(citation)
        End If

        Dim cf As New cCaseFee(CourtGlobal.Database, CourtGlobal.Globals)
        If (lst.Count > 0) Then
            cf.FeeBasedOnItems.AddRange(lst)
        End If
        cf.CaseChargeID = If(caseCharge Is Nothing, 0, caseCharge.ID)
        cf.UseThisDateForCalculatingFeeInstead = dtpEffectiveDate.Value
        ' On a parse failure the fine override becomes 0. The text is read even for non-fine fees,
        ' whose fine box is hidden.
        Decimal.TryParse(txtFine.Text.Replace("$", "").Trim, cf.UseThisFineAmountForCalculatingFeeInstead)
        tempCase.CaseFees.Add(cf)

        cf.FeeID = Fee.FeeID


        LoadGrids(tempCase, cf)

        ' Teardown runs in a fixed order: each temporary child is deleted and saved in turn, then
        ' the case's dockets, tasks and compliances, then the fee's disbursements and the fee
        ' itself, and finally the case.
        If (caseCharge IsNot Nothing) Then
            caseCharge.Delete(True)
            caseCharge.Save()
            caseCharge = Nothing
        End If
        If (citation IsNot Nothing) Then
            citation.Delete(True)
            citation.Save()
            citation = Nothing
        End If
        If (fbo_transactionpayment IsNot Nothing) Then
            fbo_transactionpayment.Delete(True)
            fbo_transactionpayment.Save()
            fbo_transactionpayment = Nothing
        End If
        If (fbo_paymentplancase IsNot Nothing) Then
            fbo_paymentplancase.Delete(True)
            fbo_paymentplancase.Save()
            fbo_paymentplancase = Nothing
        End If

        tempCase.CaseDockets.DeleteAllItemsInCollection(True)
        tempCase.CaseTasks.DeleteAllItemsInCollection(True)
        tempCase.CaseCompliances.DeleteAllItemsInCollection(True)

        tempCase.CaseDockets.DeleteAllItemsInCollection(True)
        cf.CaseFeeDisbursements.DeleteAllItemsInCollection(True)
        cf.Delete(True)
        cf.Save()


        tempCase.Delete(True)
        tempCase.Save()
        ' Calculate stays disabled after each run until a Validated event calls EnableButtons
        ' again.
        btnCalculate.Enabled = False

    End Sub

    ''' <summary>
    ''' Each call first clears both grids down to their fixed rows, then writes one fee row and one
    ''' row per case fee disbursement. The charge column shows the placeholder 1, dates equal to
    ''' Date.MinValue show blank, and AmountPaid is always 0. The disbursement code and FS reference
    ''' are looked up in the fee's FeeDisbursements by FeeDisbursementID.
    ''' </summary>
    Private Sub LoadGrids(ByVal c As cCase, ByVal cf As cCaseFee)
        fgFees.Rows.Count = fgFees.Rows.Fixed
        fgFeeDisbursements.Rows.Count = fgFeeDisbursements.Rows.Fixed
        Dim row As C1.Win.C1FlexGrid.Row = fgFees.Rows.Add
        row(fgFeeCol.Assessed) = cf.Assessed
        row(fgFeeCol.FeeID) = cf.Fee.FeeCode
        row(fgFeeCol.CaseChargeID) = 1
        row(fgFeeCol.FeeDescription) = cf.Fee.FeeShortDescription
        row(fgFeeCol.BaseFineAmount) = cf.UseThisFineAmountForCalculatingFeeInstead
        row(fgFeeCol.TotalFee) = cf.TotalFee
        row(fgFeeCol.AmountOutstanding) = cf.AmountOutstanding
        row(fgFeeCol.EffectiveDate) = If(cf.EffectiveDate > Date.MinValue, cf.EffectiveDate.ToString("MM/dd/yyyy"), "")
        row(fgFeeCol.DueDate) = If(cf.DueDate > Date.MinValue, cf.DueDate.ToString("MM/dd/yyyy"), "")

        For Each fd In cf.CaseFeeDisbursements
            Dim rowd As C1.Win.C1FlexGrid.Row = fgFeeDisbursements.Rows.Add
            rowd(fgFeeDisbursementCol.FeeDisbursementCode) = cf.Fee.FeeDisbursements(fd.FeeDisbursementID).DisbursementCode
            rowd(fgFeeDisbursementCol.GLNumber) = fd.MasterGL.MasterAccount.AccountNumber
            rowd(fgFeeDisbursementCol.GLDescription) = fd.MasterGL.GLDescription
            rowd(fgFeeDisbursementCol.CalculatedAmount) = fd.CalculatedAmount

            rowd(fgFeeDisbursementCol.DisburseAmount) = fd.DisburseAmount
            rowd(fgFeeDisbursementCol.AmountPaid) = 0
            rowd(fgFeeDisbursementCol.AmountOutstanding) = fd.AmountOutstanding
            rowd(fgFeeDisbursementCol.FSReference) = cf.Fee.FeeDisbursements(fd.FeeDisbursementID).FSReference
            rowd(fgFeeDisbursementCol.PaymentPriority) = fd.PaymentPriority
        Next
        fgFees.Visible = True
        fgFeeDisbursements.Visible = True

    End Sub

    ''' <summary>
    ''' One handler for the fine box, the date picker, the combos and every extra box, so leaving
    ''' any of them re-evaluates the Calculate button.
    ''' </summary>
    Private Sub Control_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFine.Validated, dtpEffectiveDate.Validated, cboJurisdictionID.Validated, cboAgencyID.Validated, cboCourtType.Validated
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Unhooks the handlers added in DetermineExtraControls before clearing the list. Setting Fee
    ''' to Nothing runs the setter, but SetupDisplay then does nothing.
    ''' </summary>
    Private Sub ucFeeValidation_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        For Each ct In listExtraControls
            RemoveHandler ct.Validated, AddressOf Control_Validated
        Next
        listExtraControls.Clear()
        Fee = Nothing
    End Sub
End Class
