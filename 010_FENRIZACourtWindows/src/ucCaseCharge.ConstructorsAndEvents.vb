' A user control that edits one court case charge: its prosecutor and court status pickers, its
' statute codes and its sentence-length boxes. The constructors bind the charge to the base
' control and hook the party-name collection of the case's first defendant, and the load event and
' the CaseCharge setter both run SetupDisplay to lock settled status fields. Validating handlers
' on each Years/Months/Days box trio find their sibling boxes by swapping the name suffix,
' normalize the values, and write them to OBTS fields on the charge by name, or as an hour total
' for credit time served. The status and statute handlers update the charge phase and the derived
' statutes, save the charge, and (for status changes) raise the shared StatusChanged event.
' Changes to the party-name collection repopulate two party-name combos.
Partial Public Class ucCaseCharge
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' Declared WithEvents so that the ChildChanged, ItemAdded and ItemRemoved handlers below
    ''' attach when it is assigned. It stays Nothing when the case has no first defendant, and then
    ''' those handlers never fire.
    ''' </summary>
    Private WithEvents _PartyNames As Business.cPartyNames = Nothing
    Private msChargePhase As String = String.Empty
    Private mbLoading As Boolean = False
    Public Delegate Sub StatusChangedEventHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Because the event is Shared, one subscription hears every instance of this control, with the
    ''' raising control passed as sender. A subscriber stays referenced by the class until it
    ''' removes its handler.
    ''' </summary>
    Public Shared Event StatusChanged As StatusChangedEventHandler

    ''' <summary>
    ''' Takes the charge phase from the caller. The one-argument overload uses "Initial" instead.
    ''' </summary>
    Public Sub New(ByRef pcCaseCharge As Business.cCaseCharge,
                   ByVal psChargePhase As String)
        MyBase.New(CType(pcCaseCharge, SharedRemoting.FENRIZABaseClassItem))
        ' InitializeComponent must run after the base constructor and before any designer control
        ' is touched.
        Call InitializeComponent()

        msChargePhase = psChargePhase
        ' The parent collection is cast to reach ParentCase. If FirstDefendant is Nothing,
        ' party-name tracking is skipped. Otherwise, assigning the WithEvents field wires the
        ' three collection handlers.
        If CType(pcCaseCharge.ParentCaseCharges, Business.cBaseCaseCharges).ParentCase.FirstDefendant IsNot Nothing Then _
        _PartyNames = CType(CType(pcCaseCharge.ParentCaseCharges, Business.cBaseCaseCharges).ParentCase.FirstDefendant.Party, Business.cBaseParty).PartyNames
    End Sub

    ''' <summary>
    ''' Same as the other constructor, except that msChargePhase defaults to "Initial".
    ''' </summary>
    Public Sub New(ByRef pcCaseCharge As Business.cCaseCharge)
        MyBase.New(CType(pcCaseCharge, SharedRemoting.FENRIZABaseClassItem))
        Call InitializeComponent()

        msChargePhase = "Initial"
        If CType(pcCaseCharge.ParentCaseCharges, Business.cBaseCaseCharges).ParentCase.FirstDefendant IsNot Nothing Then _
         _PartyNames = CType(CType(pcCaseCharge.ParentCaseCharges, Business.cBaseCaseCharges).ParentCase.FirstDefendant.Party, Business.cBaseParty).PartyNames
    End Sub

    ''' <summary>
    ''' Gets or sets the cCaseCharge to be edited
    ''' </summary>
    ''' <value>Value is cCaseCharge</value>
    ''' <returns>cCaseCharge being edited</returns>
    Public Property CaseCharge() As Business.cCaseCharge
        Get
            ' The base control holds the charge as a generic base item, so every access casts it
            ' back.
            Return CType(ClassObject, Business.cCaseCharge)
        End Get
        Set(ByVal value As Business.cCaseCharge)
            ClassObject = CType(value, SharedRemoting.FENRIZABaseClassItem)
            ' The display is rebuilt so the lock state and the restitution caption match the newly
            ' assigned charge.
            Call SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' These three statute properties read straight through to the current charge. They fail with a
    ''' NullReferenceException if CaseCharge is Nothing.
    ''' </summary>
    Public ReadOnly Property InitialStatute() As Business.cStatute
        Get
            Return CaseCharge.InitialStatute
        End Get
    End Property

    Public ReadOnly Property ProsecutorStatute() As Business.cStatute
        Get
            Return CaseCharge.ProsecutorStatute
        End Get
    End Property

    Public ReadOnly Property CourtStatute() As Business.cStatute
        Get
            Return CaseCharge.CourtStatute
        End Get
    End Property

    Public ReadOnly Property PartyNames() As Business.cPartyNames
        Get
            Return _PartyNames
        End Get
    End Property

    Public ReadOnly Property Loading() As Boolean
        Get
            Return mbLoading
        End Get
    End Property

    Private Sub ucCaseCharge_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Setting a WithEvents field to Nothing detaches its handlers, so later collection changes
        ' no longer call into a disposed control.
        _PartyNames = Nothing
    End Sub

    Private Sub ucCaseCharge_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call SetupDisplay()

    End Sub

    ''' <summary>
    ''' One handler serves all seven Days boxes. Siblings are found by name in the same parent, for
    ''' example txtMinConfinementDays gives txtMinConfinementMonths and txtMinConfinementYears. The
    ''' three boxes of a set must share one container; a sibling that is not found becomes Nothing
    ''' through TryCast. e.Cancel is never set, so focus leaves the box even after bad input.
    ''' </summary>
    Private Sub TextBoxDays_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinConfinementDays.Validating, txtMaxConfinementDays.Validating, txtProbationLengthDays.Validating, txtCommunityControlDays.Validating, txtLicenseSuspendedDays.Validating, txtDrugTraffickingTermDays.Validating, txtCreditTimeServedDays.Validating
        Dim tTextBoxDays, tTextBoxMonths, tTextBoxYears As TextBox

        Try
            tTextBoxDays = CType(sender, TextBox)
            ' On a non-integer entry, CheckValue has already cleared the box and warned the user,
            ' so nothing is written to the charge.
            If Not CheckValue(tTextBoxDays) Then Exit Sub
            tTextBoxMonths = TryCast(tTextBoxDays.Parent.Controls(tTextBoxDays.Name.Replace("Days", "Months")), TextBox)
            tTextBoxYears = TryCast(tTextBoxDays.Parent.Controls(tTextBoxDays.Name.Replace("Days", "Years")), TextBox)
            ' Credit time served is stored as a single hour total. Every other set is stored as
            ' three separate OBTS fields.
            If tTextBoxDays.Name = "txtCreditTimeServedDays" Then
                CalculateOBTSServedValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            Else
                CalculateOBTSSentenceValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            End If
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' The Months counterpart of the Days handler: the same sibling lookup by swapping "Months" in
    ''' the control name, and the same split between time served and sentence values.
    ''' </summary>
    Private Sub TextBoxMonths_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinConfinementMonths.Validating, txtMaxConfinementMonths.Validating, txtProbationLengthMonths.Validating, txtCommunityControlMonths.Validating, txtLicenseSuspendedMonths.Validating, txtDrugTraffickingTermMonths.Validating, txtCreditTimeServedMonths.Validating
        Dim tTextBoxDays, tTextBoxMonths, tTextBoxYears As TextBox

        Try
            tTextBoxMonths = CType(sender, TextBox)
            If Not CheckValue(tTextBoxMonths) Then Exit Sub
            tTextBoxDays = TryCast(tTextBoxMonths.Parent.Controls(tTextBoxMonths.Name.Replace("Months", "Days")), TextBox)
            tTextBoxYears = TryCast(tTextBoxMonths.Parent.Controls(tTextBoxMonths.Name.Replace("Months", "Years")), TextBox)
            If tTextBoxMonths.Name = "txtCreditTimeServedMonths" Then
                CalculateOBTSServedValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            Else
                CalculateOBTSSentenceValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            End If
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' The Years counterpart. All three handlers pass the boxes in the same years, months, days
    ''' order.
    ''' </summary>
    Private Sub TextBoxYears_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMinConfinementYears.Validating, txtMaxConfinementYears.Validating, txtProbationLengthYears.Validating, txtCommunityControlYears.Validating, txtLicenseSuspendedYears.Validating, txtDrugTraffickingTermYears.Validating, txtCreditTimeServedYears.Validating
        Dim tTextBoxDays, tTextBoxMonths, tTextBoxYears As TextBox

        Try
            tTextBoxYears = CType(sender, TextBox)
            If Not CheckValue(tTextBoxYears) Then Exit Sub
            tTextBoxMonths = TryCast(tTextBoxYears.Parent.Controls(tTextBoxYears.Name.Replace("Years", "Months")), TextBox)
            tTextBoxDays = TryCast(tTextBoxYears.Parent.Controls(tTextBoxYears.Name.Replace("Years", "Days")), TextBox)
            If tTextBoxYears.Name = "txtCreditTimeServedYears" Then
                CalculateOBTSServedValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            Else
                CalculateOBTSSentenceValues(tTextBoxYears, tTextBoxMonths, tTextBoxDays)
            End If
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' The only validator here that cancels. Focus stays in the box until the text parses as a
    ''' Decimal, and blank text fails TryParse, so blank is refused too. Substring(3) strips the
    ''' "txt" prefix for the message, giving "CommunityServiceHours".
    ''' </summary>
    Private Sub txtCommunityServiceHours_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCommunityServiceHours.Validating
        Dim sMsg As System.Text.StringBuilder
        Dim deTest As Decimal = 0

        Try
            If Not Decimal.TryParse(txtCommunityServiceHours.Text, deTest) Then
                sMsg = New System.Text.StringBuilder
                sMsg.Append("The value you have entered for " & txtCommunityServiceHours.Name.Substring(3) & " is not a money value." & vbLf)
                sMsg.Append("Please correct this value." & vbLf)
                MessageBox.Show(sMsg.ToString, "Incorrect Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    Private Sub txtRestitutionAmount_Validated(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Starts with all four status and statute controls enabled. It then locks the statute code and
    ''' the status picker on each side whose status reads "S" or "C", so each side allows one
    ''' terminal change. It reads the controls' current values, so it reflects whatever they are
    ''' bound to at the time of the call.
    ''' </summary>
    Private Sub SetupDisplay()

        pttProsecutorStatuteCode.Enabled = True
        pttProsecutorChargeStatus.Enabled = True
        pttCourtStatuteCode.Enabled = True
        pttCourtChargeStatus.Enabled = True
        'been added to allow only one "status" change, after either S or C the charge no longer matters. Allowing another change is likely to cause problems
        If FENRIZALib.StringUtils.GetString(pttProsecutorChargeStatus.Value, "") = "S" Or FENRIZALib.StringUtils.GetString(pttProsecutorChargeStatus.Value, "") = "C" Then
            pttProsecutorStatuteCode.Enabled = False
            pttProsecutorChargeStatus.Enabled = False
        Else
            pttProsecutorStatuteCode.Enabled = True
            pttProsecutorChargeStatus.Enabled = True
        End If
        If FENRIZALib.StringUtils.GetString(pttCourtChargeStatus.Value, "") = "S" Or FENRIZALib.StringUtils.GetString(pttCourtChargeStatus.Value, "") = "C" Then
            pttCourtStatuteCode.Enabled = False
            pttCourtChargeStatus.Enabled = False
        Else
            pttCourtStatuteCode.Enabled = True
            pttCourtChargeStatus.Enabled = True
        End If
        ' A RestitutionID of 0 is treated as no restitution record, which picks the caption.
        If CaseCharge.RestitutionID = 0 Then
            btnRestitution.Text = "Add Restitution"
        Else
            btnRestitution.Text = "View Restitution"
        End If

    End Sub

    ''' <summary>
    ''' Runs when the user changes the prosecutor status. "C" opens the consolidation dialog, "S"
    ''' settles the charge on its initial statute at phase "P", "0" or blank returns to phase "I"
    ''' and clears the prosecutor data, and any other code sets phase "P". The common block after
    ''' the Select can then override the phase before the charge is saved.
    ''' </summary>
    Private Sub pttProsecutorChargeStatus_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles pttProsecutorChargeStatus.ValueChangedByThisControl
        Dim sProsecutorChargeStatus, sInitialChargeStatus, sCourtChargeStatus As String
        sProsecutorChargeStatus = FENRIZALib.StringUtils.GetString(pttProsecutorChargeStatus.Value, "").ToUpper()
        sInitialChargeStatus = FENRIZALib.StringUtils.GetString(txtInitialChargeStatus.Value, "").ToUpper()
        sCourtChargeStatus = FENRIZALib.StringUtils.GetString(pttCourtChargeStatus.Value, "").ToUpper()
        Select Case sProsecutorChargeStatus
            Case "C"
                Using tfrmConsolidateCases As New frmConsolidateCases(CaseCharge.ParentCase)
                    ' If the user confirms, the target case opens and the method leaves without
                    ' saving or raising StatusChanged. The Using block still disposes the dialog.
                    If tfrmConsolidateCases.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        CourtGlobal.HandleToMainForm.OpenSingleCase(tfrmConsolidateCases.TargetCaseID)
                        Exit Sub
                    Else
                        ' If the user cancels, the charge fields stay unchanged and execution
                        ' continues to the common phase rules, then saves.
                        Exit Select
                    End If
                End Using
            Case "S"
                With CaseCharge
                    ' The ID is set alongside the statute copy so that the prosecutor's ID and
                    ' statute object both match the initial statute.
                    .ProsecutorStatuteID = .InitialStatuteID
                    .ProsecutorChargeStatus = "S"
                    .InitialStatute.CopyTo(.ProsecutorStatute, Nothing)
                    .ChargePhase = "P"
                End With
                ' Mirrors the copied statute on screen and locks it, because a settled prosecutor
                ' statute follows the initial one.
                pttProsecutorStatuteCode.Value = pttInitialStatuteCode.Value
                pttProsecutorStatuteCode.Enabled = False
            Case "0", ""
                CaseCharge.ChargePhase = "I"
                pttProsecutorStatuteCode.Enabled = True
                CaseCharge.ProsecutorStatuteID = 0
                CaseCharge.ProsecutorChargeStatus = ""
            Case Else
                CaseCharge.ChargePhase = "P"
                pttProsecutorStatuteCode.Enabled = True
        End Select
        ' Runs after every Select branch and takes precedence over it. A "0" or blank initial
        ' status forces phase "". Example: initial "", prosecutor "S" gives phase "" even though
        ' the S branch set "P". Otherwise, if both the prosecutor and court statuses are 0 or
        ' blank, both sides are cleared and the phase becomes "I".
        If String.Compare(sInitialChargeStatus, "0", True) = 0 Or String.Compare(sInitialChargeStatus, "", True) = 0 Then
            CaseCharge.ChargePhase = ""
        ElseIf (String.Compare(sProsecutorChargeStatus, "0", True) = 0 Or String.Compare(sProsecutorChargeStatus, "", True) = 0) AndAlso (String.Compare(sCourtChargeStatus, "0", True) = 0 Or String.Compare(sCourtChargeStatus, "", True) = 0) Then
            CaseCharge.ChargePhase = "I"
            pttProsecutorStatuteCode.Enabled = True
            CaseCharge.ProsecutorStatuteID = 0
            CaseCharge.ProsecutorChargeStatus = ""
            pttCourtStatuteCode.Enabled = True
            CaseCharge.CourtStatuteID = 0
            CaseCharge.CourtChargeStatus = ""
        End If

        ' Reached on every path except a confirmed consolidation, including a cancelled
        ' consolidation dialog.
        CaseCharge.Save()

        ' Raised after Save, so listeners see the persisted status.
        RaiseEvent StatusChanged(Me, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' The court-side counterpart. For "S", the court statute comes from the prosecutor statute if
    ''' the prosecutor has a status, otherwise from the initial statute. "0" or blank returns to
    ''' phase "P" and clears the court fields. Other codes re-enable every status control without
    ''' changing the phase.
    ''' </summary>
    Private Sub pttCourtChargeStatus_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles pttCourtChargeStatus.ValueChangedByThisControl
        Dim sProsecutorChargeStatus, sInitialChargeStatus, sCourtChargeStatus As String
        sProsecutorChargeStatus = FENRIZALib.StringUtils.GetString(pttProsecutorChargeStatus.Value, "").ToUpper()
        sInitialChargeStatus = FENRIZALib.StringUtils.GetString(txtInitialChargeStatus.Value, "").ToUpper()
        sCourtChargeStatus = FENRIZALib.StringUtils.GetString(pttCourtChargeStatus.Value, "").ToUpper()

        Select Case sCourtChargeStatus
            Case "C"
                Using tfrmConsolidateCases As New frmConsolidateCases(CaseCharge.ParentCase)
                    If tfrmConsolidateCases.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        CourtGlobal.HandleToMainForm.OpenSingleCase(tfrmConsolidateCases.TargetCaseID)
                        Exit Sub
                    Else
                        Exit Select
                    End If
                End Using
            Case "S"
                CaseCharge.CourtChargeStatus = "S"
                CaseCharge.ChargePhase = "C"
                If String.Compare(sProsecutorChargeStatus, "0", True) = 0 Or String.Compare(sProsecutorChargeStatus, "", True) = 0 Then
                    With CaseCharge
                        .CourtStatuteID = .InitialStatuteID
                        .InitialStatute.CopyTo(.CourtStatute, Nothing)
                    End With
                    ' When the court settles directly from the initial statute, the prosecutor
                    ' side is also locked, so it cannot later diverge from the settled court
                    ' charge.
                    pttProsecutorStatuteCode.Enabled = False
                    pttProsecutorChargeStatus.Enabled = False
                Else
                    With CaseCharge
                        .CourtStatuteID = .ProsecutorStatuteID
                        .ProsecutorStatute.CopyTo(.CourtStatute, Nothing)
                    End With
                End If
                CaseCharge.CourtChargeStatus = "S"
                pttCourtStatuteCode.Enabled = False
            Case "0", ""
                CaseCharge.ChargePhase = "P"
                pttCourtStatuteCode.Enabled = True
                CaseCharge.CourtStatuteID = 0
                CaseCharge.CourtChargeStatus = ""
            Case Else
                pttCourtStatuteCode.Enabled = True
                pttProsecutorStatuteCode.Enabled = True
                pttProsecutorChargeStatus.Enabled = True
        End Select
        ' The same override as in the prosecutor handler. Example: the court status is cleared to
        ' "" while the prosecutor is also "", so the phase "P" set above becomes "I" and both
        ' sides are reset.
        If String.Compare(sInitialChargeStatus, "0", True) = 0 Or String.Compare(sInitialChargeStatus, "", True) = 0 Then
            CaseCharge.ChargePhase = ""
        ElseIf (String.Compare(sProsecutorChargeStatus, "0", True) = 0 Or String.Compare(sProsecutorChargeStatus, "", True) = 0) AndAlso (String.Compare(sCourtChargeStatus, "0", True) = 0 Or String.Compare(sCourtChargeStatus, "", True) = 0) Then
            CaseCharge.ChargePhase = "I"
            pttProsecutorStatuteCode.Enabled = True
            CaseCharge.ProsecutorStatuteID = 0
            CaseCharge.ProsecutorChargeStatus = ""
            pttCourtStatuteCode.Enabled = True
            CaseCharge.CourtStatuteID = 0
            CaseCharge.CourtChargeStatus = ""
        End If

        CaseCharge.Save()

        RaiseEvent StatusChanged(Me, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' Handles edits to the initial statute code and to the court statute code. It re-derives any
    ''' statute marked "S" from its source and saves. The prosecutor side is refreshed first, so
    ''' that a court statute copied from the prosecutor statute gets the updated one. StatusChanged
    ''' is not raised.
    ''' </summary>
    Private Sub pttInitialStatuteCode_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles pttInitialStatuteCode.ValueChangedByThisControl, pttCourtStatuteCode.ValueChangedByThisControl
        Dim sProsecutorChargeStatus, sInitialChargeStatus, sCourtChargeStatus As String
        sProsecutorChargeStatus = FENRIZALib.StringUtils.GetString(pttProsecutorChargeStatus.Value, "").ToUpper()
        sInitialChargeStatus = FENRIZALib.StringUtils.GetString(txtInitialChargeStatus.Value, "").ToUpper()
        sCourtChargeStatus = FENRIZALib.StringUtils.GetString(pttCourtChargeStatus.Value, "").ToUpper()

        If sProsecutorChargeStatus = "S" Then
            With CaseCharge
                .ProsecutorStatuteID = .InitialStatuteID
                .InitialStatute.CopyTo(.ProsecutorStatute, Nothing)
            End With
        End If
        If sCourtChargeStatus = "S" Then
            With CaseCharge
                If String.Compare(sProsecutorChargeStatus, "0", True) = 0 Or String.Compare(sProsecutorChargeStatus, "", True) = 0 Then
                    .CourtStatuteID = .InitialStatuteID
                    .InitialStatute.CopyTo(.CourtStatute, Nothing)
                Else
                    .CourtStatuteID = .ProsecutorStatuteID
                    .ProsecutorStatute.CopyTo(.CourtStatute, Nothing)
                End If
            End With
        End If
        CaseCharge.Save()
        Me.Refresh()
        ' Re-runs the lock rules after saving, so the enabled state reflects the current status
        ' values.
        SetupDisplay()
    End Sub

    Private Sub btnRestitution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestitution.Click

    End Sub

    ''' <summary>
    ''' Converts a years/months/days entry into an hour total, using 30-day months and 360-day
    ''' years: a month is 720 hours (30 x 24) and a year is 8640 hours (12 x 720). All three boxes
    ''' must exist, because this method has no Nothing checks, unlike the sentence version.
    ''' </summary>
    Private Sub CalculateOBTSServedValues(ByVal tTextBoxYears As TextBox, _
                                          ByVal tTextBoxMonths As TextBox, _
                                          ByVal tTextBoxDays As TextBox)
        Dim nYears, nMonths, nDays As Integer
        Dim nTimeServedInHours As Integer
        Dim nYearsRemainder, nMonthsRemainder As Integer

        Try
            nYears = FENRIZALib.Conversion.CIntFromObj(tTextBoxYears.Text)
            nMonths = FENRIZALib.Conversion.CIntFromObj(tTextBoxMonths.Text)
            nDays = FENRIZALib.Conversion.CIntFromObj(tTextBoxDays.Text)

            nYearsRemainder = 0
            nMonthsRemainder = 0
            ' Carries days over 29 into months, and months over 11 into years. Example: 0y 14m 45d
            ' becomes 1y 3m 15d, which is 8640 + 2160 + 360 = 11160 hours. The factors match the
            ' carry, so the total equals the hours computed without normalizing.
            Do While nDays > 29
                nDays = nDays - 30
                nMonthsRemainder = nMonthsRemainder + 1
            Loop
            nMonths = nMonths + nMonthsRemainder
            Do While nMonths > 11
                nMonths = nMonths - 12
                nYearsRemainder = nYearsRemainder + 1
            Loop
            nYears = nYears + nYearsRemainder

            nTimeServedInHours = 0
            nTimeServedInHours = nTimeServedInHours + (nYears * 8640)
            nTimeServedInHours = nTimeServedInHours + (nMonths * 720)
            nTimeServedInHours = nTimeServedInHours + (nDays * 24)

            CaseCharge.OBTSCreditTimeServedHours = nTimeServedInHours
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Normalizes a sentence length the same way and writes each part to the charge field named
    ''' "OBTS" plus the control name without "txt". For example, txtMaxConfinementMonths writes to
    ''' OBTSMaxConfinementMonths. A missing box counts as 0 when reading.
    ''' </summary>
    Private Sub CalculateOBTSSentenceValues(ByVal tTextBoxYears As TextBox, _
                                            ByVal tTextBoxMonths As TextBox, _
                                            ByVal tTextBoxDays As TextBox)
        Dim nYears, nMonths, nDays As Integer
        Dim nYearsRemainder, nMonthsRemainder As Integer
        Dim sObtsFieldName As String

        Try
            nYears = 0
            nMonths = 0
            nDays = 0
            If tTextBoxYears IsNot Nothing Then nYears = FENRIZALib.Conversion.CIntFromObj(tTextBoxYears.Text)
            If tTextBoxMonths IsNot Nothing Then nMonths = FENRIZALib.Conversion.CIntFromObj(tTextBoxMonths.Text)
            If tTextBoxDays IsNot Nothing Then nDays = FENRIZALib.Conversion.CIntFromObj(tTextBoxDays.Text)

            nYearsRemainder = 0
            nMonthsRemainder = 0
            ' Example: 2y 13m 65d. 65 days carries two months and leaves 5 days. That gives 15
            ' months, which carries one year and leaves 3 months, so the result is 3y 3m 5d. Only
            ' the charge fields get the normalized values; the text boxes keep what the user
            ' typed.
            Do While nDays > 29
                nDays = nDays - 30
                nMonthsRemainder = nMonthsRemainder + 1
            Loop
            nMonths = nMonths + nMonthsRemainder
            Do While nMonths > 11
                nMonths = nMonths - 12
                nYearsRemainder = nYearsRemainder + 1
            Loop
            nYears = nYears + nYearsRemainder

            ' The field names come from the control names, so renaming a box changes which charge
            ' field FieldByName writes.
            sObtsFieldName = "OBTS" & tTextBoxYears.Name.Substring(3)
            With CaseCharge
                .FieldByName(sObtsFieldName) = nYears.ToString
                sObtsFieldName = "OBTS" & tTextBoxMonths.Name.Substring(3)
                .FieldByName(sObtsFieldName) = nMonths.ToString
                sObtsFieldName = "OBTS" & tTextBoxDays.Name.Substring(3)
                .FieldByName(sObtsFieldName) = nDays.ToString
            End With
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns True unless IsPlainInteger rejects the text. On rejection it warns the user, clears
    ''' the box and returns False. If an exception is caught, it reports the exception and still
    ''' returns True.
    ''' </summary>
    Private Function CheckValue(ByRef pTextBox As TextBox) As Boolean
        Dim bReturn As Boolean = True

        Try
            If Not (FENRIZALib.[Shared].IsPlainInteger(pTextBox.Text)) Then
                bReturn = False
                Dim sMsg As New System.Text.StringBuilder
                sMsg.Append("The value you have entered for " & pTextBox.Name.Substring(3) & " is not an integer." & vbLf)
                sMsg.Append("Please correct this value." & vbLf)
                MessageBox.Show(sMsg.ToString, "Incorrect Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                pTextBox.Text = ""
            End If
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Public so that other code can force a refresh. It always rebuilds both party-name combos
    ''' together.
    ''' </summary>
    Public Sub RepopulatePartyNameDropdowns()
        cboDispositionPartyName.Repopulate()
        cboArrestPartyName.Repopulate()
    End Sub

    ''' <summary>
    ''' Each of the three collection handlers (child changed, item added, item removed) triggers a
    ''' full repopulation of both combos, whichever name changed.
    ''' </summary>
    Private Sub _PartyNames_ChildChanged(sender As Object, e As SharedRemoting.BaseItemChangedEventArgs) Handles _PartyNames.ChildChanged
        RepopulatePartyNameDropdowns()
    End Sub

    Private Sub _PartyNames_ItemAdded(sender As Object, e As SharedRemoting.ItemAddedEventArgs) Handles _PartyNames.ItemAdded
        RepopulatePartyNameDropdowns()
    End Sub

    Private Sub _PartyNames_ItemRemoved(sender As Object, e As SharedRemoting.ItemRemovedEventArgs) Handles _PartyNames.ItemRemoved
        RepopulatePartyNameDropdowns()
    End Sub
End Class
