' Declares a court form's disposal logic, its child controls, and the private state and column
' positions that the rest of the class works with. Dispose releases the component container before
' handing control to the base form's own disposal. Controls are held in WithEvents fields so
' handlers can bind to their events with Handles clauses. The underscore-prefixed fields keep the
' current charge, the allowed court and case types, a citation and an open date as state shared
' across the class's methods. The constants fix column indexes so that lookups by position stay
' consistent.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewCaseSimple
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so the check guards the call; managed members are only
        ' released when disposing is True.
        If disposing AndAlso components IsNot Nothing Then
            ' The container in turn disposes the components registered with it, so those
            ' components need no separate call here.
            components.Dispose()
        End If
        ' Runs on both paths so the base form always gets to release its own resources, including
        ' when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' assigning a new instance to a field moves those handlers onto it automatically. Friend scope
    ''' makes each control reachable from any code in the same assembly, not only from this class.
    ''' </summary>
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblCourtType As System.Windows.Forms.Label
    Friend WithEvents fgParties As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ugbStep1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ugbPlaintiffs As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ugbCaseCharges As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgCaseCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pitlCourtTypeDescription As FENRIZA.Court.CourtControls.PTGINDTranslatedLabel
    Friend WithEvents pittCourtType As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents pdbCaseOpenDate As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents lblClerkFileDate As System.Windows.Forms.Label
    Friend WithEvents btnFinishAdd As System.Windows.Forms.Button
    Friend WithEvents ugbCitation As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ttpToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblCaseType As System.Windows.Forms.Label
    Friend WithEvents cboCaseType As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddCodefendant As System.Windows.Forms.Button
    Friend WithEvents chkOpenInTabs As System.Windows.Forms.CheckBox
    Friend WithEvents picDuplicate As System.Windows.Forms.PictureBox
    Friend WithEvents picDeleteCharge As System.Windows.Forms.PictureBox
    Friend WithEvents ugbCaseDockets As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlCaseDockets As System.Windows.Forms.Panel
    Friend WithEvents pnlCourtType As System.Windows.Forms.Panel
    Friend WithEvents pitlCaseTypeDescription As FENRIZA.Court.CourtControls.PTGINDTranslatedLabel
    Friend WithEvents ptlCountyBranch As FENRIZA.Court.CourtControls.PTGINDTranslatedLabel
    Friend WithEvents cboCountyBranch As System.Windows.Forms.ComboBox
    Friend WithEvents lblCountyBranch As System.Windows.Forms.Label
    Friend WithEvents ugbCaseFees As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblAddPreviousDEF As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents chkSeparateCasePerCharge As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenInList As System.Windows.Forms.CheckBox
    Friend WithEvents pnlQACase As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlWarrants As System.Windows.Forms.Panel
    Friend WithEvents pnlEvents As System.Windows.Forms.Panel
    Friend WithEvents pnlCharges As System.Windows.Forms.Panel
    Friend WithEvents pnlParties As System.Windows.Forms.Panel
    Friend WithEvents chkAutoClose As System.Windows.Forms.CheckBox
    Friend WithEvents picDef As System.Windows.Forms.PictureBox
    Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController2 As FENRIZA.Shared.WinForms.MdiClientController

    ''' <summary>
    ''' Holds the charge currently being worked on and is Nothing until assigned, so any reader must
    ''' allow for that empty case.
    ''' </summary>
    Private _CurrentCharge As cCaseCharge
    ''' <summary>
    ''' Like the case type collection below, this stays Nothing until assigned, so code that filters
    ''' choices with it needs a value set first.
    ''' </summary>
    Private _AllowedCourtTypes As cCourtTypes
    Private _AllowedCaseTypes As cCaseTypes
    Private _Citation As cCitation

    ''' <summary>
    ''' A Date field defaults to Date.MinValue rather than Nothing, so an open date that was never
    ''' set still looks like a real date and cannot be told apart by a null check.
    ''' </summary>
    Private _CaseOpenDate As Date

#Region "Constants"

    ''' <summary>
    ''' Fixed zero-based column positions, 0 through 9 in this order. Each value must stay distinct,
    ''' and changing one moves every lookup that uses it.
    ''' </summary>
    Private Const miChargeIndicator As Integer = 0
    Private Const miChargeUserDefinedCode As Integer = 1
    Private Const miChargeDescription As Integer = 2
    Private Const miChargeStatus As Integer = 3
    Private Const miChargeOBTSNumber As Integer = 4
    Private Const miChargeOffenseDate As Integer = 5
    Private Const miChargeArrestDate As Integer = 6
    Private Const miChargeArrestingAgency As Integer = 7
    Private Const miChargeArrestingCaseNumber As Integer = 8
    ''' <summary>
    ''' Because 9 is the highest index, any grid addressed with these constants needs at least ten
    ''' columns, counting column 0.
    ''' </summary>
    Private Const miChargeBondNumber As Integer = 9

#End Region

End Class
