' The callbacks that PTGQAGrid's hosts hand it.

''' <summary>Checks a citation number typed in the grid's row.</summary>
Public Delegate Sub ValidateCitationNumber(ByVal pcitationnumber As String, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)

''' <summary>Shows the sentence status of a charge.</summary>
Public Delegate Sub ShowSentenceStatusForm(ByVal pcharge As FENRIZA.Court.Business.cCaseCharge)
