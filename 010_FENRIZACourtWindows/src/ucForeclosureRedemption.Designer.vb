Imports FENRIZA.Court.Business

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucForeclosureRedemption
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents fgRedemptionParties As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlBottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblLienor As System.Windows.Forms.Label
    Friend WithEvents lblIntentFiledDate As System.Windows.Forms.Label
    Friend WithEvents lblLienAmount As System.Windows.Forms.Label
    Friend WithEvents tbLienor As System.Windows.Forms.TextBox
    Friend WithEvents lblInterestPerDiem As System.Windows.Forms.Label
    Friend WithEvents pdbIntentFiledDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents tbLienAmount As System.Windows.Forms.TextBox
    Friend WithEvents tbInterestPerDiem As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstRedemptionDate As System.Windows.Forms.Label
    Friend WithEvents pdbFirstRedemptionDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblRedemptionEndDate As System.Windows.Forms.Label
    Friend WithEvents pdbRedemptionEndDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblCORRecordDate As System.Windows.Forms.Label
    Friend WithEvents pdbCORRecordDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblCORReceptionNumber As System.Windows.Forms.Label
    Friend WithEvents tbCORReceptionNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblREDAmountPaid As System.Windows.Forms.Label
    Friend WithEvents tbREDAmountPaid As System.Windows.Forms.TextBox
    Friend WithEvents lblREDAmountBalance As System.Windows.Forms.Label
    Friend WithEvents tbREDAmountBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblREDPaymentReceivedDate As System.Windows.Forms.Label
    Friend WithEvents pnlREDPaymentReceivedDate As System.Windows.Forms.Panel
    Friend WithEvents dtpREDPaymentReceivedTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents pdbREDPaymentReceivedDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblLienType As System.Windows.Forms.Label
    Friend WithEvents cboLienType As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddRedeemer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteRedeemer As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlRecordingDetails As System.Windows.Forms.Panel
    Friend WithEvents tsLienRecordingDetails As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddLien As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteLien As System.Windows.Forms.ToolStripButton
    Friend WithEvents fgLienRecordInfo As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblLienorAddress As System.Windows.Forms.Label
    Friend WithEvents tbLienorAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblLienorPhone As System.Windows.Forms.Label
    Friend WithEvents tbLienorPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblLienorEmail As System.Windows.Forms.Label
    Friend WithEvents tbLienorEmail As System.Windows.Forms.TextBox
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents pnlRedemptionFigures As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents splBottom As System.Windows.Forms.Splitter
    Friend WithEvents lblInterestRate As System.Windows.Forms.Label
    Friend WithEvents lblInterestDays As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseAmount As System.Windows.Forms.Label
    Friend WithEvents lblAccruedInterestAmount As System.Windows.Forms.Label
    Friend WithEvents lblPublicTrusteeFees As System.Windows.Forms.Label
    Friend WithEvents pnlHolderFees As System.Windows.Forms.Panel
    Friend WithEvents fgHolderFees As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tsHolderFees As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddHolderFee As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteHolderFee As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblHolderFees As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblEstimatedRedemptionAmountDue As System.Windows.Forms.Label
    Friend WithEvents lblFinalRedemptionAmountDue As System.Windows.Forms.Label
    Friend WithEvents tbInterestDays As System.Windows.Forms.TextBox
    Friend WithEvents tbInterestRate As System.Windows.Forms.TextBox
    Friend WithEvents tbPurchaseAmount As System.Windows.Forms.TextBox
    Friend WithEvents tbAccruedInterestAmount As System.Windows.Forms.TextBox
    Friend WithEvents tbPublicTrusteeFunds As System.Windows.Forms.TextBox
    Friend WithEvents tbEstimatedRedemptionAmountDue As System.Windows.Forms.TextBox
    Friend WithEvents tbTotal As System.Windows.Forms.TextBox
    Friend WithEvents tbFinalRedemptionAmountDue As System.Windows.Forms.TextBox
    Friend WithEvents pnlEstimatedRedemptionAmountDue As System.Windows.Forms.Panel
    Friend WithEvents btnFinalize As System.Windows.Forms.Button
    Friend WithEvents lblLienRecordingDetails As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblRefundDays As System.Windows.Forms.Label
    Friend WithEvents tbRefundAmount As System.Windows.Forms.TextBox
    Friend WithEvents tbActualRedemptionAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblActualRedemptionAmount As System.Windows.Forms.Label
    Friend WithEvents tbRefundDays As System.Windows.Forms.TextBox
    Friend WithEvents lblRefundAmount As System.Windows.Forms.Label

    Private _SelectedRedeemerParty As cParty
    Private _SelectedRedeemerPartyCurrentAddress As cPartyAddress
    Private _SelectedRedeemerPartyCurrentPhone As cPartyPhone
    Private _SelectedRedeemerPartyCurrentEmail As cPartyEMail

    Private _SelectedLien As cCaseRecording
    Private _SelectedHolderFee As cCaseRedemptionHolderFee

End Class
