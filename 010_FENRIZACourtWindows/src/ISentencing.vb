#Region "Strategy Pattern for Sentencing"
''' <summary>
''' Interface for sentencing, so that the strategy pattern can be applied.
''' </summary>
''' <summary>
''' SentencingFormat tells the implementations apart, so the host can choose one and work through
''' this interface.
''' </summary>
Public Interface ISentencing

    Property Dock As System.Windows.Forms.DockStyle
    Property BackColor As System.Drawing.Color
    ReadOnly Property SentencingFormat As String
    Property CaseCharge As Business.cCaseCharge
    Property CaseChargeSentence As Business.cCaseChargeSentence
    Function SaveCaseChargeProvisions(ByVal caseCharge As Business.cCaseCharge) As Boolean
    Sub SentencingCleared(ByVal caseCharge As Business.cCaseCharge)
    Sub SetReadOnlyForProvisions(ByVal isReadOnly As Boolean)
    Sub ShowDLSuspensiondates(ByVal show As Boolean)
    Property HideCourtCostAndFees As Boolean

End Interface
#End Region
