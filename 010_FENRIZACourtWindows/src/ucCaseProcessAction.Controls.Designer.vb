Imports C1.Win.C1FlexGrid
Imports FENRIZA.GalsaLix
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls

Partial Class ucCaseProcessAction
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents lblProcessActionTypeID As System.Windows.Forms.Label
    Friend WithEvents lblOrderDate As System.Windows.Forms.Label
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    Friend WithEvents lblJudge As System.Windows.Forms.Label
    Friend WithEvents lblExecuteDate As System.Windows.Forms.Label
    Friend WithEvents lblExecuteStatus As System.Windows.Forms.Label
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblReleaseOptions As System.Windows.Forms.Label
    Friend WithEvents lblBondAmount As System.Windows.Forms.Label
    Friend WithEvents txtIssuanceNotes As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtBookingNumber As TextBox
    Friend WithEvents lblArrestCase As Label
    Friend WithEvents lblArrestOBTS As Label
    Friend WithEvents txtArrestOBTSNumber As TextBox
    Friend WithEvents FENRIZABaseSingleUC_Fill_Panel As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents luExecuteStatusCode As LookupComboBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents luReleaseOptions As LookupComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtWarrantNumber As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As Label
    Friend WithEvents txtProcessActionReasonCode As TextBox
    Friend WithEvents picSearch As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblCaseEvent As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents luMethod As LookupComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents luArrestReason As LookupComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cboIssuedToParty As CourtComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents cboIssuedToPartyAddressID As ComboBox
    Friend WithEvents cboRequestedByPartyAddress As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents cboRequestedByParty As CourtComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtBondAmount As TextBox
    Friend WithEvents tlblCaseProcessType As CourtTranslatedLabel
    Friend WithEvents ttbProcessActionTypeID As CourtTranslatedTextBox
    Friend WithEvents ptgdbOrderDate As CourtDateBox
    Friend WithEvents ptgdbIssueDate As CourtDateBox
    Friend WithEvents ttbPartyJudgeID As CourtTranslatedTextBox
    Friend WithEvents ptgdbExecuteDate As CourtDateBox
    Friend WithEvents tlblExecuteStatus As CourtTranslatedLabel
    Friend WithEvents pttAgency As CourtTranslatedTextBox
    Friend WithEvents FenrizaTranslatedLabel1 As CourtTranslatedLabel
    Friend WithEvents pdbArrestDate As CourtDateBox
    Friend WithEvents FenrizaTranslatedTextBox1 As CourtTranslatedTextBox
    Friend WithEvents FenrizaTranslatedLabel2 As CourtTranslatedLabel
End Class
