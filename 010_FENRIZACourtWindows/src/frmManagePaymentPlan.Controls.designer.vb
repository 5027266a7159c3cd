Partial Class frmManagePaymentPlan
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents scManagePaymentPlans As System.Windows.Forms.SplitContainer
    Private WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlPlanSummary As System.Windows.Forms.Panel
    Friend WithEvents chkSentToCollections As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents scPaymentPlanCasesDetails As System.Windows.Forms.SplitContainer
    Private WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgCases As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtInterestRate As System.Windows.Forms.TextBox
    Friend WithEvents fgSchedule As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkApplyInterest As System.Windows.Forms.CheckBox
    Friend WithEvents txtMonths As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents lblTotalAmountPaid As System.Windows.Forms.Label
    Friend WithEvents lblPaymentPlanNumber As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSavePaymentPlan As System.Windows.Forms.Button
    Friend WithEvents radPaymentAmount As System.Windows.Forms.RadioButton
    Friend WithEvents radNumberMonths As System.Windows.Forms.RadioButton
    Friend WithEvents txtPaymentAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblNumberMonths As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents splitCaseAndCaseFees As System.Windows.Forms.Splitter
    Friend WithEvents fgCaseFee As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents ugbCaseFees As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cboParty As System.Windows.Forms.ComboBox
    Friend WithEvents picCalc As System.Windows.Forms.PictureBox
    Friend WithEvents cboPaymentPlanType As System.Windows.Forms.ComboBox
    Friend WithEvents pdbStartDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents picRecurrence As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Private WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Private WithEvents _frmManagePaymentPlan_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _frmManagePaymentPlan_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _frmManagePaymentPlan_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _frmManagePaymentPlan_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents ugbPaymentInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbPlan As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbInterest As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbStartdate As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbPaymentPlanType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblReplacePaymentPlanWithThisText As System.Windows.Forms.Label
End Class
