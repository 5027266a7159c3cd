''' <summary>
''' Contract for a docked view bound to a cCaseCharge. It wraps layout suspend and resume and
''' selects tabs by Int32 index or by String. Its TabChanged event passes the tab name along with
''' the usual sender and EventArgs, and callers can notify it through SentencingCleared or ask it to
''' repopulate its party dropdowns.
''' </summary>
Public Interface IChargeDetails
    Sub Refresh()
    Sub RepopulatePartyNameDropdowns()
    Sub SentencingCleared(ByVal caseCharge As FENRIZA.Court.Business.cCaseCharge)
    Sub SuspendLayoutCall()
    Sub ResumeLayoutCall()
    Sub ResumeLayoutCall(ByVal performLayout As Boolean)
    Sub ShowCourtTab()
    Sub SetFocusToTabControl()
    Sub SelectATab(ByVal tab As Int32)
    Sub SelectATab(ByVal tab As String)
    Sub SetSelectedTab(ByVal tab As Int32)
    Event TabChanged(ByVal sender As Object, ByVal e As System.EventArgs, ByVal tabname As String)
    Property CaseCharge As FENRIZA.Court.Business.cCaseCharge
    Property Dock As System.Windows.Forms.DockStyle
    Property Name As String
End Interface
