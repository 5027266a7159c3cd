Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.GalsaLix


Partial Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents luInitialChargeLevel As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents luCourtOffenseActivity As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents luCourtGeneralOffenseCharacter As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents luCourtChargeDegree As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents luCourtChargeLevel As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents BondStatusLabel As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents BookingNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BookingNumberLabel As System.Windows.Forms.Label
    Friend WithEvents pdbCourtDecisionDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pttCourtStatuteCode As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents pdbArrestDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pttAgency As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents ptgdOffenseDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pttInitialStatuteCode As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents otlInititalStatute As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents FenrizaTranslatedLabel6 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents ptlProsecutorFinalAction As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pttProsecutorFinalAction As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents pdbProsecutorFileDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbProsecutorFinalDecisionDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents FenrizaTranslatedLabel5 As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pttProsecutorStatuteCode As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents pdbAppealDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbProsecutorDefermentDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbPleaEnteredDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptdImpoundmentNoticeDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbVerdictDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pttbDispositionJudgeID As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents txtComplaintNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents pnlProsRec As System.Windows.Forms.Panel
    Friend WithEvents qaProc As FENRIZA.Court.CourtControls.PTGQAGrid
    Private WithEvents utcCharge As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Private WithEvents ugbDisposition As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlRestitution As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents pnlSentencing As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents pnlInitial As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents ugbArrestInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbStatus As Infragistics.Win.Misc.UltraGroupBox
End Class
