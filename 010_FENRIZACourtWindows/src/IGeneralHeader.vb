''' <summary>
''' Contract for a header view that holds a cCase and a SubType String, with Refresh and
''' AdjustSentToCollections. It raises events when a case is reopened, when reopens are managed, and
''' when its lookup combo boxes or date boxes change. The two date events pass a CancelEventArgs, so
''' handlers receive an argument they can cancel.
''' </summary>
Public Interface IGeneralHeader
    Property CaseObject As FENRIZA.Court.Business.cCase
    Sub Refresh()
    Event CaseReopened(ByVal sender As FENRIZA.Court.Business.cCaseReopen, ByVal e As System.EventArgs)
    Property SubType As String
    Sub AdjustSentToCollections()
    Event ManageReopens(ByVal sender As FENRIZA.Court.Business.cCase, ByVal e As System.EventArgs)
    Event CaseStatusLookupChanged(ByVal lu As FENRIZA.Court.CourtControls.LookupComboBox, ByVal e As System.EventArgs)
    Event ReopenReasnLookupChanged(ByVal lu As FENRIZA.Court.CourtControls.LookupComboBox, ByVal e As System.EventArgs)
    Event ReopenCloseDateChanged(ByVal fenrizaDateBox As FENRIZA.DradaNo.FENRIZADateBox, ByVal e As System.ComponentModel.CancelEventArgs)
    Event ReopenDateChanged(ByVal fenrizaDateBox As FENRIZA.DradaNo.FENRIZADateBox, ByVal e As System.ComponentModel.CancelEventArgs)
End Interface
