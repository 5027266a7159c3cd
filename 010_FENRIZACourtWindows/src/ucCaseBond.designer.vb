Imports System.IO
Imports FENRIZA.Court.Business

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMystuff()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.DisposeToolbars(utmMain)
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FenrizaClassAssigner1 As DradaNo.FENRIZAClassAssigner
    Friend WithEvents ugbDepositor As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnSearchDepositorParty As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ugbDefendant As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnSearchDefendantParty As System.Windows.Forms.Button
    Friend WithEvents lblCityStateZip As System.Windows.Forms.Label
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents ugbBondInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblDateIssued As System.Windows.Forms.Label
    Friend WithEvents lblBondAmount As System.Windows.Forms.Label
    Friend WithEvents txtBookingNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblBookingNumber As System.Windows.Forms.Label
    Friend WithEvents txtBondNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblBondNumber As System.Windows.Forms.Label
    Friend WithEvents lblPaymentType As System.Windows.Forms.Label
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager

    Friend WithEvents _ucBondManagement_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucBondManagement_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucBondManagement_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucBondManagement_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents txtDefName As System.Windows.Forms.TextBox
    Friend WithEvents txtDefZip As System.Windows.Forms.TextBox
    Friend WithEvents txtDefState As System.Windows.Forms.TextBox
    Friend WithEvents txtDefAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDefAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDepZip As System.Windows.Forms.TextBox
    Friend WithEvents txtDepState As System.Windows.Forms.TextBox
    Friend WithEvents txtDepCity As System.Windows.Forms.TextBox
    Friend WithEvents txtDepAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDepAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDepName As System.Windows.Forms.TextBox
    Friend WithEvents lblCharge As System.Windows.Forms.Label
    Friend WithEvents btnEditDepositor As System.Windows.Forms.Button
    Friend WithEvents btnClearDefendant As System.Windows.Forms.Button
    Friend WithEvents btnEditDefendant As System.Windows.Forms.Button
    Friend WithEvents btnClearDepositor As System.Windows.Forms.Button
    Friend WithEvents chkBlanket As System.Windows.Forms.CheckBox
    Friend WithEvents txtBondAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtPartyCode As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyCode As System.Windows.Forms.Label
    Friend WithEvents lblDepPartyID As System.Windows.Forms.Label
    Friend WithEvents lblDefPartyID As System.Windows.Forms.Label
    Friend WithEvents lblAvailable As System.Windows.Forms.Label
    Friend WithEvents lblBondAmountAvailable As System.Windows.Forms.Label
    Friend WithEvents lblReleasedDateText As System.Windows.Forms.Label
    Friend WithEvents lblForfeitDateText As System.Windows.Forms.Label
    Friend WithEvents lblPostDateText As System.Windows.Forms.Label
    Friend WithEvents ugbInsuranceInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtInsurerPartyCode As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtInsurer As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchInsurer As System.Windows.Forms.Button
    Friend WithEvents lblPostDate As System.Windows.Forms.Label
    Friend WithEvents lblReleasedDate As System.Windows.Forms.Label
    Friend WithEvents lblForfeitDate As System.Windows.Forms.Label
    Friend WithEvents ugbexCheckInfo As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents pnlChecks As System.Windows.Forms.Panel
    Friend WithEvents pnlInsuranceInformation As System.Windows.Forms.Panel
    Friend WithEvents pnlDepositorInformation As System.Windows.Forms.Panel
    Friend WithEvents pnlDefendantInformation As System.Windows.Forms.Panel
    Friend WithEvents pnlBondInformation As System.Windows.Forms.Panel

    Friend WithEvents chkNonCase As System.Windows.Forms.CheckBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ugbDisbursementInformation As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgTransactions As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ugbAssignedTo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlAssignedToInformation As System.Windows.Forms.Panel
    Friend WithEvents btnSetAssignedTo As System.Windows.Forms.Button
    Friend WithEvents lblAssignedTo As System.Windows.Forms.Label
    Friend WithEvents txtAssignedToName As System.Windows.Forms.TextBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents txtDefCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtDefCity As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDepCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblReceiptNumberText As System.Windows.Forms.Label
    Friend WithEvents cboReceiptNumber As System.Windows.Forms.ComboBox
    Friend WithEvents lblReceiptNumber As System.Windows.Forms.Label
    Friend WithEvents lblReceiptAvailable As System.Windows.Forms.Label
    Friend WithEvents lblPendingPayEstreatureTrans As System.Windows.Forms.Label
    Friend WithEvents lblChecksPending As System.Windows.Forms.Label
    Friend WithEvents lblRevokeDate As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblSurrenderDate As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblJudgmentDate As System.Windows.Forms.Label
    Friend WithEvents OrgCaseChargeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OrgCaseNumTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SearchCaseButton As System.Windows.Forms.Button
    Friend WithEvents BaseFlowLayoutPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents SameAsDefendantCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents txtInsurerAddress As System.Windows.Forms.TextBox
    Friend WithEvents LblInsurerAddress As System.Windows.Forms.Label
    Friend WithEvents pdbDateIssued As GalsaLix.CourtDateBox
    Friend WithEvents ttbPaymentTypeID As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents ttbBondType As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents ptlBondStatus As GalsaLix.CourtTranslatedLabel

    Private _Statute As cStatute
    Private _Defendant As cParty
    Private _DefendantAddress As cPartyAddress
    Private _DepositorAddress As cPartyAddress
    Private _Transaction As cTransaction
    Private ImageStream As Stream
    Private _tsiItem As ToolStripButton
    Public Event PartyChosen As PartyChosenEventHandler
    Public Event ChooseStatute As ChooseStatuteEventHandler
    Public Event DeleteMe As DeleteMeEventHandler
    Public Event RemoveMe As RemoveMeEventHandler
    Public Event BeforeBondNumberChanged As BeforeBondNumberChangedEventHandler
    Public Event BeforeBookingNumberChanged As BeforeBookingNumberChangedEventHandler
End Class
