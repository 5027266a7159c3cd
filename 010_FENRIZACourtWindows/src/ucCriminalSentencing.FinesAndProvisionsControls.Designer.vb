Partial Class ucCriminalSentencing
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    Friend WithEvents txtLicenseSuspendedYears As System.Windows.Forms.TextBox
    Friend WithEvents txtProbationLengthDays As System.Windows.Forms.TextBox
    Friend WithEvents txtCommunityControlDays As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxConfinementYears As System.Windows.Forms.TextBox
    Friend WithEvents txtCommunityControlMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxConfinementMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtCommunityControlYears As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxConfinementDays As System.Windows.Forms.TextBox
    Friend WithEvents txtDrugTraffickingTermDays As System.Windows.Forms.TextBox
    Friend WithEvents txtSuspendConfinementYears As System.Windows.Forms.TextBox
    Friend WithEvents txtDrugTraffickingTermMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtSuspendConfinementMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtDrugTraffickingTermYears As System.Windows.Forms.TextBox
    Friend WithEvents txtSuspendConfinementDays As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox12 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox10 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkDLReExam As System.Windows.Forms.CheckBox
    Friend WithEvents chkGdlnsWaived As System.Windows.Forms.CheckBox
    Friend WithEvents lblSentencingJudge As System.Windows.Forms.Label
    Friend WithEvents CourtCostFinesUltraGroupBox As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtTotalCCFine As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalAmt As System.Windows.Forms.Label
    Friend WithEvents txtCourtCostAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCCAmt As System.Windows.Forms.Label
    Friend WithEvents txtFineAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblFineAmount As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox8 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblCommunityServiceHours As System.Windows.Forms.Label
    Friend WithEvents lblCountyOfSuper As System.Windows.Forms.Label
    Friend WithEvents lblCostOfSupervision As System.Windows.Forms.Label
    Friend WithEvents txtCostOfSupervisionRate As System.Windows.Forms.TextBox
    Friend WithEvents txtCommunityServiceHours As System.Windows.Forms.TextBox
    Friend WithEvents UltraGroupBox7 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnSpecialProvisionsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents lstSpecialProvisions As System.Windows.Forms.ListBox
    Friend WithEvents UltraGroupBox6 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnProvisionsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents lstProvisions As System.Windows.Forms.ListBox
    Friend WithEvents chkLicenseReceivedByCourt As System.Windows.Forms.CheckBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnProbationConditionsEdit As System.Windows.Forms.PictureBox
    Friend WithEvents lstProbationConditions As System.Windows.Forms.ListBox
    Friend WithEvents lblType As System.Windows.Forms.Label

    Friend WithEvents ptdSentenceImposedDate As FENRIZA.GalsaLix.CourtDateBox

End Class
