Imports FENRIZA.GalsaLix
Imports FENRIZA.DradaNo
Imports Infragistics.Win.Misc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCloseout
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmCloseout_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCloseout_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCloseout_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCloseout_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlCloseouts As System.Windows.Forms.Panel
    Friend WithEvents pnlCloseoutDetailHeader As System.Windows.Forms.Panel
    Friend WithEvents fgTransactionPayments As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents splSupervisorCloseoutHeader As System.Windows.Forms.Splitter
    Friend WithEvents pnlSupervisorCloseoutHeader As System.Windows.Forms.Panel
    Friend WithEvents fgCloseouts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents _ucCloseouts_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCloseouts_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCloseouts_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCloseouts_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents chkReconciled As System.Windows.Forms.CheckBox
    Friend WithEvents lblTotalCash As System.Windows.Forms.Label
    Friend WithEvents lblTotalCashLabel As System.Windows.Forms.Label
    Friend WithEvents lblStartingCashAmount As System.Windows.Forms.Label
    Friend WithEvents lblCheckAmount As System.Windows.Forms.Label
    Friend WithEvents lblCheckCount As System.Windows.Forms.Label
    Friend WithEvents lblEndingCashAmount As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents txtCheckAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtCheckCount As System.Windows.Forms.TextBox
    Friend WithEvents txtEndingCashAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtStartingCashAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCashOverShort As System.Windows.Forms.Label
    Friend WithEvents lblCheckOverShortLabel As System.Windows.Forms.Label
    Friend WithEvents lblCheckOverShort As System.Windows.Forms.Label
    Friend WithEvents lblCashOverShortLabel As System.Windows.Forms.Label
    Friend WithEvents pnlCloseoutDetail As System.Windows.Forms.Panel
    Friend WithEvents splReceiptPayments As System.Windows.Forms.Splitter
    Friend WithEvents lblLineCloseoutDetail As System.Windows.Forms.Label
    Friend WithEvents lblLineCloseouts As System.Windows.Forms.Label
    Friend WithEvents lblLineReceiptPayments As System.Windows.Forms.Label
    Friend WithEvents lblCloseBy As System.Windows.Forms.Label
    Friend WithEvents lblAccountingDateStatus As System.Windows.Forms.Label
    Friend WithEvents lblAccountingDate As System.Windows.Forms.Label
    Friend WithEvents btnOpenCloseDay As System.Windows.Forms.Button
    Friend WithEvents ugbCloseoutInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ugbOtherPayments As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblTotalOtherPayments As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalOther As System.Windows.Forms.Label
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents lblTotalBond As System.Windows.Forms.Label
    Friend WithEvents lblBond As System.Windows.Forms.Label
    Friend WithEvents lblTotalCredit As System.Windows.Forms.Label
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents btnCredit As System.Windows.Forms.PictureBox
    Friend WithEvents btnOther As System.Windows.Forms.PictureBox
    Friend WithEvents btnBond As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ugbTransactionPayments As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ugbAccountingDate As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCheck As System.Windows.Forms.PictureBox
    Friend WithEvents btnCash As System.Windows.Forms.PictureBox
    Friend WithEvents ccCashierBy As System.Windows.Forms.ComboBox
    Friend WithEvents CashOrCheckOverOrShorTimer As System.Windows.Forms.Timer
    Friend WithEvents OverShortErrorLabel As System.Windows.Forms.Label
    Friend WithEvents ccDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents UltraToolbarsDockArea3 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea4 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea2 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pdbCloseoutDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents PayLocLabel As System.Windows.Forms.Label
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents CloseoutContainerControl As FENRIZA.DradaNo.FENRIZAContainerControl
    Friend WithEvents PayLocCourtTranslatedTextBox As FENRIZA.GalsaLix.CourtTranslatedTextBox

    Private _Closeout As FENRIZA.Court.Business.cCloseout

End Class
