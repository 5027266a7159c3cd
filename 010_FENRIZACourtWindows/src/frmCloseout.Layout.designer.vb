Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Partial Public Class frmCloseout
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbMain")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblCloseoutDate")
        Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccCloseoutDate")
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblDepartment")
        Dim ControlContainerTool2 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccDepartment")
        Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Cashier By")
        Dim ControlContainerTool3 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccCashierBy")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRefresh")
        Dim LabelTool4 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblCloseoutStatus")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReconcileAllCloseouts")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUnreconcileAllCloseouts")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPrevious")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnNext")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IFAS Export")
        Dim LabelTool5 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblCloseoutDate")
        Dim ControlContainerTool4 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccCloseoutDate")
        Dim LabelTool6 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblCloseoutStatus")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReconcileAllCloseouts")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUnreconcileAllCloseouts")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPrintReports")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPrevious")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnNext")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnRefresh")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("cbxCashierBy")
        Dim ValueList8 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim LabelTool7 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Cashier By")
        Dim ControlContainerTool7 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccCashierBy")
        Dim ComboBoxTool2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("cbxDepartment")
        Dim ValueList9 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim LabelTool8 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblDepartment")
        Dim ControlContainerTool8 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccDepartment")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IFAS Export")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCloseout))
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pdbCloseoutDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmCloseout_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmCloseout_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmCloseout_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmCloseout_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlCloseouts = New System.Windows.Forms.Panel
        Me.pnlCloseoutDetail = New System.Windows.Forms.Panel
        Me.ugbTransactionPayments = New Infragistics.Win.Misc.UltraGroupBox
        Me.fgTransactionPayments = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblLineReceiptPayments = New System.Windows.Forms.Label
        Me.splReceiptPayments = New System.Windows.Forms.Splitter
        Me.pnlCloseoutDetailHeader = New System.Windows.Forms.Panel
        Me.ugbOtherPayments = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOther = New System.Windows.Forms.PictureBox
        Me.btnBond = New System.Windows.Forms.PictureBox
        Me.btnCredit = New System.Windows.Forms.PictureBox
        Me.lblTotalOtherPayments = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblTotalOther = New System.Windows.Forms.Label
        Me.lblOther = New System.Windows.Forms.Label
        Me.lblTotalBond = New System.Windows.Forms.Label
        Me.lblBond = New System.Windows.Forms.Label
        Me.lblTotalCredit = New System.Windows.Forms.Label
        Me.lblCredit = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ugbCloseoutInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CloseoutContainerControl = New FENRIZA.DradaNo.FENRIZAContainerControl
        Me.PayLocCourtTranslatedTextBox = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.PayLocLabel = New System.Windows.Forms.Label
        Me.OverShortErrorLabel = New System.Windows.Forms.Label
        Me.btnCheck = New System.Windows.Forms.PictureBox
        Me.btnCash = New System.Windows.Forms.PictureBox
        Me.lblStartingCashAmount = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.lblEndingCashAmount = New System.Windows.Forms.Label
        Me.lblCheckCount = New System.Windows.Forms.Label
        Me.txtCheckAmount = New System.Windows.Forms.TextBox
        Me.lblCheckAmount = New System.Windows.Forms.Label
        Me.txtCheckCount = New System.Windows.Forms.TextBox
        Me.lblTotalCashLabel = New System.Windows.Forms.Label
        Me.txtEndingCashAmount = New System.Windows.Forms.TextBox
        Me.lblTotalCash = New System.Windows.Forms.Label
        Me.txtStartingCashAmount = New System.Windows.Forms.TextBox
        Me.chkReconciled = New System.Windows.Forms.CheckBox
        Me.lblCashOverShort = New System.Windows.Forms.Label
        Me.lblCashOverShortLabel = New System.Windows.Forms.Label
        Me.lblCheckOverShortLabel = New System.Windows.Forms.Label
        Me.lblCheckOverShort = New System.Windows.Forms.Label
        Me.ugbAccountingDate = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblAccountingDate = New System.Windows.Forms.Label
        Me.btnOpenCloseDay = New System.Windows.Forms.Button
        Me.lblAccountingDateStatus = New System.Windows.Forms.Label
        Me.lblCloseBy = New System.Windows.Forms.Label
        Me.lblLineCloseoutDetail = New System.Windows.Forms.Label
        Me.splSupervisorCloseoutHeader = New System.Windows.Forms.Splitter
        Me.pnlSupervisorCloseoutHeader = New System.Windows.Forms.Panel
        Me.ccDepartment = New System.Windows.Forms.ComboBox
        Me.ccCashierBy = New System.Windows.Forms.ComboBox
        Me.lblLineCloseouts = New System.Windows.Forms.Label
        Me.fgCloseouts = New C1.Win.C1FlexGrid.C1FlexGrid
        Me._ucCloseouts_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucCloseouts_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucCloseouts_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea2 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea3 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea4 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CashOrCheckOverOrShorTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCloseouts.SuspendLayout()
        Me.pnlCloseoutDetail.SuspendLayout()
        CType(Me.ugbTransactionPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbTransactionPayments.SuspendLayout()
        CType(Me.fgTransactionPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCloseoutDetailHeader.SuspendLayout()
        CType(Me.ugbOtherPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbOtherPayments.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.btnOther, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnBond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCredit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.ugbCloseoutInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCloseoutInfo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.CloseoutContainerControl.SuspendLayout()
        CType(Me.btnCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbAccountingDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAccountingDate.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlSupervisorCloseoutHeader.SuspendLayout()
        CType(Me.fgCloseouts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pdbCloseoutDate
        '
        Me.pdbCloseoutDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbCloseoutDate.IsInFrmScanBatch = False
        Me.pdbCloseoutDate.Location = New System.Drawing.Point(-10000, -10000)
        Me.pdbCloseoutDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbCloseoutDate.MinDate = New Date(CType(0, Long))
        Me.pdbCloseoutDate.Name = "pdbCloseoutDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbCloseoutDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbCloseoutDate, Nothing)
        Me.pdbCloseoutDate.Size = New System.Drawing.Size(94, 21)
        Me.pdbCloseoutDate.TabIndex = 4
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(FENRIZA.DradaNo.FENRIZAForm)
        Me.utmMain.MdiMergeable = False
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ControlContainerTool1.ControlName = "pdbCloseoutDate"
        ControlContainerTool2.ControlName = "ccDepartment"
        ControlContainerTool2.InstanceProps.Width = 104
        LabelTool3.InstanceProps.Width = 87
        ControlContainerTool3.ControlName = "ccCashierBy"
        ControlContainerTool3.InstanceProps.Width = 99
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        ButtonTool3.InstanceProps.IsFirstInGroup = True
        ButtonTool4.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool1, ControlContainerTool1, LabelTool2, ControlContainerTool2, LabelTool3, ControlContainerTool3, ButtonTool1, LabelTool4, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, PopupMenuTool1, ButtonTool6})
        UltraToolbar1.Text = "tbMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hidden
        LabelTool5.SharedPropsInternal.Caption = "Closeout Date"
        LabelTool5.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ControlContainerTool4.ControlName = "pdbCloseoutDate"
        ControlContainerTool4.SharedPropsInternal.Caption = "Closeout Date"
        LabelTool6.SharedPropsInternal.Caption = "Closeout Status"
        LabelTool6.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance1.Image = My.Resources.Resources.CloseoutReconcile_32
        ButtonTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance1
        Appearance2.Image = My.Resources.Resources.CloseoutReconcile_16
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool7.SharedPropsInternal.Caption = "Reconcile All Closeouts"
        ButtonTool7.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance3.Image = My.Resources.Resources.CloseoutUnreconcile_32
        ButtonTool8.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3
        Appearance4.Image = My.Resources.Resources.CloseoutUnreconcile_16
        ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool8.SharedPropsInternal.Caption = "Unreconcile All Closeouts"
        ButtonTool8.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance5.Image = My.Resources.Resources.Printer_32
        ButtonTool9.SharedPropsInternal.AppearancesLarge.Appearance = Appearance5
        Appearance6.Image = My.Resources.Resources.Printer_16
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool9.SharedPropsInternal.Caption = "Print Reports"
        Appearance7.Image = My.Resources.Resources.ArrowLeft_32
        ButtonTool10.SharedPropsInternal.AppearancesLarge.Appearance = Appearance7
        Appearance8.Image = My.Resources.Resources.ArrowLeft_16
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        ButtonTool10.SharedPropsInternal.Caption = "Previous"
        ButtonTool10.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.F7
        Appearance9.Image = My.Resources.Resources.ArrowRight_32
        ButtonTool11.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9
        Appearance10.Image = My.Resources.Resources.ArrowRight_16
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10
        ButtonTool11.SharedPropsInternal.Caption = "Next"
        ButtonTool11.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.F8
        Appearance11.Image = My.Resources.Resources.Symbol_Refresh_32
        ButtonTool12.SharedPropsInternal.AppearancesLarge.Appearance = Appearance11
        Appearance12.Image = My.Resources.Resources.Symbol_Refresh_16
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        ButtonTool12.SharedPropsInternal.Caption = "Refresh"
        Appearance13.Image = My.Resources.Resources.Printer_32
        PopupMenuTool2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = My.Resources.Resources.Printer_16
        PopupMenuTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        PopupMenuTool2.SharedPropsInternal.Caption = "Print"
        PopupMenuTool2.SharedPropsInternal.DisplayStyle = CType(5, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle)
        ComboBoxTool1.SharedPropsInternal.Caption = "Cashier By"
        ValueList8.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        ComboBoxTool1.ValueList = ValueList8
        LabelTool7.SharedPropsInternal.Caption = "Cashier By"
        ControlContainerTool7.ControlName = "ccCashierBy"
        ControlContainerTool7.SharedPropsInternal.Caption = "Cashier By"
        ControlContainerTool7.SharedPropsInternal.Width = 99
        ComboBoxTool2.SharedPropsInternal.Caption = "Department"
        ValueList9.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        ComboBoxTool2.ValueList = ValueList9
        LabelTool8.SharedPropsInternal.Caption = "Department"
        ControlContainerTool8.ControlName = "ccDepartment"
        ControlContainerTool8.SharedPropsInternal.Caption = "Department"
        ControlContainerTool8.SharedPropsInternal.Width = 104
        ButtonTool13.SharedPropsInternal.Caption = "IFAS Export"
        ButtonTool13.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool5, ControlContainerTool4, LabelTool6, ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10, ButtonTool11, ButtonTool12, PopupMenuTool2, ComboBoxTool1, LabelTool7, ControlContainerTool7, ComboBoxTool2, LabelTool8, ControlContainerTool8, ButtonTool13})
        '
        '_frmCloseout_Toolbars_Dock_Area_Left
        '
        Me._frmCloseout_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCloseout_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCloseout_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmCloseout_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCloseout_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 154)
        Me._frmCloseout_Toolbars_Dock_Area_Left.Name = "_frmCloseout_Toolbars_Dock_Area_Left"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._frmCloseout_Toolbars_Dock_Area_Left, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._frmCloseout_Toolbars_Dock_Area_Left, Nothing)
        Me._frmCloseout_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 444)
        Me._frmCloseout_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmCloseout_Toolbars_Dock_Area_Right
        '
        Me._frmCloseout_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCloseout_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCloseout_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmCloseout_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCloseout_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1058, 154)
        Me._frmCloseout_Toolbars_Dock_Area_Right.Name = "_frmCloseout_Toolbars_Dock_Area_Right"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._frmCloseout_Toolbars_Dock_Area_Right, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._frmCloseout_Toolbars_Dock_Area_Right, Nothing)
        Me._frmCloseout_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 444)
        Me._frmCloseout_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmCloseout_Toolbars_Dock_Area_Top
        '
        Me._frmCloseout_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCloseout_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCloseout_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmCloseout_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCloseout_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmCloseout_Toolbars_Dock_Area_Top.Name = "_frmCloseout_Toolbars_Dock_Area_Top"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._frmCloseout_Toolbars_Dock_Area_Top, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._frmCloseout_Toolbars_Dock_Area_Top, Nothing)
        Me._frmCloseout_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1058, 77)
        Me._frmCloseout_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmCloseout_Toolbars_Dock_Area_Bottom
        '
        Me._frmCloseout_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCloseout_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCloseout_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmCloseout_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCloseout_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 598)
        Me._frmCloseout_Toolbars_Dock_Area_Bottom.Name = "_frmCloseout_Toolbars_Dock_Area_Bottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._frmCloseout_Toolbars_Dock_Area_Bottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._frmCloseout_Toolbars_Dock_Area_Bottom, Nothing)
        Me._frmCloseout_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1058, 0)
        Me._frmCloseout_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'pnlCloseouts
        '
        Me.pnlCloseouts.Controls.Add(Me.pnlCloseoutDetail)
        Me.pnlCloseouts.Controls.Add(Me.splSupervisorCloseoutHeader)
        Me.pnlCloseouts.Controls.Add(Me.pnlSupervisorCloseoutHeader)
        Me.pnlCloseouts.Controls.Add(Me._ucCloseouts_Toolbars_Dock_Area_Top)
        Me.pnlCloseouts.Controls.Add(Me._ucCloseouts_Toolbars_Dock_Area_Bottom)
        Me.pnlCloseouts.Controls.Add(Me._ucCloseouts_Toolbars_Dock_Area_Left)
        Me.pnlCloseouts.Controls.Add(Me._ucCloseouts_Toolbars_Dock_Area_Right)
        Me.pnlCloseouts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCloseouts.Location = New System.Drawing.Point(0, 154)
        Me.pnlCloseouts.Name = "pnlCloseouts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCloseouts, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCloseouts, Nothing)
        Me.pnlCloseouts.Size = New System.Drawing.Size(1058, 444)
        Me.pnlCloseouts.TabIndex = 9
        '
        'pnlCloseoutDetail
        '
        Me.pnlCloseoutDetail.Controls.Add(Me.ugbTransactionPayments)
        Me.pnlCloseoutDetail.Controls.Add(Me.lblLineReceiptPayments)
        Me.pnlCloseoutDetail.Controls.Add(Me.splReceiptPayments)
        Me.pnlCloseoutDetail.Controls.Add(Me.pnlCloseoutDetailHeader)
        Me.pnlCloseoutDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCloseoutDetail.Location = New System.Drawing.Point(0, 155)
        Me.pnlCloseoutDetail.Name = "pnlCloseoutDetail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCloseoutDetail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCloseoutDetail, Nothing)
        Me.pnlCloseoutDetail.Size = New System.Drawing.Size(1058, 289)
        Me.pnlCloseoutDetail.TabIndex = 24
        '
        'ugbTransactionPayments
        '
        Me.ugbTransactionPayments.Controls.Add(Me.fgTransactionPayments)
        Me.ugbTransactionPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance15.FontData.BoldAsString = "True"
        Appearance15.FontData.Name = "Tahoma"
        Me.ugbTransactionPayments.HeaderAppearance = Appearance15
        Me.ugbTransactionPayments.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbTransactionPayments.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbTransactionPayments.Location = New System.Drawing.Point(0, 254)
        Me.ugbTransactionPayments.Name = "ugbTransactionPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbTransactionPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbTransactionPayments, Nothing)
        Me.ugbTransactionPayments.Size = New System.Drawing.Size(1058, 35)
        Me.ugbTransactionPayments.TabIndex = 42
        Me.ugbTransactionPayments.Text = "Payments Received"
        Me.ugbTransactionPayments.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'fgTransactionPayments
        '
        Me.fgTransactionPayments.AllowEditing = False
        Me.fgTransactionPayments.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgTransactionPayments.ColumnInfo = resources.GetString("fgTransactionPayments.ColumnInfo")
        Me.fgTransactionPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgTransactionPayments.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgTransactionPayments.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgTransactionPayments.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgTransactionPayments.Location = New System.Drawing.Point(3, 21)
        Me.fgTransactionPayments.Name = "fgTransactionPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgTransactionPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgTransactionPayments, Nothing)
        Me.fgTransactionPayments.Rows.Count = 1
        Me.fgTransactionPayments.Rows.DefaultSize = 17
        Me.fgTransactionPayments.Rows.MinSize = 20
        Me.fgTransactionPayments.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgTransactionPayments.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Never
        Me.fgTransactionPayments.Size = New System.Drawing.Size(1052, 11)
        Me.fgTransactionPayments.StyleInfo = resources.GetString("fgTransactionPayments.StyleInfo")
        Me.fgTransactionPayments.TabIndex = 3
        Me.fgTransactionPayments.TabStop = False
        '
        'lblLineReceiptPayments
        '
        Me.lblLineReceiptPayments.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLineReceiptPayments.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLineReceiptPayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineReceiptPayments.Location = New System.Drawing.Point(0, 253)
        Me.lblLineReceiptPayments.Name = "lblLineReceiptPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLineReceiptPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLineReceiptPayments, Nothing)
        Me.lblLineReceiptPayments.Size = New System.Drawing.Size(1058, 1)
        Me.lblLineReceiptPayments.TabIndex = 39
        Me.lblLineReceiptPayments.Text = "                                 "
        '
        'splReceiptPayments
        '
        Me.splReceiptPayments.Dock = System.Windows.Forms.DockStyle.Top
        Me.splReceiptPayments.Location = New System.Drawing.Point(0, 250)
        Me.splReceiptPayments.Name = "splReceiptPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splReceiptPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splReceiptPayments, Nothing)
        Me.splReceiptPayments.Size = New System.Drawing.Size(1058, 3)
        Me.splReceiptPayments.TabIndex = 3
        Me.splReceiptPayments.TabStop = False
        Me.splReceiptPayments.Visible = False
        '
        'pnlCloseoutDetailHeader
        '
        Me.pnlCloseoutDetailHeader.Controls.Add(Me.ugbOtherPayments)
        Me.pnlCloseoutDetailHeader.Controls.Add(Me.Panel3)
        Me.pnlCloseoutDetailHeader.Controls.Add(Me.lblLineCloseoutDetail)
        Me.pnlCloseoutDetailHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCloseoutDetailHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlCloseoutDetailHeader.Name = "pnlCloseoutDetailHeader"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCloseoutDetailHeader, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCloseoutDetailHeader, Nothing)
        Me.pnlCloseoutDetailHeader.Size = New System.Drawing.Size(1058, 250)
        Me.pnlCloseoutDetailHeader.TabIndex = 2
        '
        'ugbOtherPayments
        '
        Me.ugbOtherPayments.Controls.Add(Me.Panel4)
        Me.ugbOtherPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance16.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance16.FontData.BoldAsString = "True"
        Appearance16.FontData.Name = "Tahoma"
        Me.ugbOtherPayments.HeaderAppearance = Appearance16
        Me.ugbOtherPayments.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbOtherPayments.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbOtherPayments.Location = New System.Drawing.Point(0, 125)
        Me.ugbOtherPayments.Name = "ugbOtherPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbOtherPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbOtherPayments, Nothing)
        Me.ugbOtherPayments.Size = New System.Drawing.Size(1058, 124)
        Me.ugbOtherPayments.TabIndex = 41
        Me.ugbOtherPayments.Text = "Other Payments"
        Me.ugbOtherPayments.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.btnOther)
        Me.Panel4.Controls.Add(Me.btnBond)
        Me.Panel4.Controls.Add(Me.btnCredit)
        Me.Panel4.Controls.Add(Me.lblTotalOtherPayments)
        Me.Panel4.Controls.Add(Me.lblTotal)
        Me.Panel4.Controls.Add(Me.lblTotalOther)
        Me.Panel4.Controls.Add(Me.lblOther)
        Me.Panel4.Controls.Add(Me.lblTotalBond)
        Me.Panel4.Controls.Add(Me.lblBond)
        Me.Panel4.Controls.Add(Me.lblTotalCredit)
        Me.Panel4.Controls.Add(Me.lblCredit)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 21)
        Me.Panel4.Name = "Panel4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel4, Nothing)
        Me.Panel4.Size = New System.Drawing.Size(1052, 100)
        Me.Panel4.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(119, 68)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(100, 1)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "                                 "
        '
        'btnOther
        '
        Me.btnOther.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOther.Image = CType(resources.GetObject("btnOther.Image"), System.Drawing.Image)
        Me.btnOther.Location = New System.Drawing.Point(225, 52)
        Me.btnOther.Name = "btnOther"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnOther, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnOther, Nothing)
        Me.btnOther.Size = New System.Drawing.Size(14, 14)
        Me.btnOther.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnOther.TabIndex = 41
        Me.btnOther.TabStop = False
        Me.btnOther.Tag = "OTHER"
        Me.ToolTip1.SetToolTip(Me.btnOther, "Show Other Payments Only")
        '
        'btnBond
        '
        Me.btnBond.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBond.Image = CType(resources.GetObject("btnBond.Image"), System.Drawing.Image)
        Me.btnBond.Location = New System.Drawing.Point(225, 31)
        Me.btnBond.Name = "btnBond"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnBond, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnBond, Nothing)
        Me.btnBond.Size = New System.Drawing.Size(14, 14)
        Me.btnBond.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnBond.TabIndex = 40
        Me.btnBond.TabStop = False
        Me.btnBond.Tag = "BOND"
        Me.ToolTip1.SetToolTip(Me.btnBond, "Show Bond Payments Only")
        '
        'btnCredit
        '
        Me.btnCredit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCredit.Image = CType(resources.GetObject("btnCredit.Image"), System.Drawing.Image)
        Me.btnCredit.Location = New System.Drawing.Point(225, 10)
        Me.btnCredit.Name = "btnCredit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnCredit, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnCredit, Nothing)
        Me.btnCredit.Size = New System.Drawing.Size(14, 14)
        Me.btnCredit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCredit.TabIndex = 36
        Me.btnCredit.TabStop = False
        Me.btnCredit.Tag = "CREDIT"
        Me.ToolTip1.SetToolTip(Me.btnCredit, "Show Credit Payments Only")
        '
        'lblTotalOtherPayments
        '
        Me.lblTotalOtherPayments.Location = New System.Drawing.Point(133, 73)
        Me.lblTotalOtherPayments.Name = "lblTotalOtherPayments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalOtherPayments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalOtherPayments, Nothing)
        Me.lblTotalOtherPayments.Size = New System.Drawing.Size(86, 13)
        Me.lblTotalOtherPayments.TabIndex = 30
        Me.lblTotalOtherPayments.Text = "$0.00"
        Me.lblTotalOtherPayments.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(7, 73)
        Me.lblTotal.Name = "lblTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotal, Nothing)
        Me.lblTotal.Size = New System.Drawing.Size(109, 13)
        Me.lblTotal.TabIndex = 29
        Me.lblTotal.Text = "Total Other Payments"
        '
        'lblTotalOther
        '
        Me.lblTotalOther.Location = New System.Drawing.Point(133, 52)
        Me.lblTotalOther.Name = "lblTotalOther"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalOther, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalOther, Nothing)
        Me.lblTotalOther.Size = New System.Drawing.Size(86, 13)
        Me.lblTotalOther.TabIndex = 28
        Me.lblTotalOther.Text = "$0.00"
        Me.lblTotalOther.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblOther
        '
        Me.lblOther.AutoSize = True
        Me.lblOther.Location = New System.Drawing.Point(7, 52)
        Me.lblOther.Name = "lblOther"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblOther, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblOther, Nothing)
        Me.lblOther.Size = New System.Drawing.Size(33, 13)
        Me.lblOther.TabIndex = 27
        Me.lblOther.Text = "Other"
        '
        'lblTotalBond
        '
        Me.lblTotalBond.Location = New System.Drawing.Point(133, 31)
        Me.lblTotalBond.Name = "lblTotalBond"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalBond, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalBond, Nothing)
        Me.lblTotalBond.Size = New System.Drawing.Size(86, 13)
        Me.lblTotalBond.TabIndex = 26
        Me.lblTotalBond.Text = "$0.00"
        Me.lblTotalBond.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBond
        '
        Me.lblBond.AutoSize = True
        Me.lblBond.Location = New System.Drawing.Point(7, 31)
        Me.lblBond.Name = "lblBond"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBond, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBond, Nothing)
        Me.lblBond.Size = New System.Drawing.Size(123, 13)
        Me.lblBond.TabIndex = 25
        Me.lblBond.Text = "Fees Paid by Cash Bond"
        '
        'lblTotalCredit
        '
        Me.lblTotalCredit.Location = New System.Drawing.Point(133, 10)
        Me.lblTotalCredit.Name = "lblTotalCredit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalCredit, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalCredit, Nothing)
        Me.lblTotalCredit.Size = New System.Drawing.Size(86, 13)
        Me.lblTotalCredit.TabIndex = 24
        Me.lblTotalCredit.Text = "$0.00"
        Me.lblTotalCredit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCredit
        '
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Location = New System.Drawing.Point(7, 10)
        Me.lblCredit.Name = "lblCredit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCredit, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCredit, Nothing)
        Me.lblCredit.Size = New System.Drawing.Size(34, 13)
        Me.lblCredit.TabIndex = 22
        Me.lblCredit.Text = "Credit"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ugbCloseoutInfo)
        Me.Panel3.Controls.Add(Me.ugbAccountingDate)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel3, Nothing)
        Me.Panel3.Size = New System.Drawing.Size(1058, 125)
        Me.Panel3.TabIndex = 44
        '
        'ugbCloseoutInfo
        '
        Me.ugbCloseoutInfo.Controls.Add(Me.Panel1)
        Me.ugbCloseoutInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance17.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance17.FontData.BoldAsString = "True"
        Appearance17.FontData.Name = "Tahoma"
        Me.ugbCloseoutInfo.HeaderAppearance = Appearance17
        Me.ugbCloseoutInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbCloseoutInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCloseoutInfo.Location = New System.Drawing.Point(0, 0)
        Me.ugbCloseoutInfo.Name = "ugbCloseoutInfo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCloseoutInfo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCloseoutInfo, Nothing)
        Me.ugbCloseoutInfo.Size = New System.Drawing.Size(670, 125)
        Me.ugbCloseoutInfo.TabIndex = 42
        Me.ugbCloseoutInfo.Text = "Closeout Information"
        Me.ugbCloseoutInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CloseoutContainerControl)
        Me.Panel1.Controls.Add(Me.PayLocLabel)
        Me.Panel1.Controls.Add(Me.OverShortErrorLabel)
        Me.Panel1.Controls.Add(Me.btnCheck)
        Me.Panel1.Controls.Add(Me.btnCash)
        Me.Panel1.Controls.Add(Me.lblStartingCashAmount)
        Me.Panel1.Controls.Add(Me.lblLine)
        Me.Panel1.Controls.Add(Me.lblEndingCashAmount)
        Me.Panel1.Controls.Add(Me.lblCheckCount)
        Me.Panel1.Controls.Add(Me.txtCheckAmount)
        Me.Panel1.Controls.Add(Me.lblCheckAmount)
        Me.Panel1.Controls.Add(Me.txtCheckCount)
        Me.Panel1.Controls.Add(Me.lblTotalCashLabel)
        Me.Panel1.Controls.Add(Me.txtEndingCashAmount)
        Me.Panel1.Controls.Add(Me.lblTotalCash)
        Me.Panel1.Controls.Add(Me.txtStartingCashAmount)
        Me.Panel1.Controls.Add(Me.chkReconciled)
        Me.Panel1.Controls.Add(Me.lblCashOverShort)
        Me.Panel1.Controls.Add(Me.lblCashOverShortLabel)
        Me.Panel1.Controls.Add(Me.lblCheckOverShortLabel)
        Me.Panel1.Controls.Add(Me.lblCheckOverShort)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel1, Nothing)
        Me.Panel1.Size = New System.Drawing.Size(664, 101)
        Me.Panel1.TabIndex = 1
        '
        'CloseoutContainerControl
        '
        Me.CloseoutContainerControl.ClassObject = Nothing
        Me.CloseoutContainerControl.Controls.Add(Me.PayLocCourtTranslatedTextBox)
        Me.CloseoutContainerControl.Location = New System.Drawing.Point(541, 0)
        Me.CloseoutContainerControl.Name = "CloseoutContainerControl"
        Me.CloseoutContainerControl.ParentCollectionControl = Nothing
        Me.CloseoutContainerControl.FENRIZAClassAssigner = Me.FenrizaClassAssigner1
        Me.CloseoutContainerControl.Size = New System.Drawing.Size(120, 24)
        Me.CloseoutContainerControl.TabIndex = 25
        '
        'PayLocCourtTranslatedTextBox
        '
        Me.FenrizaClassAssigner1.SetAutoSave(Me.PayLocCourtTranslatedTextBox, False)
        Me.PayLocCourtTranslatedTextBox.DisplayClassObject = Nothing
        Me.PayLocCourtTranslatedTextBox.Location = New System.Drawing.Point(0, 4)
        Me.PayLocCourtTranslatedTextBox.Name = "PayLocCourtTranslatedTextBox"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PayLocCourtTranslatedTextBox, "PaymentLocation")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PayLocCourtTranslatedTextBox, "ClassObject")
        Me.PayLocCourtTranslatedTextBox.FENRIZADisplayClass = "G.Lookups"
        Me.PayLocCourtTranslatedTextBox.FENRIZADisplayMember = "Description"
        Me.PayLocCourtTranslatedTextBox.FENRIZAFilter.Field = "LookupGroup"
        Me.PayLocCourtTranslatedTextBox.FENRIZAFilter.Value = "CashierPaymentLocations"
        Me.PayLocCourtTranslatedTextBox.FENRIZAValueMember = "Code"
        Me.PayLocCourtTranslatedTextBox.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.PayLocCourtTranslatedTextBox.Size = New System.Drawing.Size(93, 20)
        Me.PayLocCourtTranslatedTextBox.TabIndex = 0
        Me.PayLocCourtTranslatedTextBox.Value = ""
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = CType(0, System.Windows.Forms.Keys)
        Me.FenrizaClassAssigner1.LookupKeyCode = CType(0, System.Windows.Forms.Keys)
        '
        'PayLocLabel
        '
        Me.PayLocLabel.AutoSize = True
        Me.PayLocLabel.Location = New System.Drawing.Point(443, 7)
        Me.PayLocLabel.Name = "PayLocLabel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PayLocLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PayLocLabel, Nothing)
        Me.PayLocLabel.Size = New System.Drawing.Size(92, 13)
        Me.PayLocLabel.TabIndex = 42
        Me.PayLocLabel.Text = "Payment Location"
        '
        'OverShortErrorLabel
        '
        Me.OverShortErrorLabel.AllowDrop = True
        Me.OverShortErrorLabel.AutoSize = True
        Me.OverShortErrorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OverShortErrorLabel.Location = New System.Drawing.Point(326, 57)
        Me.OverShortErrorLabel.Name = "OverShortErrorLabel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.OverShortErrorLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.OverShortErrorLabel, Nothing)
        Me.OverShortErrorLabel.Size = New System.Drawing.Size(31, 15)
        Me.OverShortErrorLabel.TabIndex = 40
        Me.OverShortErrorLabel.Tag = ""
        Me.OverShortErrorLabel.Text = "Error"
        Me.OverShortErrorLabel.Visible = False
        '
        'btnCheck
        '
        Me.btnCheck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCheck.Image = CType(resources.GetObject("btnCheck.Image"), System.Drawing.Image)
        Me.btnCheck.Location = New System.Drawing.Point(432, 33)
        Me.btnCheck.Name = "btnCheck"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnCheck, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnCheck, Nothing)
        Me.btnCheck.Size = New System.Drawing.Size(14, 14)
        Me.btnCheck.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCheck.TabIndex = 39
        Me.btnCheck.TabStop = False
        Me.btnCheck.Tag = "CHECK"
        Me.ToolTip1.SetToolTip(Me.btnCheck, "Show Check Payments Only")
        '
        'btnCash
        '
        Me.btnCash.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCash.Image = CType(resources.GetObject("btnCash.Image"), System.Drawing.Image)
        Me.btnCash.Location = New System.Drawing.Point(225, 33)
        Me.btnCash.Name = "btnCash"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnCash, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnCash, Nothing)
        Me.btnCash.Size = New System.Drawing.Size(14, 14)
        Me.btnCash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnCash.TabIndex = 38
        Me.btnCash.TabStop = False
        Me.btnCash.Tag = "CASH"
        Me.ToolTip1.SetToolTip(Me.btnCash, "Show Cash Payments Only")
        '
        'lblStartingCashAmount
        '
        Me.lblStartingCashAmount.AutoSize = True
        Me.lblStartingCashAmount.Location = New System.Drawing.Point(7, 7)
        Me.lblStartingCashAmount.Name = "lblStartingCashAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStartingCashAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStartingCashAmount, Nothing)
        Me.lblStartingCashAmount.Size = New System.Drawing.Size(109, 13)
        Me.lblStartingCashAmount.TabIndex = 19
        Me.lblStartingCashAmount.Text = "Starting Cash Amount"
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLine.Location = New System.Drawing.Point(119, 53)
        Me.lblLine.Name = "lblLine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLine, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLine, Nothing)
        Me.lblLine.Size = New System.Drawing.Size(100, 1)
        Me.lblLine.TabIndex = 22
        Me.lblLine.Text = "                                 "
        '
        'lblEndingCashAmount
        '
        Me.lblEndingCashAmount.AutoSize = True
        Me.lblEndingCashAmount.Location = New System.Drawing.Point(7, 33)
        Me.lblEndingCashAmount.Name = "lblEndingCashAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEndingCashAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEndingCashAmount, Nothing)
        Me.lblEndingCashAmount.Size = New System.Drawing.Size(106, 13)
        Me.lblEndingCashAmount.TabIndex = 13
        Me.lblEndingCashAmount.Text = "Ending Cash Amount"
        '
        'lblCheckCount
        '
        Me.lblCheckCount.AutoSize = True
        Me.lblCheckCount.Location = New System.Drawing.Point(243, 7)
        Me.lblCheckCount.Name = "lblCheckCount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCheckCount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCheckCount, Nothing)
        Me.lblCheckCount.Size = New System.Drawing.Size(69, 13)
        Me.lblCheckCount.TabIndex = 15
        Me.lblCheckCount.Text = "Check Count"
        '
        'txtCheckAmount
        '
        Me.txtCheckAmount.Location = New System.Drawing.Point(326, 30)
        Me.txtCheckAmount.Name = "txtCheckAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCheckAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCheckAmount, Nothing)
        Me.txtCheckAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtCheckAmount.TabIndex = 3
        Me.txtCheckAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCheckAmount
        '
        Me.lblCheckAmount.AutoSize = True
        Me.lblCheckAmount.Location = New System.Drawing.Point(243, 33)
        Me.lblCheckAmount.Name = "lblCheckAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCheckAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCheckAmount, Nothing)
        Me.lblCheckAmount.Size = New System.Drawing.Size(77, 13)
        Me.lblCheckAmount.TabIndex = 17
        Me.lblCheckAmount.Text = "Check Amount"
        '
        'txtCheckCount
        '
        Me.txtCheckCount.Location = New System.Drawing.Point(326, 4)
        Me.txtCheckCount.Name = "txtCheckCount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCheckCount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCheckCount, Nothing)
        Me.txtCheckCount.Size = New System.Drawing.Size(100, 20)
        Me.txtCheckCount.TabIndex = 2
        Me.txtCheckCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalCashLabel
        '
        Me.lblTotalCashLabel.AutoSize = True
        Me.lblTotalCashLabel.Location = New System.Drawing.Point(7, 57)
        Me.lblTotalCashLabel.Name = "lblTotalCashLabel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalCashLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalCashLabel, Nothing)
        Me.lblTotalCashLabel.Size = New System.Drawing.Size(58, 13)
        Me.lblTotalCashLabel.TabIndex = 21
        Me.lblTotalCashLabel.Text = "Total Cash"
        '
        'txtEndingCashAmount
        '
        Me.txtEndingCashAmount.Location = New System.Drawing.Point(119, 30)
        Me.txtEndingCashAmount.Name = "txtEndingCashAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtEndingCashAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtEndingCashAmount, Nothing)
        Me.txtEndingCashAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtEndingCashAmount.TabIndex = 1
        Me.txtEndingCashAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalCash
        '
        Me.lblTotalCash.Location = New System.Drawing.Point(116, 57)
        Me.lblTotalCash.Name = "lblTotalCash"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalCash, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalCash, Nothing)
        Me.lblTotalCash.Size = New System.Drawing.Size(103, 13)
        Me.lblTotalCash.TabIndex = 23
        Me.lblTotalCash.Text = "$0.00"
        Me.lblTotalCash.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtStartingCashAmount
        '
        Me.txtStartingCashAmount.Location = New System.Drawing.Point(119, 4)
        Me.txtStartingCashAmount.Name = "txtStartingCashAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtStartingCashAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtStartingCashAmount, Nothing)
        Me.txtStartingCashAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtStartingCashAmount.TabIndex = 0
        Me.txtStartingCashAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkReconciled
        '
        Me.chkReconciled.AutoSize = True
        Me.chkReconciled.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReconciled.Location = New System.Drawing.Point(528, 45)
        Me.chkReconciled.Name = "chkReconciled"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkReconciled, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkReconciled, Nothing)
        Me.chkReconciled.Size = New System.Drawing.Size(80, 17)
        Me.chkReconciled.TabIndex = 4
        Me.chkReconciled.Text = "Reconciled"
        Me.chkReconciled.UseVisualStyleBackColor = True
        '
        'lblCashOverShort
        '
        Me.lblCashOverShort.Location = New System.Drawing.Point(116, 79)
        Me.lblCashOverShort.Name = "lblCashOverShort"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCashOverShort, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCashOverShort, Nothing)
        Me.lblCashOverShort.Size = New System.Drawing.Size(103, 13)
        Me.lblCashOverShort.TabIndex = 37
        Me.lblCashOverShort.Text = "$0.00"
        Me.lblCashOverShort.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCashOverShortLabel
        '
        Me.lblCashOverShortLabel.AutoSize = True
        Me.lblCashOverShortLabel.Location = New System.Drawing.Point(7, 79)
        Me.lblCashOverShortLabel.Name = "lblCashOverShortLabel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCashOverShortLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCashOverShortLabel, Nothing)
        Me.lblCashOverShortLabel.Size = New System.Drawing.Size(87, 13)
        Me.lblCashOverShortLabel.TabIndex = 34
        Me.lblCashOverShortLabel.Text = "Cash Over/Short"
        '
        'lblCheckOverShortLabel
        '
        Me.lblCheckOverShortLabel.AutoSize = True
        Me.lblCheckOverShortLabel.Location = New System.Drawing.Point(243, 79)
        Me.lblCheckOverShortLabel.Name = "lblCheckOverShortLabel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCheckOverShortLabel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCheckOverShortLabel, Nothing)
        Me.lblCheckOverShortLabel.Size = New System.Drawing.Size(94, 13)
        Me.lblCheckOverShortLabel.TabIndex = 36
        Me.lblCheckOverShortLabel.Text = "Check Over/Short"
        '
        'lblCheckOverShort
        '
        Me.lblCheckOverShort.Location = New System.Drawing.Point(323, 79)
        Me.lblCheckOverShort.Name = "lblCheckOverShort"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCheckOverShort, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCheckOverShort, Nothing)
        Me.lblCheckOverShort.Size = New System.Drawing.Size(103, 13)
        Me.lblCheckOverShort.TabIndex = 35
        Me.lblCheckOverShort.Text = "$0.00"
        Me.lblCheckOverShort.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ugbAccountingDate
        '
        Me.ugbAccountingDate.Controls.Add(Me.Panel2)
        Me.ugbAccountingDate.Dock = System.Windows.Forms.DockStyle.Right
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance18.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.FontData.Name = "Tahoma"
        Me.ugbAccountingDate.HeaderAppearance = Appearance18
        Me.ugbAccountingDate.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbAccountingDate.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbAccountingDate.Location = New System.Drawing.Point(670, 0)
        Me.ugbAccountingDate.Name = "ugbAccountingDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbAccountingDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbAccountingDate, Nothing)
        Me.ugbAccountingDate.Size = New System.Drawing.Size(388, 125)
        Me.ugbAccountingDate.TabIndex = 43
        Me.ugbAccountingDate.Text = "Accounting Date"
        Me.ugbAccountingDate.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblAccountingDate)
        Me.Panel2.Controls.Add(Me.btnOpenCloseDay)
        Me.Panel2.Controls.Add(Me.lblAccountingDateStatus)
        Me.Panel2.Controls.Add(Me.lblCloseBy)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel2, Nothing)
        Me.Panel2.Size = New System.Drawing.Size(382, 101)
        Me.Panel2.TabIndex = 44
        '
        'lblAccountingDate
        '
        Me.lblAccountingDate.AutoSize = True
        Me.lblAccountingDate.Location = New System.Drawing.Point(12, 10)
        Me.lblAccountingDate.Name = "lblAccountingDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAccountingDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAccountingDate, Nothing)
        Me.lblAccountingDate.Size = New System.Drawing.Size(87, 13)
        Me.lblAccountingDate.TabIndex = 39
        Me.lblAccountingDate.Text = "Accounting Date"
        '
        'btnOpenCloseDay
        '
        Me.btnOpenCloseDay.Location = New System.Drawing.Point(90, 62)
        Me.btnOpenCloseDay.Name = "btnOpenCloseDay"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnOpenCloseDay, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnOpenCloseDay, Nothing)
        Me.btnOpenCloseDay.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenCloseDay.TabIndex = 43
        Me.btnOpenCloseDay.Text = "Close Day"
        Me.btnOpenCloseDay.UseVisualStyleBackColor = True
        '
        'lblAccountingDateStatus
        '
        Me.lblAccountingDateStatus.AutoSize = True
        Me.lblAccountingDateStatus.Location = New System.Drawing.Point(12, 28)
        Me.lblAccountingDateStatus.Name = "lblAccountingDateStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAccountingDateStatus, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAccountingDateStatus, Nothing)
        Me.lblAccountingDateStatus.Size = New System.Drawing.Size(120, 13)
        Me.lblAccountingDateStatus.TabIndex = 40
        Me.lblAccountingDateStatus.Text = "Accounting Date Status"
        '
        'lblCloseBy
        '
        Me.lblCloseBy.AutoSize = True
        Me.lblCloseBy.Location = New System.Drawing.Point(12, 46)
        Me.lblCloseBy.Name = "lblCloseBy"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCloseBy, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCloseBy, Nothing)
        Me.lblCloseBy.Size = New System.Drawing.Size(79, 13)
        Me.lblCloseBy.TabIndex = 41
        Me.lblCloseBy.Text = "Closed By User"
        '
        'lblLineCloseoutDetail
        '
        Me.lblLineCloseoutDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLineCloseoutDetail.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLineCloseoutDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineCloseoutDetail.Location = New System.Drawing.Point(0, 249)
        Me.lblLineCloseoutDetail.Name = "lblLineCloseoutDetail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLineCloseoutDetail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLineCloseoutDetail, Nothing)
        Me.lblLineCloseoutDetail.Size = New System.Drawing.Size(1058, 1)
        Me.lblLineCloseoutDetail.TabIndex = 38
        Me.lblLineCloseoutDetail.Text = "                                 "
        Me.lblLineCloseoutDetail.Visible = False
        '
        'splSupervisorCloseoutHeader
        '
        Me.splSupervisorCloseoutHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.splSupervisorCloseoutHeader.Location = New System.Drawing.Point(0, 152)
        Me.splSupervisorCloseoutHeader.Name = "splSupervisorCloseoutHeader"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splSupervisorCloseoutHeader, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splSupervisorCloseoutHeader, Nothing)
        Me.splSupervisorCloseoutHeader.Size = New System.Drawing.Size(1058, 3)
        Me.splSupervisorCloseoutHeader.TabIndex = 14
        Me.splSupervisorCloseoutHeader.TabStop = False
        '
        'pnlSupervisorCloseoutHeader
        '
        Me.pnlSupervisorCloseoutHeader.Controls.Add(Me.ccDepartment)
        Me.pnlSupervisorCloseoutHeader.Controls.Add(Me.ccCashierBy)
        Me.pnlSupervisorCloseoutHeader.Controls.Add(Me.lblLineCloseouts)
        Me.pnlSupervisorCloseoutHeader.Controls.Add(Me.fgCloseouts)
        Me.pnlSupervisorCloseoutHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSupervisorCloseoutHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlSupervisorCloseoutHeader.Name = "pnlSupervisorCloseoutHeader"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlSupervisorCloseoutHeader, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlSupervisorCloseoutHeader, Nothing)
        Me.pnlSupervisorCloseoutHeader.Size = New System.Drawing.Size(1058, 152)
        Me.pnlSupervisorCloseoutHeader.TabIndex = 12
        '
        'ccDepartment
        '
        Me.ccDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccDepartment.FormattingEnabled = True
        Me.ccDepartment.Location = New System.Drawing.Point(316, 39)
        Me.ccDepartment.Name = "ccDepartment"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ccDepartment, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ccDepartment, Nothing)
        Me.ccDepartment.Size = New System.Drawing.Size(104, 21)
        Me.ccDepartment.TabIndex = 24
        '
        'ccCashierBy
        '
        Me.ccCashierBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccCashierBy.FormattingEnabled = True
        Me.ccCashierBy.Location = New System.Drawing.Point(-10000, -10000)
        Me.ccCashierBy.Name = "ccCashierBy"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ccCashierBy, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ccCashierBy, Nothing)
        Me.ccCashierBy.Size = New System.Drawing.Size(99, 21)
        Me.ccCashierBy.TabIndex = 14
        '
        'lblLineCloseouts
        '
        Me.lblLineCloseouts.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLineCloseouts.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLineCloseouts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineCloseouts.Location = New System.Drawing.Point(0, 0)
        Me.lblLineCloseouts.Name = "lblLineCloseouts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLineCloseouts, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLineCloseouts, Nothing)
        Me.lblLineCloseouts.Size = New System.Drawing.Size(1058, 1)
        Me.lblLineCloseouts.TabIndex = 23
        Me.lblLineCloseouts.Text = "                                 "
        '
        'fgCloseouts
        '
        Me.fgCloseouts.AllowEditing = False
        Me.fgCloseouts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCloseouts.ColumnInfo = resources.GetString("fgCloseouts.ColumnInfo")
        Me.fgCloseouts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCloseouts.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgCloseouts.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgCloseouts.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCloseouts.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCloseouts.Location = New System.Drawing.Point(0, 0)
        Me.fgCloseouts.Name = "fgCloseouts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCloseouts, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCloseouts, Nothing)
        Me.fgCloseouts.Rows.Count = 1
        Me.fgCloseouts.Rows.DefaultSize = 17
        Me.fgCloseouts.Rows.MinSize = 20
        Me.fgCloseouts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCloseouts.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Never
        Me.fgCloseouts.Size = New System.Drawing.Size(1058, 152)
        Me.fgCloseouts.StyleInfo = resources.GetString("fgCloseouts.StyleInfo")
        Me.fgCloseouts.TabIndex = 0
        '
        '_ucCloseouts_Toolbars_Dock_Area_Top
        '
        Me._ucCloseouts_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCloseouts_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCloseouts_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucCloseouts_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCloseouts_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucCloseouts_Toolbars_Dock_Area_Top.Name = "_ucCloseouts_Toolbars_Dock_Area_Top"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._ucCloseouts_Toolbars_Dock_Area_Top, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._ucCloseouts_Toolbars_Dock_Area_Top, Nothing)
        Me._ucCloseouts_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1058, 0)
        '
        '_ucCloseouts_Toolbars_Dock_Area_Bottom
        '
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 444)
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.Name = "_ucCloseouts_Toolbars_Dock_Area_Bottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._ucCloseouts_Toolbars_Dock_Area_Bottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._ucCloseouts_Toolbars_Dock_Area_Bottom, Nothing)
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1058, 0)
        '
        '_ucCloseouts_Toolbars_Dock_Area_Left
        '
        Me._ucCloseouts_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCloseouts_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCloseouts_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucCloseouts_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCloseouts_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._ucCloseouts_Toolbars_Dock_Area_Left.Name = "_ucCloseouts_Toolbars_Dock_Area_Left"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._ucCloseouts_Toolbars_Dock_Area_Left, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._ucCloseouts_Toolbars_Dock_Area_Left, Nothing)
        Me._ucCloseouts_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 444)
        '
        '_ucCloseouts_Toolbars_Dock_Area_Right
        '
        Me._ucCloseouts_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCloseouts_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCloseouts_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucCloseouts_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCloseouts_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1058, 0)
        Me._ucCloseouts_Toolbars_Dock_Area_Right.Name = "_ucCloseouts_Toolbars_Dock_Area_Right"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._ucCloseouts_Toolbars_Dock_Area_Right, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._ucCloseouts_Toolbars_Dock_Area_Right, Nothing)
        Me._ucCloseouts_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 444)
        '
        'UltraToolbarsDockArea1
        '
        Me.UltraToolbarsDockArea1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UltraToolbarsDockArea1.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.UltraToolbarsDockArea1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea1.Location = New System.Drawing.Point(0, 77)
        Me.UltraToolbarsDockArea1.Name = "UltraToolbarsDockArea1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraToolbarsDockArea1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraToolbarsDockArea1, Nothing)
        Me.UltraToolbarsDockArea1.Size = New System.Drawing.Size(1058, 77)
        Me.UltraToolbarsDockArea1.ToolbarsManager = Me.utmMain
        '
        'UltraToolbarsDockArea2
        '
        Me.UltraToolbarsDockArea2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UltraToolbarsDockArea2.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea2.Location = New System.Drawing.Point(0, 598)
        Me.UltraToolbarsDockArea2.Name = "UltraToolbarsDockArea2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraToolbarsDockArea2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraToolbarsDockArea2, Nothing)
        Me.UltraToolbarsDockArea2.Size = New System.Drawing.Size(1058, 0)
        Me.UltraToolbarsDockArea2.ToolbarsManager = Me.utmMain
        '
        'UltraToolbarsDockArea3
        '
        Me.UltraToolbarsDockArea3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea3.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UltraToolbarsDockArea3.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea3.Location = New System.Drawing.Point(0, 154)
        Me.UltraToolbarsDockArea3.Name = "UltraToolbarsDockArea3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraToolbarsDockArea3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraToolbarsDockArea3, Nothing)
        Me.UltraToolbarsDockArea3.Size = New System.Drawing.Size(0, 444)
        Me.UltraToolbarsDockArea3.ToolbarsManager = Me.utmMain
        '
        'UltraToolbarsDockArea4
        '
        Me.UltraToolbarsDockArea4.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea4.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UltraToolbarsDockArea4.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea4.Location = New System.Drawing.Point(1058, 154)
        Me.UltraToolbarsDockArea4.Name = "UltraToolbarsDockArea4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraToolbarsDockArea4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraToolbarsDockArea4, Nothing)
        Me.UltraToolbarsDockArea4.Size = New System.Drawing.Size(0, 444)
        Me.UltraToolbarsDockArea4.ToolbarsManager = Me.utmMain
        '
        'CashOrCheckOverOrShorTimer
        '
        Me.CashOrCheckOverOrShorTimer.Interval = 2000
        '
        'frmCloseout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1058, 598)
        Me.Controls.Add(Me.pnlCloseouts)
        Me.Controls.Add(Me.pdbCloseoutDate)
        Me.Controls.Add(Me.UltraToolbarsDockArea3)
        Me.Controls.Add(Me.UltraToolbarsDockArea4)
        Me.Controls.Add(Me._frmCloseout_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmCloseout_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me.UltraToolbarsDockArea1)
        Me.Controls.Add(Me.UltraToolbarsDockArea2)
        Me.Controls.Add(Me._frmCloseout_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmCloseout_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCloseout"
        Me.Text = "Closeout"
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCloseouts.ResumeLayout(False)
        Me.pnlCloseoutDetail.ResumeLayout(False)
        CType(Me.ugbTransactionPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbTransactionPayments.ResumeLayout(False)
        CType(Me.fgTransactionPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCloseoutDetailHeader.ResumeLayout(False)
        CType(Me.ugbOtherPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbOtherPayments.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.btnOther, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnBond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCredit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.ugbCloseoutInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCloseoutInfo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.CloseoutContainerControl.ResumeLayout(False)
        Me.CloseoutContainerControl.PerformLayout()
        CType(Me.btnCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbAccountingDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAccountingDate.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlSupervisorCloseoutHeader.ResumeLayout(False)
        CType(Me.fgCloseouts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
