<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchScanMonitor
  Inherits System.Windows.Forms.Form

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

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchScanMonitor))
    Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Batch Scan Status")
    Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("newbatch")
    Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("openbatch")
    Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("finalizebatch")
    Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("deletebatch")
    Dim mvbatch As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("movebatch")
    Dim Options As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Options")
    Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("refresh")
    Dim ControlContainerTool4 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("cboBatchType")
    Dim ControlContainerTool6 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("cboQueueType")
    Dim ControlContainerTool5 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ShowComplete")
    Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblShowComplete")
    Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("openbatch")
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("refresh")
    Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("finalizebatch")
    Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim ControlContainerTool17 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ctlScan")
    Dim ControlContainerTool18 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ctlQC")
    Dim ControlContainerTool19 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ctlVerify")
    Dim ControlContainerTool20 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ctlDocket")
    Dim ControlContainerTool21 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ctlFinalize")
    Dim ControlContainerTool22 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ctlArchive")
    Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("newbatch")
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("cboBatchType")
    Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim ControlContainerTool2 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("cboQueueType")
    Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim ControlContainerTool3 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ShowComplete")
    Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblShowComplete")
    Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("movebatch")
    Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim ControlContainerTool16 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ShowArchive")
    Dim LabelTool4 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblShowArchive")
    Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("deletebatch")
    Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Options")
    Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeBatchType")
    Dim ChangeBatchType As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeBatchType")
    Me.cboBatchType = New System.Windows.Forms.ComboBox()
    Me.cboQueueType = New System.Windows.Forms.ComboBox()
    Me.chkShowComplete = New System.Windows.Forms.CheckBox()
    Me.pnlMain = New System.Windows.Forms.Panel()
    Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
    Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
    Me._timer = New System.Windows.Forms.Timer(Me.components)
    Me._timerReload = New System.Windows.Forms.Timer(Me.components)
    Me.pnlMain.SuspendLayout()
    CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cboBatchType
    '
    Me.cboBatchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboBatchType.FormattingEnabled = True
    Me.cboBatchType.Location = New System.Drawing.Point(877, 530)
    Me.cboBatchType.Name = "cboBatchType"
    Me.cboBatchType.Size = New System.Drawing.Size(121, 21)
    Me.cboBatchType.TabIndex = 5
    '
    'cboQueueType
    '
    Me.cboQueueType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboQueueType.FormattingEnabled = True
    Me.cboQueueType.Location = New System.Drawing.Point(1013, 530)
    Me.cboQueueType.Name = "cboQueueType"
    Me.cboQueueType.Size = New System.Drawing.Size(121, 21)
    Me.cboQueueType.TabIndex = 6
    '
    'chkShowComplete
    '
    Me.chkShowComplete.AutoSize = True
    Me.chkShowComplete.BackColor = System.Drawing.Color.AliceBlue
    Me.chkShowComplete.Location = New System.Drawing.Point(714, 532)
    Me.chkShowComplete.Name = "chkShowComplete"
    Me.chkShowComplete.Size = New System.Drawing.Size(15, 14)
    Me.chkShowComplete.TabIndex = 7
    Me.chkShowComplete.UseVisualStyleBackColor = False
    '
    'pnlMain
    '
    Me.pnlMain.Controls.Add(Me.fg)
    Me.pnlMain.Cursor = System.Windows.Forms.Cursors.Default
    Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlMain.Location = New System.Drawing.Point(0, 28)
    Me.pnlMain.Name = "pnlMain"
    Me.pnlMain.Size = New System.Drawing.Size(1146, 535)
    Me.pnlMain.TabIndex = 0
    '
    'fg
    '
    Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
    Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
    Me.fg.AutoResize = True
    Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
    Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
    Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
    Me.fg.ExtendLastCol = True
    Me.fg.Location = New System.Drawing.Point(0, 0)
    Me.fg.Name = "fg"
    Me.fg.Rows.Count = 1
    Me.fg.Rows.DefaultSize = 17
    Me.fg.Rows.MinSize = 18
    Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
    Me.fg.Size = New System.Drawing.Size(1146, 535)
    Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
    Me.fg.TabIndex = 2
    '
    '_frmBatchScanStatus_Toolbars_Dock_Area_Left
    '
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left.Name = "_frmBatchScanStatus_Toolbars_Dock_Area_Left"
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 535)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
    '
    'utmMain
    '
    Me.utmMain.DesignerFlags = 1
    Me.utmMain.DockWithinContainer = Me
    Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
    Me.utmMain.MdiMergeable = False
    Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
    UltraToolbar1.DockedColumn = 0
    UltraToolbar1.DockedRow = 0
    UltraToolbar1.FloatingLocation = New System.Drawing.Point(405, 365)
    UltraToolbar1.FloatingSize = New System.Drawing.Size(540, 22)
    mvbatch.InstanceProps.IsFirstInGroup = True
    ButtonTool3.InstanceProps.IsFirstInGroup = True
    ControlContainerTool4.ControlName = "cboBatchType"
    ControlContainerTool4.InstanceProps.IsFirstInGroup = True
    ControlContainerTool4.InstanceProps.Width = 190
    ControlContainerTool6.ControlName = "cboQueueType"
    ControlContainerTool6.InstanceProps.IsFirstInGroup = True
    ControlContainerTool6.InstanceProps.Width = 196
    ControlContainerTool5.ControlName = "chkShowComplete"
    ControlContainerTool5.InstanceProps.IsFirstInGroup = True
    ControlContainerTool5.InstanceProps.Width = 17
    LabelTool1.InstanceProps.Width = 115
    UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool4, ButtonTool5, ButtonTool6, mvbatch, Options, ButtonTool3, ControlContainerTool4, ControlContainerTool6, ControlContainerTool5, LabelTool1})
    UltraToolbar1.Text = "Batch Scan Status"
    Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
    Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[True]
    Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
    Appearance1.Image = My.Resources.Resources.Documents_16
    ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
    ButtonTool8.SharedPropsInternal.Caption = "Open Batch"
    Appearance2.Image = My.Resources.Resources.Symbol_Refresh_16
    ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
    ButtonTool2.SharedPropsInternal.Caption = "Refresh"
    Appearance3.Image = My.Resources.Resources.Folder_Check_16
    ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
    ButtonTool7.SharedPropsInternal.Caption = "Finalize Batch"
    ControlContainerTool17.SharedPropsInternal.Caption = "ctlScan"
    ControlContainerTool18.SharedPropsInternal.Caption = "ctlQC"
    ControlContainerTool19.SharedPropsInternal.Caption = "ctlVerify"
    ControlContainerTool20.SharedPropsInternal.Caption = "ctlDocket"
    ControlContainerTool21.SharedPropsInternal.Caption = "ctlFinalize"
    ControlContainerTool22.SharedPropsInternal.Caption = "ctlArchive"
    Appearance4.Image = My.Resources.Resources.Folder_Add_16
    ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
    ButtonTool10.SharedPropsInternal.Caption = "Create New Batch"
    ControlContainerTool1.ControlName = "cboBatchType"
    Appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    ControlContainerTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
    ControlContainerTool1.SharedPropsInternal.Caption = "Batch Type"
    ControlContainerTool1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
    ControlContainerTool1.SharedPropsInternal.Width = 190
    ControlContainerTool2.ControlName = "cboQueueType"
    Appearance6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    ControlContainerTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
    ControlContainerTool2.SharedPropsInternal.Caption = "Queue Type"
    ControlContainerTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
    ControlContainerTool2.SharedPropsInternal.Width = 196
    ControlContainerTool3.ControlName = "chkShowComplete"
    ControlContainerTool3.SharedPropsInternal.Caption = "Show Completed Queues"
    ControlContainerTool3.SharedPropsInternal.Width = 17
    Appearance7.TextHAlignAsString = "Left"
    LabelTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
    LabelTool2.SharedPropsInternal.Caption = "Show Completed    "
    LabelTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
    LabelTool2.SharedPropsInternal.MaxWidth = 50
    LabelTool2.SharedPropsInternal.Width = 20
    Appearance8.Image = My.Resources.Resources.Folder_Security_16
    PopupMenuTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
    PopupMenuTool1.SharedPropsInternal.Caption = "Move To"
    Appearance9.TextHAlignAsString = "Left"
    LabelTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance9
    LabelTool4.SharedPropsInternal.Caption = "Show Archive"
    Appearance10.Image = My.Resources.Resources.Delete_32
    ButtonTool9.SharedPropsInternal.AppearancesLarge.Appearance = Appearance10
    Appearance11.Image = My.Resources.Resources.Delete_16
    ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
    ButtonTool9.SharedPropsInternal.Caption = "Delete Batch"
    PopupMenuTool2.SharedPropsInternal.Caption = "Options"
    PopupMenuTool2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool11})
    ChangeBatchType.SharedPropsInternal.Caption = "Change Batch Type"
    Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool8, ButtonTool2, ButtonTool7, ControlContainerTool17, ControlContainerTool18, ControlContainerTool19, ControlContainerTool20, ControlContainerTool21, ControlContainerTool22, ButtonTool10, ControlContainerTool1, ControlContainerTool2, ControlContainerTool3, LabelTool2, PopupMenuTool1, ControlContainerTool16, LabelTool4, ButtonTool9, PopupMenuTool2, ChangeBatchType})
    '
    '_frmBatchScanStatus_Toolbars_Dock_Area_Right
    '
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1146, 28)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right.Name = "_frmBatchScanStatus_Toolbars_Dock_Area_Right"
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 535)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
    '
    '_frmBatchScanStatus_Toolbars_Dock_Area_Top
    '
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top.Name = "_frmBatchScanStatus_Toolbars_Dock_Area_Top"
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1146, 28)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
    '
    '_frmBatchScanStatus_Toolbars_Dock_Area_Bottom
    '
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 563)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom.Name = "_frmBatchScanStatus_Toolbars_Dock_Area_Bottom"
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1146, 0)
    Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
    '
    '_timer
    '
    Me._timer.Enabled = True
    Me._timer.Interval = 120000
    '
    '_timerReload
    '
    Me._timerReload.Enabled = True
    Me._timerReload.Interval = 360000
    '
    'frmBatchScanMonitor
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.ClientSize = New System.Drawing.Size(1146, 563)
    Me.Controls.Add(Me.pnlMain)
    Me.Controls.Add(Me.cboBatchType)
    Me.Controls.Add(Me.cboQueueType)
    Me.Controls.Add(Me.chkShowComplete)
    Me.Controls.Add(Me._frmBatchScanStatus_Toolbars_Dock_Area_Left)
    Me.Controls.Add(Me._frmBatchScanStatus_Toolbars_Dock_Area_Right)
    Me.Controls.Add(Me._frmBatchScanStatus_Toolbars_Dock_Area_Top)
    Me.Controls.Add(Me._frmBatchScanStatus_Toolbars_Dock_Area_Bottom)
    Me.Name = "frmBatchScanMonitor"
    Me.Text = "Batch Scan Monitor"
    Me.pnlMain.ResumeLayout(False)
    CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub

  Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
  Friend WithEvents pnlMain As System.Windows.Forms.Panel
  Friend WithEvents _frmBatchScanStatus_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Friend WithEvents _frmBatchScanStatus_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Friend WithEvents _frmBatchScanStatus_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Friend WithEvents _frmBatchScanStatus_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
  Friend WithEvents _timer As System.Windows.Forms.Timer
  Friend WithEvents _timerReload As System.Windows.Forms.Timer
  Friend WithEvents cboBatchType As System.Windows.Forms.ComboBox
  Friend WithEvents cboQueueType As System.Windows.Forms.ComboBox
  Friend WithEvents chkShowComplete As System.Windows.Forms.CheckBox

End Class
