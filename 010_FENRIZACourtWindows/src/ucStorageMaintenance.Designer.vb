<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucStorageMaintenance
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If

            Me.DisposeToolbars(utmStorage)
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
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbStorage")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addlocation")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removelocation")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addcontainer")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removecontainer")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("moveselecteditems")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Search")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccshowstorageonly")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addlocation")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removelocation")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addcontainer")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removecontainer")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("moveselecteditems")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ControlContainerTool2 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccshowstorageonly")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Search")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucStorageMaintenance))
        Me.chkShowStorageOnly = New System.Windows.Forms.CheckBox()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.spMainVertical = New System.Windows.Forms.SplitContainer()
        Me.pnlSplitPanel1Base = New System.Windows.Forms.Panel()
        Me.pnlSplitPanel1Base_Fill_Panel = New System.Windows.Forms.Panel()
        Me.tvStorage = New System.Windows.Forms.TreeView()
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmStorage = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlSplitPanel2Base = New System.Windows.Forms.Panel()
        Me.spRightHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.pnlUnassignedItems = New System.Windows.Forms.Panel()
        Me.pnlUnassignedItems_Fill_Panel = New System.Windows.Forms.Panel()
        Me.fgItems = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmUnassigned = New FENRIZA.Court.CourtControls.ucutmUnassigned()
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlBase.SuspendLayout()
        CType(Me.spMainVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spMainVertical.Panel1.SuspendLayout()
        Me.spMainVertical.Panel2.SuspendLayout()
        Me.spMainVertical.SuspendLayout()
        Me.pnlSplitPanel1Base.SuspendLayout()
        Me.pnlSplitPanel1Base_Fill_Panel.SuspendLayout()
        CType(Me.utmStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSplitPanel2Base.SuspendLayout()
        CType(Me.spRightHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spRightHorizontal.Panel1.SuspendLayout()
        Me.spRightHorizontal.Panel2.SuspendLayout()
        Me.spRightHorizontal.SuspendLayout()
        Me.pnlUnassignedItems.SuspendLayout()
        Me.pnlUnassignedItems_Fill_Panel.SuspendLayout()
        CType(Me.fgItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkShowStorageOnly
        '
        Me.chkShowStorageOnly.AutoSize = True
        Me.chkShowStorageOnly.Location = New System.Drawing.Point(175, 448)
        Me.chkShowStorageOnly.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkShowStorageOnly.Name = "chkShowStorageOnly"
        Me.chkShowStorageOnly.Size = New System.Drawing.Size(18, 17)
        Me.chkShowStorageOnly.TabIndex = 1
        Me.chkShowStorageOnly.UseVisualStyleBackColor = True
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.spMainVertical)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1260, 582)
        Me.pnlBase.TabIndex = 0
        '
        'spMainVertical
        '
        Me.spMainVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMainVertical.Location = New System.Drawing.Point(0, 0)
        Me.spMainVertical.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.spMainVertical.Name = "spMainVertical"
        '
        'spMainVertical.Panel1
        '
        Me.spMainVertical.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.spMainVertical.Panel1.Controls.Add(Me.pnlSplitPanel1Base)
        Me.spMainVertical.Panel1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        '
        'spMainVertical.Panel2
        '
        Me.spMainVertical.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.spMainVertical.Panel2.Controls.Add(Me.pnlSplitPanel2Base)
        Me.spMainVertical.Panel2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.spMainVertical.Size = New System.Drawing.Size(1260, 582)
        Me.spMainVertical.SplitterDistance = 576
        Me.spMainVertical.SplitterWidth = 5
        Me.spMainVertical.TabIndex = 0
        '
        'pnlSplitPanel1Base
        '
        Me.pnlSplitPanel1Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSplitPanel1Base.Controls.Add(Me.pnlSplitPanel1Base_Fill_Panel)
        Me.pnlSplitPanel1Base.Controls.Add(Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left)
        Me.pnlSplitPanel1Base.Controls.Add(Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right)
        Me.pnlSplitPanel1Base.Controls.Add(Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom)
        Me.pnlSplitPanel1Base.Controls.Add(Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top)
        Me.pnlSplitPanel1Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSplitPanel1Base.Location = New System.Drawing.Point(3, 2)
        Me.pnlSplitPanel1Base.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlSplitPanel1Base.Name = "pnlSplitPanel1Base"
        Me.pnlSplitPanel1Base.Size = New System.Drawing.Size(570, 578)
        Me.pnlSplitPanel1Base.TabIndex = 0
        '
        'pnlSplitPanel1Base_Fill_Panel
        '
        Me.pnlSplitPanel1Base_Fill_Panel.Controls.Add(Me.tvStorage)
        Me.pnlSplitPanel1Base_Fill_Panel.Controls.Add(Me.chkShowStorageOnly)
        Me.pnlSplitPanel1Base_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlSplitPanel1Base_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSplitPanel1Base_Fill_Panel.Location = New System.Drawing.Point(0, 32)
        Me.pnlSplitPanel1Base_Fill_Panel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlSplitPanel1Base_Fill_Panel.Name = "pnlSplitPanel1Base_Fill_Panel"
        Me.pnlSplitPanel1Base_Fill_Panel.Size = New System.Drawing.Size(570, 546)
        Me.pnlSplitPanel1Base_Fill_Panel.TabIndex = 0
        '
        'tvStorage
        '
        Me.tvStorage.CheckBoxes = True
        Me.tvStorage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvStorage.Location = New System.Drawing.Point(0, 0)
        Me.tvStorage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tvStorage.Name = "tvStorage"
        Me.tvStorage.Size = New System.Drawing.Size(570, 546)
        Me.tvStorage.TabIndex = 0
        '
        '_pnlSplitPanel1Base_Toolbars_Dock_Area_Left
        '
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 32)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.Name = "_pnlSplitPanel1Base_Toolbars_Dock_Area_Left"
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 546)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmStorage
        '
        'utmStorage
        '
        Me.utmStorage.DesignerFlags = 1
        Me.utmStorage.DockWithinContainer = Me.pnlSplitPanel1Base
        Me.utmStorage.MdiMergeable = False
        Me.utmStorage.ShowQuickCustomizeButton = False
        Me.utmStorage.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ButtonTool5.InstanceProps.IsFirstInGroup = True
        ButtonTool6.InstanceProps.IsFirstInGroup = True
        PopupMenuTool1.InstanceProps.IsFirstInGroup = True
        ControlContainerTool1.ControlName = "chkShowStorageOnly"
        ControlContainerTool1.InstanceProps.IsFirstInGroup = True
        ControlContainerTool1.InstanceProps.Width = 137
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, PopupMenuTool1, ControlContainerTool1})
        UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.[Hidden]
        UltraToolbar1.Text = "utbStorage"
        Me.utmStorage.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance11.Image = My.Resources.Resources.Bank_Head_Office_Add_32
        ButtonTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance11
        Appearance12.Image = My.Resources.Resources.Bank_Head_Office_Add_16
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        ButtonTool7.SharedPropsInternal.Caption = "Add Location"
        Appearance13.Image = My.Resources.Resources.Bank_Head_Office_Delete_32
        ButtonTool8.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = My.Resources.Resources.Bank_Head_Office_Delete_16
        ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        ButtonTool8.SharedPropsInternal.Caption = "Remove Location"
        Appearance15.Image = My.Resources.Resources.Accounting_Records_Add_32
        ButtonTool9.SharedPropsInternal.AppearancesLarge.Appearance = Appearance15
        Appearance16.Image = My.Resources.Resources.Accounting_Records_Add_16
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        ButtonTool9.SharedPropsInternal.Caption = "Add Container"
        Appearance17.Image = My.Resources.Resources.Accounting_Records_Delete_32
        ButtonTool10.SharedPropsInternal.AppearancesLarge.Appearance = Appearance17
        Appearance18.Image = My.Resources.Resources.Accounting_Records_Delete_16
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        ButtonTool10.SharedPropsInternal.Caption = "Remove Container"
        Appearance19.Image = My.Resources.Resources.charges_clear_sentencing_16
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        ButtonTool11.SharedPropsInternal.Caption = "Move Selected Items"
        ControlContainerTool2.ControlName = "chkShowStorageOnly"
        ControlContainerTool2.SharedPropsInternal.Caption = "Show Storage Only"
        ControlContainerTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ControlContainerTool2.SharedPropsInternal.Width = 137
        PopupMenuTool2.SharedPropsInternal.Caption = "Print"
        Appearance23.Image = My.Resources.Resources.Symbol_Search_32
        ButtonTool12.SharedPropsInternal.AppearancesLarge.Appearance = Appearance23
        Appearance24.Image = My.Resources.Resources.Symbol_Search_16
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance24
        ButtonTool12.SharedPropsInternal.Caption = "Search"
        ButtonTool13.SharedPropsInternal.Caption = "ButtonTool1"
        Me.utmStorage.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10, ButtonTool11, ControlContainerTool2, PopupMenuTool2, ButtonTool12, ButtonTool13})
        '
        '_pnlSplitPanel1Base_Toolbars_Dock_Area_Right
        '
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(570, 32)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.Name = "_pnlSplitPanel1Base_Toolbars_Dock_Area_Right"
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 546)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmStorage
        '
        '_pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom
        '
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 578)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.Name = "_pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom"
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(570, 0)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmStorage
        '
        '_pnlSplitPanel1Base_Toolbars_Dock_Area_Top
        '
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.Name = "_pnlSplitPanel1Base_Toolbars_Dock_Area_Top"
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(570, 32)
        Me._pnlSplitPanel1Base_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmStorage
        '
        'pnlSplitPanel2Base
        '
        Me.pnlSplitPanel2Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSplitPanel2Base.Controls.Add(Me.spRightHorizontal)
        Me.pnlSplitPanel2Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSplitPanel2Base.Location = New System.Drawing.Point(3, 2)
        Me.pnlSplitPanel2Base.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlSplitPanel2Base.Name = "pnlSplitPanel2Base"
        Me.pnlSplitPanel2Base.Size = New System.Drawing.Size(673, 578)
        Me.pnlSplitPanel2Base.TabIndex = 0
        '
        'spRightHorizontal
        '
        Me.spRightHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spRightHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.spRightHorizontal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.spRightHorizontal.Name = "spRightHorizontal"
        Me.spRightHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spRightHorizontal.Panel1
        '
        Me.spRightHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.spRightHorizontal.Panel1.Controls.Add(Me.pnlDetail)
        Me.spRightHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        '
        'spRightHorizontal.Panel2
        '
        Me.spRightHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.spRightHorizontal.Panel2.Controls.Add(Me.pnlUnassignedItems)
        Me.spRightHorizontal.Panel2.Controls.Add(Me.utmUnassigned)
        Me.spRightHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.spRightHorizontal.Size = New System.Drawing.Size(673, 578)
        Me.spRightHorizontal.SplitterDistance = 294
        Me.spRightHorizontal.SplitterWidth = 5
        Me.spRightHorizontal.TabIndex = 0
        '
        'pnlDetail
        '
        Me.pnlDetail.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(0, 0)
        Me.pnlDetail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(673, 292)
        Me.pnlDetail.TabIndex = 0
        '
        'pnlUnassignedItems
        '
        Me.pnlUnassignedItems.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlUnassignedItems.Controls.Add(Me.pnlUnassignedItems_Fill_Panel)
        Me.pnlUnassignedItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUnassignedItems.Location = New System.Drawing.Point(0, 32)
        Me.pnlUnassignedItems.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlUnassignedItems.Name = "pnlUnassignedItems"
        Me.pnlUnassignedItems.Size = New System.Drawing.Size(673, 247)
        Me.pnlUnassignedItems.TabIndex = 0
        '
        'pnlUnassignedItems_Fill_Panel
        '
        Me.pnlUnassignedItems_Fill_Panel.Controls.Add(Me.fgItems)
        Me.pnlUnassignedItems_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlUnassignedItems_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlUnassignedItems_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.pnlUnassignedItems_Fill_Panel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlUnassignedItems_Fill_Panel.Name = "pnlUnassignedItems_Fill_Panel"
        Me.pnlUnassignedItems_Fill_Panel.Size = New System.Drawing.Size(673, 247)
        Me.pnlUnassignedItems_Fill_Panel.TabIndex = 0
        '
        'fgItems
        '
        Me.fgItems.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgItems.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgItems.ColumnInfo = resources.GetString("fgItems.ColumnInfo")
        Me.fgItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgItems.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgItems.ExtendLastCol = True
        Me.fgItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgItems.Location = New System.Drawing.Point(0, 0)
        Me.fgItems.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fgItems.Name = "fgItems"
        Me.fgItems.Rows.Count = 1
        Me.fgItems.Rows.DefaultSize = 22
        Me.fgItems.Rows.MinSize = 20
        Me.fgItems.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgItems.ShowCursor = True
        Me.fgItems.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgItems.Size = New System.Drawing.Size(673, 247)
        Me.fgItems.StyleInfo = resources.GetString("fgItems.StyleInfo")
        Me.fgItems.TabIndex = 9
        '
        'utmUnassigned
        '
        Me.utmUnassigned.Dock = System.Windows.Forms.DockStyle.Top
        Me.utmUnassigned.Location = New System.Drawing.Point(0, 2)
        Me.utmUnassigned.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.utmUnassigned.Name = "utmUnassigned"
        Me.utmUnassigned.Size = New System.Drawing.Size(673, 30)
        Me.utmUnassigned.TabIndex = 0
        '
        '_ucStorageMaintenance_Toolbars_Dock_Area_Right
        '
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1260, 0)
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right.Name = "_ucStorageMaintenance_Toolbars_Dock_Area_Right"
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 582)
        '
        '_ucStorageMaintenance_Toolbars_Dock_Area_Left
        '
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left.Name = "_ucStorageMaintenance_Toolbars_Dock_Area_Left"
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 582)
        '
        '_ucStorageMaintenance_Toolbars_Dock_Area_Bottom
        '
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 582)
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom.Name = "_ucStorageMaintenance_Toolbars_Dock_Area_Bottom"
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1260, 0)
        '
        '_ucStorageMaintenance_Toolbars_Dock_Area_Top
        '
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.AliceBlue
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top.Name = "_ucStorageMaintenance_Toolbars_Dock_Area_Top"
        Me._ucStorageMaintenance_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1260, 0)
        '
        'ucStorageMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._ucStorageMaintenance_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucStorageMaintenance_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucStorageMaintenance_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucStorageMaintenance_Toolbars_Dock_Area_Bottom)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ucStorageMaintenance"
        Me.Size = New System.Drawing.Size(1260, 582)
        Me.pnlBase.ResumeLayout(False)
        Me.spMainVertical.Panel1.ResumeLayout(False)
        Me.spMainVertical.Panel2.ResumeLayout(False)
        CType(Me.spMainVertical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spMainVertical.ResumeLayout(False)
        Me.pnlSplitPanel1Base.ResumeLayout(False)
        Me.pnlSplitPanel1Base_Fill_Panel.ResumeLayout(False)
        Me.pnlSplitPanel1Base_Fill_Panel.PerformLayout()
        CType(Me.utmStorage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSplitPanel2Base.ResumeLayout(False)
        Me.spRightHorizontal.Panel1.ResumeLayout(False)
        Me.spRightHorizontal.Panel2.ResumeLayout(False)
        CType(Me.spRightHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spRightHorizontal.ResumeLayout(False)
        Me.pnlUnassignedItems.ResumeLayout(False)
        Me.pnlUnassignedItems_Fill_Panel.ResumeLayout(False)
        CType(Me.fgItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents spMainVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSplitPanel1Base As System.Windows.Forms.Panel
    Friend WithEvents pnlSplitPanel2Base As System.Windows.Forms.Panel
    Friend WithEvents utmStorage As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents pnlSplitPanel1Base_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _pnlSplitPanel1Base_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlSplitPanel1Base_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlSplitPanel1Base_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlSplitPanel1Base_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tvStorage As System.Windows.Forms.TreeView
    Friend WithEvents chkShowStorageOnly As System.Windows.Forms.CheckBox
    Friend WithEvents spRightHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents pnlUnassignedItems As System.Windows.Forms.Panel
    Friend WithEvents _ucStorageMaintenance_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucStorageMaintenance_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucStorageMaintenance_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucStorageMaintenance_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents fgItems As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlUnassignedItems_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents utmUnassigned As FENRIZA.Court.CourtControls.ucutmUnassigned
End Class
