' Each tab of the case information form gets its user control from one of these loaders, which
' build the control the first time the tab is shown and rebind it to the current case on later
' visits. Every loader first records the visit with UpdatePartyTracker, using a
' "casedetails|section" key, the tblCase table and the current CaseID. Every loader suspends the
' host panel's layout, creates and docks the control or hands it the form's _case, runs
' ReplaceTextInControls, and then resumes layout. Most loaders also copy the form's [ReadOnly]
' flag onto the control. The loaders share the form fields _case, [ReadOnly] and one _uc field per
' tab, so they depend on _case already being loaded.
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports System.Windows.Forms
Imports FENRIZA.Court.Windows.CourtGlobal

Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DataLayer

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Methods"

    ''' <summary>
    ''' Shows the civil disposition tab. An empty panel means this is the first visit; on later
    ''' visits the same control is reused and only its case is replaced.
    ''' </summary>
    Private Sub LoadCivilDisposition()

        ' The tracker key is "casedetails|" plus the section, and the other loaders follow the
        ' same pattern, so each tab visit is logged against this case's id.
        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|disposition", "tblCase", CaseID.ToString)

        If Me.pnlCivilDisposition.Controls.Count = 0 Then

            Me.pnlCivilDisposition.SuspendLayout()

            ' The control is built around the current _case and docked to fill the panel, so it
            ' takes the panel's whole area.
            _ucCivilDisposition = New ucCivilDisposition(_case)
            _ucCivilDisposition.Dock = DockStyle.Fill
            Me.pnlCivilDisposition.Controls.Add(_ucCivilDisposition)

        Else
            ' Reusing the existing control keeps its layout and handles, and only swaps in the
            ' case object, which may have been reloaded since the last visit.
            Me._ucCivilDisposition.CaseObject = Me._case
        End If

        ' Set on every call, not only at creation, so a change to the form's read-only state
        ' reaches the control the next time the tab is shown.
        Me._ucCivilDisposition.ReadOnly = [ReadOnly]

        ' Runs on both paths, so controls that are newly created and controls that are rebound
        ' both go through the same text pass.
        ReplaceTextInControls(_ucCivilDisposition)

        pnlCivilDisposition.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the notes tab. The control receives the case notes and the utcCase tab keyed "ucNotes"
    ''' when it is built.
    ''' </summary>
    Private Sub LoadNotes()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|notes", "tblCase", CaseID.ToString)

        If Me.pnlNotes.Controls.Count = 0 Then

            Me.pnlNotes.SuspendLayout()
            ' The tab object is passed in only at construction, so the control keeps a reference
            ' to that one tab for its lifetime.
            _ucNotes = New ucNotes(Me._case.CaseNotes, Me.utcCase.Tabs("ucNotes"))
            _ucNotes.Dock = DockStyle.Fill
            ' EnablePasteImages is read only when the control is created; a later change to it is
            ' not pushed to an existing notes control by this method.
            _ucNotes.EnablePasteImages = EnablePasteImages
            Me.pnlNotes.Controls.Add(_ucNotes)
            Me.pnlNotes.ResumeLayout()

        End If

        ' Assigned on every call, including just after creation, so the control always holds the
        ' notes collection of the case now loaded.
        Me._ucNotes.CaseNotesObject = Me._case.CaseNotes

        ReplaceTextInControls(Me._ucNotes)

        ' Unlike the civil disposition loader, read-only is applied after the text replacement
        ' pass.
        Me._ucNotes.ReadOnly = [ReadOnly]

    End Sub

    ''' <summary>
    ''' Shows the charges tab. A first load builds a fresh control and restores its saved UI
    ''' settings; a later load only rebinds the charges collection.
    ''' </summary>
    Private Sub LoadChargesTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|charges", "tblCase", CaseID.ToString)

        If Me.pnlChargesControl2.Controls.Count = 0 Then

            pnlChargesControl2.SuspendLayout()
            ' The panel stays hidden while the control is swapped in, so the empty or half-built
            ' panel is not painted.
            pnlChargesControl2.Visible = False

            ' The field can still point to a control that is not in the panel. It is disposed
            ' before being replaced so its window handles are released instead of waiting for
            ' collection.
            If Me._ucCharges IsNot Nothing AndAlso Not Me._ucCharges.IsDisposed Then
                Me._ucCharges.Dispose()
            End If

            Me._ucCharges = New ucCharges(Me._case.CaseCharges)
            Me._ucCharges.Dock = DockStyle.Fill
            Me.pnlChargesControl2.Controls.Add(Me._ucCharges)

            pnlChargesControl2.ResumeLayout()
            pnlChargesControl2.Visible = True

            ' Saved UI settings are restored only for a newly built control; a reused control
            ' keeps whatever state it has.
            PersistUI.PersistLoadControlData(Me._ucCharges)

        Else
            ' The field is taken back from the panel's first child. If that child is not a
            ' ucCharges, the cast throws InvalidCastException.
            Me._ucCharges = CType(Me.pnlChargesControl2.Controls(0), ucCharges)
            ' This is a reference comparison, so the control is rebound only when the case now
            ' holds a different charges collection object. The control does not rebind for the
            ' collection it already shows.
            If _ucCharges.Charges IsNot Me._case.CaseCharges Then
                _ucCharges.Charges = Me._case.CaseCharges
            End If
        End If

        ReplaceTextInControls(Me._ucCharges)

        Me._ucCharges.ReadOnly = [ReadOnly]

    End Sub

    ''' <summary>
    ''' Shows the divorce tab. Creation depends on whether the field is Nothing rather than on the
    ''' panel's child count.
    ''' </summary>
    Private Sub DisplayDivorceTab()

        Try

            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|divorce", "tblCase", CaseID.ToString)

            ' Layout is suspended inside the Try, and the Finally block always resumes it, even
            ' when the tracker call or control setup throws.
            Me.pnlDivorce.SuspendLayout()

            If Me._ucDivorce Is Nothing Then
                Me._ucDivorce = New ucDivorce(Me._case)
                Me._ucDivorce.Dock = DockStyle.Fill
                Me.pnlDivorce.Controls.Add(Me._ucDivorce)
                ' Moves the new control to the top of the panel's z-order, so it covers any other
                ' child the panel holds.
                Me._ucDivorce.BringToFront()
            End If

            ' Assigned on both the create and reuse paths, so the control always shows the current
            ' _case.
            Me._ucDivorce.CaseObject = Me._case

            ReplaceTextInControls(Me._ucDivorce)

        Catch ex As Exception

            ' Any failure is shown to the user and not rethrown, so a broken tab does not close
            ' the form.
            ShowError(ex)

        Finally

            pnlDivorce.ResumeLayout()

        End Try

    End Sub

    ''' <summary>
    ''' Shows the marriage tab. The control edits the case's first marriage record, or Nothing when
    ''' the case has none.
    ''' </summary>
    Private Sub DisplayMarriageTab()

        Try

            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|marriage", "tblCase", CaseID.ToString)

            Me.pnlMarriage.SuspendLayout()

            If Me._ucMarriage Is Nothing Then

                ' A record is set up only when the case exists and its court type presentation has
                ' the Marriage flag; otherwise the control is built with Nothing.
                If Not Me._case Is Nothing AndAlso Not Me._case.CourtTypePresentation Is Nothing AndAlso Me._case.CourtTypePresentation.Marriage Then
                    If Me._case.CaseMarriages.Count() = 0 Then
                        ' When the case has no marriage records, a new one is created and saved
                        ' before the control is built, so the control has a stored record to edit.
                        Me._case.CaseMarriages.CreateNew()
                        Me._case.CaseMarriages.Save()
                    End If
                    ' Only the first marriage record is edited. For example, with two records
                    ' present, ElementAt(0) selects the first and the second is not shown.
                    Me._ucMarriage = New ucMarriage(Me._case.CaseMarriages.ElementAt(0))
                Else
                    Me._ucMarriage = New ucMarriage(Nothing)
                End If

                Me._ucMarriage.Dock = DockStyle.Fill
                Me.pnlMarriage.Controls.Add(Me._ucMarriage)
                Me._ucMarriage.BringToFront()
            Else
                ' The reuse path does not check the Marriage flag and creates no record. A case
                ' with zero marriages gets a ClassObject of Nothing here.
                Me._ucMarriage.CaseObject = Me._case

                If (Me._case.CaseMarriages.Count() > 0) Then
                    Me._ucMarriage.ClassObject = Me._case.CaseMarriages.ElementAt(0)
                Else
                    Me._ucMarriage.ClassObject = Nothing
                End If

                ' Redraws the control after its case and record are swapped.
                Me._ucMarriage.Refresh()
            End If

            ReplaceTextInControls(Me._ucMarriage)

        Catch ex As Exception

            ShowError(ex)

        Finally

            pnlMarriage.ResumeLayout()

        End Try

    End Sub

    ''' <summary>
    ''' Shows the petitions tab. It uses the same create-once pattern as the divorce tab, but this
    ''' method does not set read-only.
    ''' </summary>
    Private Sub DisplayPetitionsTab()

        Try

            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|petitions", "tblCase", CaseID.ToString)

            Me.pnlCasePetitions.SuspendLayout()

            If Me._ucPetitions Is Nothing Then
                Me._ucPetitions = New ucPetitions(Me._case)
                Me._ucPetitions.Dock = DockStyle.Fill
                Me.pnlCasePetitions.Controls.Add(Me._ucPetitions)
                Me._ucPetitions.BringToFront()
            End If

            Me._ucPetitions.CaseObject = Me._case

            ReplaceTextInControls(Me._ucPetitions)

        Catch ex As Exception

            ShowError(ex)

        Finally

            pnlCasePetitions.ResumeLayout()

        End Try

    End Sub

    ''' <summary>
    ''' Shows the foreclosure tab. The control is built once, rebound to _case on each visit, and
    ''' this method does not set read-only.
    ''' </summary>
    Private Sub DisplayForeclosureTab()

        Try

            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|foreclosure", "tblCase", CaseID.ToString)

            Me.pnlForeclosure.SuspendLayout()

            If Me._ucForeclosure Is Nothing Then
                Me._ucForeclosure = New ucForeclosure(Me._case)
                Me._ucForeclosure.Dock = DockStyle.Fill
                Me.pnlForeclosure.Controls.Add(Me._ucForeclosure)
                Me._ucForeclosure.BringToFront()
            End If

            Me._ucForeclosure.CaseObject = Me._case

            ReplaceTextInControls(Me._ucForeclosure)

        Catch ex As Exception

            ShowError(ex)

        Finally

            pnlForeclosure.ResumeLayout()

        End Try

    End Sub

    ''' <summary>
    ''' Shows the foreclosure parcel tab. It follows the divorce pattern and also applies the form's
    ''' read-only flag on each visit.
    ''' </summary>
    Private Sub DisplayForeclosureParcelTab()

        Try

            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|foreclosureparcel", "tblCase", CaseID.ToString)

            Me.pnlForeclosureParcel.SuspendLayout()

            If Me._ucForeclosureParcel Is Nothing Then
                Me._ucForeclosureParcel = New ucForeclosureParcel(Me._case)
                Me._ucForeclosureParcel.Dock = DockStyle.Fill
                Me.pnlForeclosureParcel.Controls.Add(Me._ucForeclosureParcel)
                Me._ucForeclosureParcel.BringToFront()
            End If

            Me._ucForeclosureParcel.CaseObject = Me._case
            ' Applied after CaseObject is assigned, on both the first and later visits.
            Me._ucForeclosureParcel.ReadOnly = [ReadOnly]

            ReplaceTextInControls(Me._ucForeclosureParcel)

        Catch ex As Exception

            ShowError(ex)

        Finally

            pnlForeclosureParcel.ResumeLayout()

        End Try

    End Sub

    ''' <summary>
    ''' Shows the foreclosure redemption tab. It uses the same Try/Finally pattern as the parcel tab
    ''' and also applies read-only.
    ''' </summary>
    Private Sub DisplayForeclosureRedemptionTab()

        Try

            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|foreclosureredemption", "tblCase", CaseID.ToString)

            Me.pnlForeclosureRedemption.SuspendLayout()

            If Me._ucForeclosureRedemption Is Nothing Then
                Me._ucForeclosureRedemption = New ucForeclosureRedemption(Me._case)
                Me._ucForeclosureRedemption.Dock = DockStyle.Fill
                Me.pnlForeclosureRedemption.Controls.Add(Me._ucForeclosureRedemption)
                Me._ucForeclosureRedemption.BringToFront()
            End If

            Me._ucForeclosureRedemption.CaseObject = Me._case
            Me._ucForeclosureRedemption.ReadOnly = [ReadOnly]

            ReplaceTextInControls(Me._ucForeclosureRedemption)

        Catch ex As Exception

            ShowError(ex)

        Finally

            pnlForeclosureRedemption.ResumeLayout()

        End Try

    End Sub

    ''' <summary>
    ''' Shows the foreclosure cure tab. It follows the same pattern as the redemption tab, and
    ''' read-only is set on every visit.
    ''' </summary>
    Private Sub DisplayForeclosureCureTab()

        Try

            CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|foreclosurecure", "tblCase", CaseID.ToString)

            Me.pnlForeclosureCure.SuspendLayout()

            If Me._ucForeclosureCure Is Nothing Then
                Me._ucForeclosureCure = New ucForeclosureCure(Me._case)
                Me._ucForeclosureCure.Dock = DockStyle.Fill
                Me.pnlForeclosureCure.Controls.Add(Me._ucForeclosureCure)
                Me._ucForeclosureCure.BringToFront()
            End If

            Me._ucForeclosureCure.CaseObject = Me._case
            Me._ucForeclosureCure.ReadOnly = [ReadOnly]

            ReplaceTextInControls(Me._ucForeclosureCure)

        Catch ex As Exception

            ShowError(ex)

        Finally

            pnlForeclosureCure.ResumeLayout()

        End Try

    End Sub

    ''' <summary>
    ''' Shows the registry tab. Unlike the Try-wrapped loaders, an exception here is not caught, so
    ''' ResumeLayout is skipped when one occurs.
    ''' </summary>
    Private Sub DisplayRegistryTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|registry", "tblCase", CaseID.ToString)

        'Updates Registry
        Me.pnlRegistry.SuspendLayout()

        If Me.pnlRegistry.Controls.Count = 0 Then
            ' Built with the case and True as its second argument. Later visits only reassign
            ' CaseObject, so that argument is fixed for the control's lifetime.
            Me._ucRegistry = New ucRegistry(_case, True)
            Me._ucRegistry.Dock = DockStyle.Fill
            Me.pnlRegistry.Controls.Add(Me._ucRegistry)
        Else
            Me._ucRegistry.CaseObject = Me._case
        End If

        Me._ucRegistry.ReadOnly = [ReadOnly]

        ReplaceTextInControls(Me._ucRegistry)

        pnlRegistry.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the garnishment tab. It is built once with the case and True, then rebound through
    ''' CaseObject on later visits.
    ''' </summary>
    Private Sub DisplayGarnishmentTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|garnishment", "tblCase", CaseID.ToString)

        Me.pnlGarnishment.SuspendLayout()

        If Me.pnlGarnishment.Controls.Count = 0 Then
            Me._ucGarnishment = New ucGarnishment(Me._case, True)
            Me._ucGarnishment.Dock = DockStyle.Fill
            Me.pnlGarnishment.Controls.Add(Me._ucGarnishment)
        Else
            Me._ucGarnishment.CaseObject = Me._case
        End If

        Me._ucGarnishment.ReadOnly = [ReadOnly]

        ReplaceTextInControls(Me._ucGarnishment)

        pnlGarnishment.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the probation officer maintenance control. On later visits the case is rebound through
    ''' ProbationCase rather than CaseObject.
    ''' </summary>
    Private Sub DisplayProbationDosageSanctionsTab()
        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|probationdosagesanctions", "tblCase", CaseID.ToString)

        pnlProbationOfficerMaintenance.SuspendLayout()

        If pnlProbationOfficerMaintenance.Controls.Count = 0 Then
            _ucProbationOfficerMaintenance = New ucProbationOfficerMaintenance(Me._case)
            ' Gives the control a fixed Name, which WinForms uses as its key in the panel's
            ' Controls collection.
            _ucProbationOfficerMaintenance.Name = "ucProbationOfficerMaintenance"
            _ucProbationOfficerMaintenance.Dock = DockStyle.Fill
            pnlProbationOfficerMaintenance.Controls.Add(_ucProbationOfficerMaintenance)
        Else
            _ucProbationOfficerMaintenance.ProbationCase = Me._case
        End If

        _ucProbationOfficerMaintenance.ReadOnly = [ReadOnly]

        ReplaceTextInControls(_ucProbationOfficerMaintenance)

        pnlProbationOfficerMaintenance.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Shows the probation party management control. It uses the same pattern as the officer tab,
    ''' with ProbationCase rebinding and a fixed Name.
    ''' </summary>
    Private Sub DisplayProbationPartyMaintenanceTab()
        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|probationpartymaintenance", "tblCase", CaseID.ToString)

        pnlProbationPartyMaintenance.SuspendLayout()

        If pnlProbationPartyMaintenance.Controls.Count = 0 Then
            _ucProbationPartyManagement = New ucProbationPartyManagement(Me._case)
            _ucProbationPartyManagement.Name = "ucProbationPartyManagement"
            _ucProbationPartyManagement.Dock = DockStyle.Fill
            pnlProbationPartyMaintenance.Controls.Add(_ucProbationPartyManagement)
        Else
            _ucProbationPartyManagement.ProbationCase = Me._case
        End If

        _ucProbationPartyManagement.ReadOnly = [ReadOnly]

        ReplaceTextInControls(_ucProbationPartyManagement)

        pnlProbationPartyMaintenance.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Shows the probation parent case control. It uses the same create-or-rebind steps as the
    ''' other probation tabs.
    ''' </summary>
    Private Sub DisplayProbationParentCaseInfo()
        'Parent Case
        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|probationparentcaseinfo", "tblCase", CaseID.ToString)

        pnlProbationParentCaseInfo.SuspendLayout()

        If pnlProbationParentCaseInfo.Controls.Count = 0 Then
            _ucProbationParentCaseInfo = New ucProbationParentCaseInfo(Me._case)
            _ucProbationParentCaseInfo.Name = "ucProbationParentCaseInfo"
            _ucProbationParentCaseInfo.Dock = DockStyle.Fill
            pnlProbationParentCaseInfo.Controls.Add(_ucProbationParentCaseInfo)
        Else
            _ucProbationParentCaseInfo.ProbationCase = Me._case
        End If

        _ucProbationParentCaseInfo.ReadOnly = [ReadOnly]

        ReplaceTextInControls(_ucProbationParentCaseInfo)

        pnlProbationParentCaseInfo.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Shows the probation PSI tab. The control holds both the case and its PSI collection.
    ''' </summary>
    Private Sub DisplayProbationPsi()
        'PSI
        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|probationpsi", "tblCase", CaseID.ToString)

        pnlProbationPSI.SuspendLayout()

        If pnlProbationPSI.Controls.Count = 0 Then
            _ucProbationPSI = New ucProbationPSI(Me._case.CasePsis, Me._case)
            _ucProbationPSI.Name = "ucProbationPSI"
            _ucProbationPSI.Dock = DockStyle.Fill
            pnlProbationPSI.Controls.Add(_ucProbationPSI)
        Else
            _ucProbationPSI.ProbationCase = Me._case
            ' Both properties are reassigned together, so the PSI list always belongs to the case
            ' the control shows.
            _ucProbationPSI.PSIs = Me._case.CasePsis
        End If

        _ucProbationPSI.ReadOnly = [ReadOnly]

        ReplaceTextInControls(_ucProbationPSI)

        pnlProbationPSI.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Shows the case holding accounts tab. The control is built once and rebound through
    ''' CaseObject afterward.
    ''' </summary>
    Private Sub DisplayHoldingAccountTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|holdingaccounts", "tblCase", CaseID.ToString)

        Me.pnlCaseHoldingAccounts.SuspendLayout()

        If pnlCaseHoldingAccounts.Controls.Count = 0 Then
            _ucHoldingAccounts = New ucCaseHoldingAccounts(_case)
            _ucHoldingAccounts.Dock = DockStyle.Fill
            pnlCaseHoldingAccounts.Controls.Add(_ucHoldingAccounts)
        Else
            _ucHoldingAccounts.CaseObject = _case
        End If

        _ucHoldingAccounts.ReadOnly = [ReadOnly]

        ReplaceTextInControls(_ucHoldingAccounts)

        pnlCaseHoldingAccounts.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the case exports tab. Read-only and the text pass are applied on every visit.
    ''' </summary>
    Private Sub DisplayExportsTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|exports", "tblCase", CaseID.ToString)

        Me.pnlCaseExports.SuspendLayout()

        If Me.pnlCaseExports.Controls.Count = 0 Then
            Me._ucCaseExports = New ucCaseExports(Me._case)
            Me._ucCaseExports.Dock = DockStyle.Fill
            Me.pnlCaseExports.Controls.Add(Me._ucCaseExports)
        Else
            Me._ucCaseExports.CaseObject = Me._case
        End If

        Me._ucCaseExports.ReadOnly = [ReadOnly]

        ReplaceTextInControls(Me._ucCaseExports)

        pnlCaseExports.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the supreme court report tab. It uses the same create-or-rebind steps as the exports
    ''' tab.
    ''' </summary>
    Private Sub DisplaySupremeCourtReportTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|supremecourtreport", "tblCase", CaseID.ToString)

        Me.pnlSupremecourtReport.SuspendLayout()

        If Me.pnlSupremecourtReport.Controls.Count = 0 Then
            Me._ucSupremeCourtReport = New ucSupremeCourtReport(Me._case)
            Me._ucSupremeCourtReport.Dock = DockStyle.Fill
            Me.pnlSupremecourtReport.Controls.Add(Me._ucSupremeCourtReport)
        Else
            Me._ucSupremeCourtReport.CaseObject = Me._case
        End If

        Me._ucSupremeCourtReport.ReadOnly = [ReadOnly]

        ReplaceTextInControls(Me._ucSupremeCourtReport)

        pnlSupremecourtReport.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the uniform case reporting tab. The case's UCR data is reloaded before the control is
    ''' built or rebound.
    ''' </summary>
    Private Sub DisplayUniformCaseReportingTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|uniformcasereporting", "tblCase", CaseID.ToString)

        Me.pnlUniformCaseReporting.SuspendLayout()

        ' Refreshing before either branch means that both a new control and a reused control see
        ' UCR data as of this visit, not as of when the case was loaded.
        Me._case.CaseUCRs.Refresh()

        If Me.pnlUniformCaseReporting.Controls.Count = 0 Then
            Me._ucUniformCaseReporting = New ucUniformCaseReporting(Me._case)
            Me._ucUniformCaseReporting.Dock = DockStyle.Fill
            Me.pnlUniformCaseReporting.Controls.Add(Me._ucUniformCaseReporting)
        Else
            Me._ucUniformCaseReporting.CaseObject = Me._case
        End If

        Me._ucUniformCaseReporting.ReadOnly = [ReadOnly]

        ReplaceTextInControls(Me._ucUniformCaseReporting)

        pnlUniformCaseReporting.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the case emails tab. The control is created once and rebound through CaseObject on
    ''' each later visit.
    ''' </summary>
    Private Sub DisplayEmailsTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|emails", "tblCase", CaseID.ToString)

        Me.pnlCaseEmails.SuspendLayout()

        If Me.pnlCaseEmails.Controls.Count = 0 Then
            Me._ucCaseEmails = New ucCaseEmails(Me._case)
            Me._ucCaseEmails.Dock = DockStyle.Fill
            Me.pnlCaseEmails.Controls.Add(Me._ucCaseEmails)
        Else
            Me._ucCaseEmails.CaseObject = Me._case
        End If

        Me._ucCaseEmails.ReadOnly = [ReadOnly]

        ReplaceTextInControls(Me._ucCaseEmails)

        Me.pnlCaseEmails.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the notifications tab. As with the UCR tab, the case's notification data is reloaded
    ''' first.
    ''' </summary>
    Private Sub DisplayNotificationsTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|notifications", "tblCase", CaseID.ToString)

        pnlNotifications.SuspendLayout()

        ' The refresh comes before the control is touched, so a reused control is rebound to
        ' notification data reloaded on this visit.
        Me._case.CaseNotifications.Refresh()

        If Me.pnlNotifications.Controls.Count = 0 Then
            Me._ucNotifications = New ucNotifications(Me._case)
            Me._ucNotifications.Dock = DockStyle.Fill
            Me.pnlNotifications.Controls.Add(Me._ucNotifications)
        Else
            Me._ucNotifications.CaseObject = Me._case
        End If

        Me._ucNotifications.ReadOnly = [ReadOnly]

        ReplaceTextInControls(Me._ucNotifications)

        pnlNotifications.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the case programs tab. It uses the same create-or-rebind steps, with read-only applied
    ''' on each call.
    ''' </summary>
    Private Sub DisplayProgramsTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|programs", "tblCase", CaseID.ToString)

        Me.pnlCasePrograms.SuspendLayout()

        If Me.pnlCasePrograms.Controls.Count = 0 Then
            Me._ucCasePrograms = New ucCasePrograms(Me._case)
            Me._ucCasePrograms.Dock = DockStyle.Fill
            Me.pnlCasePrograms.Controls.Add(Me._ucCasePrograms)
        Else
            Me._ucCasePrograms.CaseObject = Me._case
        End If

        Me._ucCasePrograms.ReadOnly = [ReadOnly]

        ReplaceTextInControls(Me._ucCasePrograms)

        Me.pnlCasePrograms.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the case parties tab. The control is bound to the case's parties collection rather
    ''' than to the case itself.
    ''' </summary>
    Private Sub DisplayCasePartiesTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|parties", "tblCase", CaseID.ToString)

        pnlCaseParties.SuspendLayout()

        If pnlCaseParties.Controls.Count = 0 Then
            ' Built with the parties collection and True. On this path, the form's read-only flag
            ' is not assigned to the control.
            Me._ucCaseParties2 = New ucCaseParties2(Me._case.CaseParties, True)
            Me._ucCaseParties2.Dock = DockStyle.Fill
            pnlCaseParties.Controls.Add(Me._ucCaseParties2)
        Else
            Me._ucCaseParties2.CaseParties = Me._case.CaseParties
            ' Read-only is copied from the form only when an existing control is reused.
            Me._ucCaseParties2.ReadOnly = [ReadOnly]
        End If


        ' Unlike the charges tab, saved UI settings are restored on every visit, with an empty
        ' string as the second argument.
        PersistUI.PersistLoadControlData(_ucCaseParties2, String.Empty)


        ReplaceTextInControls(Me._ucCaseParties2)
        pnlCaseParties.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shows the parties history tab. The control receives the parties collection and a reference
    ''' to this form.
    ''' </summary>
    Private Sub DisplayCasePartiesHistoryTab()

        CourtGlobal.DataLayer.Security.UpdatePartyTracker(CurrentUser.PartyTrackerID, "casedetails|partieshistory", "tblCase", CaseID.ToString)

        pnlCasePartiesHistory.SuspendLayout()

        If pnlCasePartiesHistory.Controls.Count = 0 Then
            ' The form itself is passed in, so the control keeps a reference to its host form.
            _ucCasePartiesHistory = New ucCasePartiesHistory(Me._case.CaseParties, Me)
            _ucCasePartiesHistory.Dock = DockStyle.Fill
            pnlCasePartiesHistory.Controls.Add(_ucCasePartiesHistory)
        Else
            _ucCasePartiesHistory.CaseParties = Me._case.CaseParties
            ' As with the parties tab, read-only is applied only on the reuse path.
            _ucCasePartiesHistory.ReadOnly = [ReadOnly]
        End If

        ' Saved UI settings are reloaded on each visit, after the collection has been bound or
        ' rebound.
        PersistUI.PersistLoadControlData(_ucCasePartiesHistory, String.Empty)

        ReplaceTextInControls(Me._ucCasePartiesHistory)
        pnlCasePartiesHistory.ResumeLayout()

    End Sub

#End Region

End Class
