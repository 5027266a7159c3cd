Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tmrCourtStatusResizeTimer As System.Windows.Forms.Timer

    Friend WithEvents pnlCases As System.Windows.Forms.Panel
    Friend WithEvents pnlSentLeft As System.Windows.Forms.Panel
    Friend WithEvents pnlSentencingMain As System.Windows.Forms.Panel
    Friend WithEvents pnlSentencingBg As System.Windows.Forms.Panel
    Friend WithEvents ChargesPanel As System.Windows.Forms.Panel
    Friend WithEvents pnlCaseFees As System.Windows.Forms.Panel
    Friend WithEvents pnlFeesToolBar As System.Windows.Forms.Panel
    Private WithEvents cmdAssessAllFees As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents cmdAddFeeGroup As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents cmdAddFee As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents pnlForms As Panel

    Friend WithEvents Panel4 As Panel
    Friend WithEvents LookupPanel1 As CourtControls.Touch.LookupPanel
    Friend WithEvents LookupPanel2 As CourtControls.Touch.LookupPanel
    Friend WithEvents LookupPanel3 As CourtControls.Touch.LookupPanel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents UcSentencingPanel1 As CourtControls.ucSentencingPanel
    Friend WithEvents UcSentencingPanel2 As CourtControls.ucSentencingPanel
    Friend WithEvents UcSentencingPanel3 As CourtControls.ucSentencingPanel
    Friend WithEvents UcSentencingPanel4 As CourtControls.ucSentencingPanel
    Friend WithEvents UcSentencingPanel5 As CourtControls.ucSentencingPanel
    Friend WithEvents UcSentencingPanel6 As CourtControls.ucSentencingPanel
    Friend WithEvents UcSentencingPanel7 As CourtControls.ucSentencingPanel
    Friend WithEvents UcSentencingPanel8 As CourtControls.ucSentencingPanel
    Friend WithEvents UcSentencingPanel9 As CourtControls.ucSentencingPanel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents UcNumberPad2 As CourtControls.Touch.ucNumberPad
    Friend WithEvents LookupPanel4 As CourtControls.Touch.LookupPanel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents LookupPanel5 As CourtControls.Touch.LookupPanel
    Friend WithEvents LookupPanel6 As CourtControls.Touch.LookupPanel
    Friend WithEvents LookupPanel7 As CourtControls.Touch.LookupPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents pnlSentencing As Panel
End Class
