''' <summary>
''' Contract for a view that holds a cCase, can refresh its parties, and raises ShowPartiesTab with
''' a standard sender and EventArgs.
''' </summary>
Public Interface IPartiesView
    Property CaseObject As FENRIZA.Court.Business.cCase
    Sub RefreshParties()
    Event ShowPartiesTab(ByVal sender As Object, ByVal e As System.EventArgs)
End Interface
