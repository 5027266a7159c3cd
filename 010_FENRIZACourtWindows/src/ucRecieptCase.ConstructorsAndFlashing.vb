' Shows one case's payment options as checkboxes and flashing warning labels, filled from either a
' live cCase with its payment plan or a saved cCaseMasterFinancial, and re-pointed to another case
' through ChangeCase. Each of the three load paths sets mbLoading while it fills controls. Each
' derives checkbox visibility from court-type and case rules, then sets Checked states. Only the
' case-and-plan constructor subscribes to the shared traffic-school and fee events, which let
' another case of the same first defendant hide or re-show this control's traffic-school box. Four
' timer tick handlers swap label colours once per second and do nothing while no case is attached.
Imports FENRIZA.Court.Business
Imports CourtGlobal.Globals
Imports FENRIZA.Court.Constants

Partial Public Class ucRecieptCase
    Inherits FENRIZA.DradaNo.FENRIZAUserControl
    ''' <summary>
    ''' True while a constructor or ChangeCase is filling controls; the first constructor and
    ''' ChangeCase clear it in Finally, the second constructor as its last step.
    ''' </summary>
    Private mbLoading As Boolean = False

#Region "Form Level Properties"

    Private _ActiveProcess As Boolean = False

    ''' <summary>
    ''' Modifiers apply to every declarator in the statement, so EventFlashTimer is also WithEvents,
    ''' which its Handles clause needs; unlike the other three timers, its Interval is not set in
    ''' this file.
    ''' </summary>
    Private WithEvents APFlashTimer As New Timer(), EventFlashTimer As New Timer()
    Private APFlashTimerText As String = String.Empty
    Private WithEvents ColFlashTimer As New Timer()
    Private AttendedSchoolInLastYear As Boolean = False
    Private _ChangingCase As Boolean = False
    Private bUpdateCMF As Boolean = False
    Private _ShowInterestFields As Boolean = True

    ''' <summary>
    ''' Count of active alerts, stored through the CaseAlerts property by each load path.
    ''' </summary>
    Private _caseAlerts As Integer = 0
    Private WithEvents ALFlashTimer As New Timer()
    Private _open As Boolean = False
    Private _spOriginalDistance As Integer = 0
    Private _futureEvent As Boolean = False
    Private _Silent As Boolean = False
    Private mbDismissing As Boolean = False
    Private mbReducing As Boolean = False

#End Region 'Form Level Properties

    ''' <summary>
    ''' Builds the control from a live case: it reads warning state, scans case fees for
    ''' partial-payment and extension fees, works out the traffic-school box, creates the
    ''' cCaseMasterFinancial from the case and plan, then fills labels, charges and the bond option.
    ''' </summary>
    Public Sub New(ByVal pcCase As cCase, ByVal pPaymentPlan As cPaymentPlan)
        Try
            ' These subscriptions are made only in this constructor, so controls built from a
            ' saved cCaseMasterFinancial do not react to these events.
            AddHandler HideTrafficSchoolCheckBox, AddressOf HideTSCheckBox
            AddHandler UnHideTrafficSchoolCheckBox, AddressOf UnhideTSCheckBox
            AddHandler cCaseFee.CaseFeeDoneChanging, AddressOf HandleCaseFeeChanged

            ' This call is required by the Windows Form Designer.

            InitializeComponent()
            ' Raised before any checkbox is touched, so every Checked change below happens with
            ' the flag set.
            mbLoading = True
            lblZeroBalance.Visible = False
            ' Add any initialization after the ' InitializeComponent() call.
            APFlashTimer.Interval = 1000
            ColFlashTimer.Interval = 1000
            ALFlashTimer.Interval = 1000
            lblCourtEventScheduled.Text = ""
            _Case = pcCase
            If _Case IsNot Nothing Then
                ActiveProcess = _Case.ActiveProcess
                ' Only active alerts count; a case with three alerts, two of them active, gives 2.
                CaseAlerts = _Case.CaseAlerts.Where(Function(alert) alert.Active).Count()
                ' FutureCourtEvent is assigned only when the court type asks for the cashier
                ' warning; otherwise it keeps its initial value.
                If _Case.CourtType.CashierWarningFutureEvent Then
                    FutureCourtEvent = _Case.FutureEventScheduled
                End If
            End If

            SetTextOnlblCollection()
            Dim ppf As cCaseFee = Nothing
            Dim extfee As cCaseFee = Nothing
            With Me.chkPartialPaymentFee
                .Checked = False
            End With
            With Me.chkExtend
                .Checked = False
            End With
            ' Both tests run on every fee and the loop does not stop, so when several fees match,
            ' the last match is the one kept in ppf or extfee.
            For Each cf As cCaseFee In _Case.CaseFees
                If Globals.CourtTypeFees.IsPartialPaymentFeeID(cf.FeeID, _Case.CourtTypeID) Then
                    ppf = cf
                    Me.chkPartialPaymentFee.Checked = True
                End If
                If Globals.CourtTypeFees.IsExtensionFeeID(cf.FeeID, _Case.CourtTypeID) Then
                    extfee = cf
                    Me.chkExtend.Checked = True
                End If
            Next
            ' With a court-type partial-payment fee ID of 12, the box shows when the case has no
            ' such fee or has fee 12 with an amount still owed, and hides once that fee is fully
            ' paid; an ID of 0 hides it.
            chkPartialPaymentFee.Visible = ((_Case.CourtType.PartialPaymentFeeID > 0) AndAlso ((ppf Is Nothing) OrElse ((ppf.AmountOutstanding > 0) AndAlso (ppf.FeeID = Globals.CourtTypes(_Case.CourtTypeID).PartialPaymentFeeID))))
            chkExtend.Visible = ((_Case.CourtType.ExtensionFeeID > 0) AndAlso ((extfee Is Nothing) OrElse ((extfee.AmountOutstanding > 0) AndAlso (extfee.FeeID = Globals.CourtTypes(_Case.CourtTypeID).ExtensionFeeID))))

            'reset flag so other cases don't get affected.
            chkTrafficSchool.Checked = False
            'Always show this field if there are charges and it is an affidavit court
            If ((Globals.CourtTypes(_Case.CourtTypeID).AffidavitFeeID > 0) OrElse (_Case.CourtType.AllowSchoolElection)) Then
                If _Case.CaseCharges.Count() > 0 Then
                    If _Case.CanElectDrivingSchool(False) Then
                        ' Read before the branches because only the attended-school text below
                        ' uses it.
                        Dim dLastElectedSchool As Date = _Case.DateLastElectedTrafficSchool()
                        ' Comparing a Date with Nothing compares with the default Date value, so
                        ' this is true once an election date has been recorded, and the box is
                        ' then ticked and enabled.
                        If _Case.ElectedDrivingSchoolDate() <> Nothing Then
                            Me.chkTrafficSchool.Enabled = True
                            Me.chkTrafficSchool.Checked = True
                        Else
                            ' When a driving-school event type exists, the designer text is
                            ' extended; a defendant aged 34 with 2 courses gets " (Age:  34,
                            ' Courses Taken To Date:  2)", and a missing defendant or an age of 0
                            ' or less shows "NA".
                            If Globals.EventTypes.CountByEventTypeKey("drivingschool") > 0 Then
                                Me.chkTrafficSchool.Enabled = True
                                Dim age As String = "NA"
                                If _Case.FirstDefendant IsNot Nothing Then
                                    If _Case.FirstDefendant.CurrentAge > 0 Then
                                        age = _Case.FirstDefendant.CurrentAge.ToString()
                                    End If
                                End If
                                With Me.chkTrafficSchool
                                    .Text &= " (Age:  " & age & ", Courses Taken To Date:  " & _Case.DrivingSchoolEventCount().ToString() & ")"
                                End With
                            Else
                                ' Without that event type, a school attended within the last year
                                ' disables the box and shows its date; otherwise the text is
                                ' replaced outright.
                                If _Case.ElectedSchoolInLastYear() Then
                                    Me.chkTrafficSchool.Enabled = False
                                    With Me.chkTrafficSchool
                                        .Text &= String.Format("  (Attended School {0})", dLastElectedSchool.ToShortDateString())
                                    End With
                                Else
                                    Me.chkTrafficSchool.Enabled = True
                                    Me.chkTrafficSchool.Text = "Attend School"
                                End If
                            End If
                        End If
                        ' Finds the lookup in group "schoolelection" whose code equals the case's
                        ' SchoolElection, ignoring case on both tests; FirstOrDefault gives
                        ' Nothing when none matches.
                        Dim lu As cLookup = Globals.Lookups.Where(Function(x) String.Compare(x.LookupGroup, "schoolelection", True) = 0 AndAlso
                                String.Compare(x.Code, _Case.SchoolElection, True) = 0).FirstOrDefault()

                        ' Applied after the branches above, so a judge-ordered election overrides
                        ' whatever text and enabled state they set.
                        If lu IsNot Nothing AndAlso lu.LookupKey.ToLower() = "schoolordered" Then
                            Me.chkTrafficSchool.Text = "Judge Ordered School"
                            Me.chkTrafficSchool.Enabled = False
                        End If

                    Else
                        ' Hidden when the case cannot elect school, when it has no charges, or
                        ' when the court type has neither an affidavit fee nor school election.
                        Me.chkTrafficSchool.Visible = False
                    End If
                Else
                    Me.chkTrafficSchool.Visible = False
                End If
            Else
                Me.chkTrafficSchool.Visible = False
            End If
            Me.chkReduceFine.Visible = _Case.FineCanBeReduced()
            Me.chkReduceFine.Checked = _Case.FineIsReduced()
            Me.chkDismiss.Visible = _Case.FineCanBeDismissed()
            Me.chkDismiss.Checked = _Case.FineIsDismissed()
            Me.chkCivilHearing.Visible = _Case.CanElectCivilHearing()
            ' Built from the case and plan only after the checkboxes are set; the CMF-based checks
            ' below depend on this object.
            _CaseMasterFinancial = New cCaseMasterFinancial(pcCase, pPaymentPlan, False)
            Me.lblCashierRestitutionAloneInAffect.Visible = Me.CMF.CashierRestituionAloneInAffect(Globals)

            If pcCase.FirstDefendant IsNot Nothing Then
                lblCaseNumber.Text = String.Format("{0} -- {1}", pcCase.CaseNumber, pcCase.FirstDefendant.DisplayName)
            Else
                lblCaseNumber.Text = String.Format("{0} -- {1}", pcCase.CaseNumber, "No Defendant Selected")
            End If

            ' Only the first charge's text is passed, and SetMuniCaseChargeDescription uses it
            ' only on a MuniSystem.
            If pcCase.CaseCharges.Count > 0 Then
                SetMuniCaseChargeDescription(pcCase.CaseCharges.ElementAt(0).ToString)
            Else
                SetMuniCaseChargeDescription("")
            End If

            LoadCaseCharges()
            Dim dAmount As Decimal = Me._CaseMasterFinancial.BondAmountAvailable
            ' The bond option appears only with a positive amount and the ApplyBondToFees right;
            ' 1250 shows "USE BOND MONEY ($1,250.00 AVAILABLE)" under a culture that groups with
            ' commas.
            If dAmount > 0 AndAlso CourtGlobal.Rights.CanAccess("ApplyBondToFees") Then
                Me.chkBond.Text = "USE BOND MONEY ($" & Format(dAmount, "N") & " AVAILABLE)"
                Me.chkBond.Refresh()
                Me.chkBond.Visible = True
            Else
                Me.chkBond.Visible = False
                Me.chkBond.Text = String.Empty
            End If
            Me.ShowInterestFields = _CaseMasterFinancial.NeedsToShowInterestFields
            Me.SetControlsReadOnly(CourtGlobal.CurrentUser.Rights.CanAccess("TransactionAddRemoveCase"))

            CheckForMissingFeesForStatute()
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace; the Try exists so the Finally clears
            ' mbLoading.
            Throw
        Finally
            mbLoading = False
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the control from a saved cCaseMasterFinancial: checkbox states are restored from
    ''' its stored flags rather than recomputed from case rules, and the case itself is reloaded
    ''' from the database by CaseID.
    ''' </summary>
    Public Sub New(pcCMF As cCaseMasterFinancial)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        mbLoading = True

        ' Add any initialization after the InitializeComponent() call.
        _Case = Nothing
        ' _Case stays Nothing until the reload below, so LoadCaseCharges and UpdateControl run
        ' before any case is attached.
        Me._CaseMasterFinancial = pcCMF

        Me.lblCaseNumber.Text = String.Format("{0} -- {1}", pcCMF.CaseNumber, pcCMF.DefendantName)
        Me.lblCashierRestitutionAloneInAffect.Visible = pcCMF.CashierRestituionAloneInAffect(CourtGlobal.Globals)
        Me.lblZeroBalance.Visible = False

        LoadCaseCharges()
        UpdateControl()
        Dim dAmount As Decimal = Me._CaseMasterFinancial.BondAmountAvailable
        Me.chkBond.Checked = pcCMF.UseBonds
        ' Unlike the first constructor, the box is shown whenever bond money exists, and the
        ' ApplyBondToFees right only decides whether it can be changed.
        If dAmount > 0 Then
            Me.chkBond.Text = "USE BOND MONEY ($" & Format(dAmount, "N") & " AVAILABLE)"
            Me.chkBond.Refresh()
            Me.chkBond.Visible = True
            Me.chkBond.Enabled = CourtGlobal.Rights.CanAccess("ApplyBondToFees")
        Else
            Me.chkBond.Visible = False
            Me.chkBond.Text = String.Empty
        End If
        APFlashTimer.Interval = 1000
        ColFlashTimer.Interval = 1000
        ALFlashTimer.Interval = 1000
        lblCourtEventScheduled.Text = ""

        ' A fresh cCase is loaded so the alert, active-process and future-event warnings reflect
        ' stored data.
        Dim c As New cCase(CourtGlobal.Database, Globals)
        c.Load(pcCMF.CaseID)
        _Case = c
        If c IsNot Nothing Then
            If c.CaseCharges.Count > 0 Then
                SetMuniCaseChargeDescription(c.CaseCharges.ElementAt(0).ToString)
            Else
                SetMuniCaseChargeDescription("")
            End If
            ActiveProcess = c.ActiveProcess
            CaseAlerts = c.CaseAlerts.Where( _
                Function(alert) alert.Active).Count()
            If c.CourtType.CashierWarningFutureEvent Then
                FutureCourtEvent = c.FutureEventScheduled
            End If
        End If

        SetTextOnlblCollection()
        Me.chkReduceFine.Visible = pcCMF.ReduceFineVisible
        Me.chkReduceFine.Checked = pcCMF.ReduceFine

        ' Visibility here depends only on the court type having the fee, not on whether the case
        ' fee is still outstanding.
        Me.chkPartialPaymentFee.Visible = (Globals.CourtTypes(pcCMF.CourtTypeID).PartialPaymentFeeID > 0)
        Me.chkPartialPaymentFee.Checked = pcCMF.PartialPayment
        Me.chkExtend.Checked = pcCMF.Extension


        Me.chkExtend.Visible = (Globals.CourtTypes(pcCMF.CourtTypeID).ExtensionFeeID > 0)
        Me.chkExtend.Checked = pcCMF.Extension

        ' A stored ticked election keeps the box visible even when the stored visible flag is
        ' false.
        Me.chkTrafficSchool.Visible = (pcCMF.TrafficSchoolVisible OrElse pcCMF.TrafficSchool)
        Me.chkTrafficSchool.Checked = pcCMF.TrafficSchool

        Me.chkDismiss.Visible = pcCMF.DismissVisible
        Me.chkDismiss.Checked = pcCMF.Dismiss

        Me.ShowInterestFields = _CaseMasterFinancial.NeedsToShowInterestFields
        Me.SetControlsReadOnly(CourtGlobal.CurrentUser.Rights.CanAccess("TransactionAddRemoveCase"))

        CheckForMissingFeesForStatute()

        ' Checked last, so a judge-ordered school overrides the restored text and enabled state.
        If CMF.JudgeOrderedSchool Then
            Me.chkTrafficSchool.Text = "Judge Ordered School"
            Me.chkTrafficSchool.Enabled = False
        End If
        mbLoading = False

    End Sub

    ''' <summary>
    ''' On a MuniSystem the label shows desc as given; otherwise desc is ignored and the label lists
    ''' the case's citation numbers.
    ''' </summary>
    Public Sub SetMuniCaseChargeDescription(ByVal desc As String)
        If Globals.Settings.MuniSystem Then
            Me.CaseChargeInfoLabel.Text = desc
        Else
            If Not _Case Is Nothing AndAlso _Case.Citations.Count > 0 Then
                Dim Fees As New Text.StringBuilder
                Dim nCount As Integer = 0
                For Each citation As cCitation In _Case.Citations
                    If citation.CitationNumber.Length > 0 Then
                        ' The test comes before appending, so up to four numbers are shown; with
                        ' citations A to F the label reads "Citation #  A, B, C, D....".
                        If nCount > 3 Then
                            Fees.Append("....")
                            Exit For
                        End If
                        Fees.AppendFormat("{0}{1}", If(Fees.Length > 0, ", ", ""), citation.CitationNumber)
                        nCount += 1
                    End If
                Next
                ' The prefix is added only when at least one citation had a number, so citations
                ' with empty numbers leave the label empty.
                If Fees.Length > 0 Then
                    Fees.Insert(0, "Citation #  ")
                End If
                Me.CaseChargeInfoLabel.Text = Fees.ToString
            Else
                CaseChargeInfoLabel.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-points the control at another case and its financial object: visibility comes from the
    ''' new case, then every Checked state is taken from pCMF, and UpdateControl runs last.
    ''' </summary>
    Public Sub ChangeCase(ByVal pcCase As cCase, ByVal pCMF As cCaseMasterFinancial)
        Try
            mbLoading = True
            _Case = Nothing
            _Case = pcCase
            If _Case IsNot Nothing Then
                ActiveProcess = _Case.ActiveProcess
                CaseAlerts = _Case.CaseAlerts.Where(Function(alert) alert.Active).Count()
                If _Case.CourtType.CashierWarningFutureEvent Then
                    FutureCourtEvent = _Case.FutureEventScheduled
                Else
                    ' Reset here so a warning from the previous case does not carry over when this
                    ' court type does not use it.
                    FutureCourtEvent = False
                End If
            End If

            SetTextOnlblCollection()
            Dim pp As cCaseFee = Nothing
            Me.chkPartialPaymentFee.Checked = False
            For Each cf As cCaseFee In _Case.CaseFees
                If Globals.CourtTypeFees.IsPartialPaymentFeeID(cf.FeeID, _Case.CourtTypeID) Then
                    pp = cf
                    Me.chkPartialPaymentFee.Checked = True
                    ' Stops at the first matching fee, whereas the first constructor keeps the
                    ' last match.
                    Exit For
                End If
            Next
            Me.chkPartialPaymentFee.Visible = (_Case.CourtType.PartialPaymentFeeID > 0) AndAlso ((pp Is Nothing) OrElse ((pp.AmountOutstanding > 0) AndAlso (pp.FeeID = Globals.CourtTypes(_Case.CourtTypeID).PartialPaymentFeeID)))

            pp = Nothing

            _CaseMasterFinancial = Nothing
            _CaseMasterFinancial = pCMF
            If pcCase.FirstDefendant IsNot Nothing Then
                lblCaseNumber.Text = String.Format("{0} -- {1}", pcCase.CaseNumber, pcCase.FirstDefendant.DisplayName)
            Else
                lblCaseNumber.Text = String.Format("{0} -- {1}", pcCase.CaseNumber, "No Defendant Selected")
            End If
            If pcCase.CaseCharges.Count > 0 Then
                SetMuniCaseChargeDescription(pcCase.CaseCharges.ElementAt(0).ToString)
            Else
                SetMuniCaseChargeDescription("")
            End If
            LoadCaseCharges()
            Dim dAmount As Decimal = Me._CaseMasterFinancial.BondAmountAvailable
            If dAmount > 0 AndAlso CourtGlobal.Rights.CanAccess("ApplyBondToFees") Then
                Me.chkBond.Text = "USE BOND MONEY ($" & Format(dAmount, "N") & " AVAILABLE)"
                Me.chkBond.Refresh()
                Me.chkBond.Visible = True
                Me.chkBond.Enabled = CourtGlobal.CurrentUser.Rights.CanAccess("ApplyBondToFees")
            Else
                Me.chkBond.Visible = False
                Me.chkBond.Text = String.Empty
            End If

            Me.chkReduceFine.Visible = _Case.FineCanBeReduced()

            ' Uses the charges' CanAttendSchool rule rather than the affidavit and election checks
            ' in the first constructor.
            Me.chkTrafficSchool.Visible = _Case.CaseCharges.CanAttendSchool()
            ' Set after visibility, so these stored values override the Checked = True made during
            ' the fee scan.
            Me.chkBond.Checked = pCMF.UseBonds
            Me.chkReduceFine.Checked = pCMF.ReduceFine
            Me.chkTrafficSchool.Checked = pCMF.TrafficSchool
            Me.chkPartialPaymentFee.Checked = pCMF.PartialPayment
            Me.chkExtend.Checked = pCMF.Extension
            UpdateControl()

        Finally
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Handles the shared event for another case: on affidavit courts, a different CaseID with the
    ''' same first defendant hides this control's traffic-school box; the control's own case is
    ''' ignored.
    ''' </summary>
    Public Sub HideTSCheckBox(ByVal pCaseID As Integer, pFirstDefendantID As Integer)
        If (Globals.CourtTypes(_Case.CourtTypeID).AffidavitFeeID > 0) AndAlso (pCaseID <> _Case.CaseID) Then
            If pFirstDefendantID = _Case.FirstDefendantID Then
                Me.chkTrafficSchool.Visible = False
                Me.chkTrafficSchool.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reverses HideTSCheckBox for the same other-case, same-defendant condition, also on
    ''' school-election courts; a hidden box is just made visible again, while a visible one has its
    ''' state and text recomputed.
    ''' </summary>
    Public Sub UnhideTSCheckBox(ByVal pCaseID As Integer, pFirstDefendantID As Integer)
        If ((Globals.CourtTypes(_Case.CourtTypeID).AffidavitFeeID > 0) OrElse (_Case.CourtType.AllowSchoolElection)) Then
            If pCaseID <> _Case.CaseID Then
                If pFirstDefendantID = _Case.FirstDefendantID Then

                    If Me.chkTrafficSchool.Visible = False Then
                        Me.chkTrafficSchool.Visible = True
                        ' Leaves before the Refresh below, so a re-shown box keeps its earlier
                        ' text and checked state.
                        Exit Sub
                    Else
                        Dim dLastElectedSchool As Date = _Case.DateLastElectedTrafficSchool()
                        If _Case.ElectedDrivingSchoolDate() <> Nothing Then
                            Me.chkTrafficSchool.Enabled = True
                            Me.chkTrafficSchool.Checked = True
                        Else
                            If Globals.EventTypes.CountByEventTypeKey("drivingschool") > 0 Then
                                Me.chkTrafficSchool.Enabled = True
                                Dim age As String = "NA"
                                If _Case.FirstDefendant IsNot Nothing Then
                                    If _Case.FirstDefendant.CurrentAge > 0 Then
                                        age = _Case.FirstDefendant.CurrentAge.ToString()
                                    End If
                                End If
                                With Me.chkTrafficSchool
                                    ' TrafficSchoolBaseText strips earlier suffixes so repeated
                                    ' events do not stack them onto the text.
                                    .Text = TrafficSchoolBaseText() & " (Age:  " & age & ", Courses Taken To Date:  " & _Case.DrivingSchoolEventCount().ToString() & ")"
                                End With
                            Else
                                If _Case.ElectedSchoolInLastYear() Then
                                    Me.chkTrafficSchool.Enabled = False
                                    With Me.chkTrafficSchool
                                        .Text = TrafficSchoolBaseText() & String.Format("  (Attended School {0})", dLastElectedSchool.ToShortDateString())
                                    End With
                                Else
                                    Me.chkTrafficSchool.Enabled = True
                                    Me.chkTrafficSchool.Text = "Attend School"
                                End If
                            End If
                        End If

                    End If
                    Me.chkTrafficSchool.Refresh()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cuts the text at each marker found, searching the already shortened text; "Attend School
    ''' (Age:  34, Courses Taken To Date:  2)" becomes "Attend School".
    ''' </summary>
    Private Function TrafficSchoolBaseText() As String
        Dim sText As String = Me.chkTrafficSchool.Text
        For Each sMarker As String In {" (Age:  ", "  (Attended School "}
            Dim nAt As Integer = sText.IndexOf(sMarker)
            If nAt >= 0 Then sText = sText.Substring(0, nAt)
        Next
        Return sText
    End Function

    Private Sub FlashTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlashTimer.Tick
        ' Each tick turns a red label black and any other colour red.
        If Me.lblMissingFees.ForeColor = Color.Red Then
            Me.lblMissingFees.ForeColor = Color.Black
        Else
            Me.lblMissingFees.ForeColor = Color.Red
        End If

    End Sub

    '************************************************************************************************************************
    '**************  Handler for Event - Flash ForeColor and Background for Active Process
    Private Sub FlashingActiveProcessCode(ByVal sender As Object, ByVal e As EventArgs) Handles APFlashTimer.Tick
        Try
            If _Case Is Nothing Then Exit Sub
            ' Layout of the panel is suspended while text and colours change and resumed
            ' afterwards.
            Me.spContainer.Panel2.SuspendLayout()
            Me.lblActiveProcess.Text = _Case.ActiveProcessText
            With Me.lblActiveProcess
                ' Flash Red on Black if Black
                If .ForeColor = Color.Red Then
                    .ForeColor = Color.Black
                    .BackColor = Color.Red
                Else
                    ' Flash Black on Red if Red
                    .ForeColor = Color.Red
                    .BackColor = Color.Black
                End If
            End With
            Me.spContainer.Panel2.ResumeLayout()
        Catch ex As Exception
            ' Errors are passed to ShowError instead of escaping the tick handler.
            ShowError(New ApplicationException("Error Handling FlashingActiveProcessCode on Case " & Me._Case.CaseNumber & " " & ex.Message, ex), "")
        End Try
    End Sub

    '************************************************************************************************************************
    '**************  Handler for Event - Next Event Scheduled Flasher
    Private Sub NextEventFlasher(ByVal sender As Object, ByVal e As System.EventArgs) Handles EventFlashTimer.Tick
        Try
            If _Case Is Nothing Then Exit Sub
            Me.spContainer.Panel2.SuspendLayout()

            lblCourtEventScheduled.Text = _Case.NextCourtEventDescription
            With lblCourtEventScheduled
                ' Flash Red on Black if Black
                If .ForeColor = Color.Red Then
                    .ForeColor = Color.Black
                    .BackColor = Color.Red
                Else
                    ' Flash Black on Red if Red
                    .ForeColor = Color.Red
                    .BackColor = Color.Black
                End If
            End With
            Me.spContainer.Panel2.ResumeLayout()
        Catch ex As Exception
            ShowError(New ApplicationException("Error Handling NextEventFlasher on Case " & Me._Case.CaseNumber & " " & ex.Message, ex), "")
        End Try
    End Sub

    ''' <summary>
    ''' Only colours change here, so Refresh repaints at once with no layout suspension.
    ''' </summary>
    Private Sub FlashingColCode(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColFlashTimer.Tick
        Try
            If Me._Case Is Nothing Then Exit Sub
            With Me.lblCollection
                ' Flash Red on Black if Black
                If .ForeColor = Color.Red Then
                    .ForeColor = Color.Black
                    .BackColor = Color.Red
                Else
                    ' Flash Black on Red if Red
                    .ForeColor = Color.Red
                    .BackColor = Color.Black
                End If
                .Refresh()
            End With
        Catch ex As Exception
            ShowError(New ApplicationException("Error Handling FlashingActiveProcessCode on Case " & Me._Case.CaseNumber & " " & ex.Message, ex), "")
        End Try
    End Sub

    ''' <summary>
    ''' Flashes the case-alerts label with the same red and black swap each tick.
    ''' </summary>
    Private Sub FlashingALCode(ByVal sender As Object, ByVal e As System.EventArgs) Handles ALFlashTimer.Tick
        Try
            If Me._Case Is Nothing Then Exit Sub
            With Me.lblCaseAlerts
                ' Flash Red on Black if Black
                If .ForeColor = Color.Red Then
                    .ForeColor = Color.Black
                    .BackColor = Color.Red
                Else
                    ' Flash Black on Red if Red
                    .ForeColor = Color.Red
                    .BackColor = Color.Black
                End If
                .Refresh()
            End With

        Catch ex As Exception
            ShowError(New ApplicationException("Error Handling FlashingActiveProcessCode on Case " & Me._Case.CaseNumber & " " & ex.Message, ex), "")
        End Try

    End Sub

End Class
