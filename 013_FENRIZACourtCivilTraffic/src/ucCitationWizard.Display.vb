' How the wizard sets out its steps: a control on each tab (party, charge, citation, case
' information) and the question grid that a template may ask for in place of the citation grid.
Imports FENRIZA.Court.CourtControls

Partial Public Class ucCitationWizard

    Private Sub SetupDisplay()
        _partyGrid = New ucPartyGrid()
        AddStepControl(tabParty, _partyGrid)
        _chargeGrid = New ucChargeGrid()
        AddStepControl(tabCharge, _chargeGrid)
        _citationGrid = New ucCitationGrid()
        AddStepControl(tabCitation, _citationGrid)
        _caseInfo = New ucCaseInformation()
        AddStepControl(tabCaseInformation, _caseInfo)
        QAGrid = New PTGQAGrid()
        QAGrid.Dock = DockStyle.Fill
        _step = WizardStep.StepParty
    End Sub

    Private Shared Sub AddStepControl(ByVal pTab As Control, ByVal pControl As Control)
        pControl.Dock = DockStyle.Fill
        pTab.Controls.Add(pControl)
    End Sub

End Class
