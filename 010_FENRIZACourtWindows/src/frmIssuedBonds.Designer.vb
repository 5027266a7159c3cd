<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIssuedBonds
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbTrans")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Post")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Images")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Post")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Images")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIssuedBonds))
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbBonds")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveBond")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddBond")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AssignToCase")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveBond")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddBond")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AssignToCase")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.scMainCaseBondControl = New System.Windows.Forms.SplitContainer()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.pnlTopBase = New System.Windows.Forms.Panel()
        Me.ugbReceiptInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlAssignedToInformation = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.radPosted = New System.Windows.Forms.RadioButton()
        Me.radPending = New System.Windows.Forms.RadioButton()
        Me.lblReceiptTotal = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblBondTotal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboReceipts = New System.Windows.Forms.ComboBox()
        Me._pnlTopBase_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmTrans = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlTopBase_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlTopBase_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Panel1_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Panel1_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Panel1_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Panel1_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlBottomBase = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me._pnlBottomBase_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmBonds = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlBottomBase_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlBottomBase_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlCaseBondControl = New System.Windows.Forms.Panel()
        Me.pnlBase.SuspendLayout()
        Me.scMainCaseBondControl.Panel1.SuspendLayout()
        Me.scMainCaseBondControl.Panel2.SuspendLayout()
        Me.scMainCaseBondControl.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.pnlTopBase.SuspendLayout()
        CType(Me.ugbReceiptInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbReceiptInfo.SuspendLayout()
        Me.pnlAssignedToInformation.SuspendLayout()
        CType(Me.utmTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottomBase.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.scMainCaseBondControl)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(895, 557)
        Me.pnlBase.TabIndex = 0
        '
        'scMainCaseBondControl
        '
        Me.scMainCaseBondControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainCaseBondControl.Location = New System.Drawing.Point(0, 0)
        Me.scMainCaseBondControl.Name = "scMainCaseBondControl"
        '
        'scMainCaseBondControl.Panel1
        '
        Me.scMainCaseBondControl.Panel1.Controls.Add(Me.scMain)
        '
        'scMainCaseBondControl.Panel2
        '
        Me.scMainCaseBondControl.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainCaseBondControl.Panel2.Controls.Add(Me.pnlCaseBondControl)
        Me.scMainCaseBondControl.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.scMainCaseBondControl.Size = New System.Drawing.Size(895, 557)
        Me.scMainCaseBondControl.SplitterDistance = 442
        Me.scMainCaseBondControl.TabIndex = 1
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMain.Panel1.Controls.Add(Me.pnlTopBase)
        Me.scMain.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Left)
        Me.scMain.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Right)
        Me.scMain.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Top)
        Me.scMain.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Bottom)
        Me.scMain.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMain.Panel2.Controls.Add(Me.pnlBottomBase)
        Me.scMain.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.scMain.Size = New System.Drawing.Size(442, 557)
        Me.scMain.SplitterDistance = 193
        Me.scMain.TabIndex = 0
        '
        'pnlTopBase
        '
        Me.pnlTopBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlTopBase.Controls.Add(Me.ugbReceiptInfo)
        Me.pnlTopBase.Controls.Add(Me._pnlTopBase_Toolbars_Dock_Area_Left)
        Me.pnlTopBase.Controls.Add(Me._pnlTopBase_Toolbars_Dock_Area_Right)
        Me.pnlTopBase.Controls.Add(Me._pnlTopBase_Toolbars_Dock_Area_Top)
        Me.pnlTopBase.Controls.Add(Me._pnlTopBase_Toolbars_Dock_Area_Bottom)
        Me.pnlTopBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopBase.Name = "pnlTopBase"
        Me.pnlTopBase.Size = New System.Drawing.Size(442, 192)
        Me.pnlTopBase.TabIndex = 0
        '
        'ugbReceiptInfo
        '
        Me.ugbReceiptInfo.Controls.Add(Me.pnlAssignedToInformation)
        Me.ugbReceiptInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbReceiptInfo.HeaderAppearance = Appearance1
        Me.ugbReceiptInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbReceiptInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbReceiptInfo.Location = New System.Drawing.Point(0, 28)
        Me.ugbReceiptInfo.Name = "ugbReceiptInfo"
        Me.ugbReceiptInfo.Size = New System.Drawing.Size(442, 164)
        Me.ugbReceiptInfo.TabIndex = 39
        Me.ugbReceiptInfo.Text = "Receipt Information"
        Me.ugbReceiptInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlAssignedToInformation
        '
        Me.pnlAssignedToInformation.Controls.Add(Me.Label3)
        Me.pnlAssignedToInformation.Controls.Add(Me.radPosted)
        Me.pnlAssignedToInformation.Controls.Add(Me.radPending)
        Me.pnlAssignedToInformation.Controls.Add(Me.lblReceiptTotal)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label5)
        Me.pnlAssignedToInformation.Controls.Add(Me.lblBondTotal)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label2)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label1)
        Me.pnlAssignedToInformation.Controls.Add(Me.cboReceipts)
        Me.pnlAssignedToInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAssignedToInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlAssignedToInformation.Name = "pnlAssignedToInformation"
        Me.pnlAssignedToInformation.Size = New System.Drawing.Size(436, 140)
        Me.pnlAssignedToInformation.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Transaction Type"
        '
        'radPosted
        '
        Me.radPosted.AutoSize = True
        Me.radPosted.Location = New System.Drawing.Point(241, 13)
        Me.radPosted.Name = "radPosted"
        Me.radPosted.Size = New System.Drawing.Size(58, 17)
        Me.radPosted.TabIndex = 7
        Me.radPosted.TabStop = True
        Me.radPosted.Text = "Posted"
        Me.radPosted.UseVisualStyleBackColor = True
        '
        'radPending
        '
        Me.radPending.AutoSize = True
        Me.radPending.Location = New System.Drawing.Point(131, 13)
        Me.radPending.Name = "radPending"
        Me.radPending.Size = New System.Drawing.Size(64, 17)
        Me.radPending.TabIndex = 6
        Me.radPending.TabStop = True
        Me.radPending.Text = "Pending"
        Me.radPending.UseVisualStyleBackColor = True
        '
        'lblReceiptTotal
        '
        Me.lblReceiptTotal.AutoSize = True
        Me.lblReceiptTotal.Location = New System.Drawing.Point(202, 71)
        Me.lblReceiptTotal.Name = "lblReceiptTotal"
        Me.lblReceiptTotal.Size = New System.Drawing.Size(80, 13)
        Me.lblReceiptTotal.TabIndex = 5
        Me.lblReceiptTotal.Text = "ReceiptAmount"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Receipt Total Amount Available:"
        '
        'lblBondTotal
        '
        Me.lblBondTotal.AutoSize = True
        Me.lblBondTotal.Location = New System.Drawing.Point(202, 95)
        Me.lblBondTotal.Name = "lblBondTotal"
        Me.lblBondTotal.Size = New System.Drawing.Size(103, 13)
        Me.lblBondTotal.TabIndex = 3
        Me.lblBondTotal.Text = "SelectedBondsTotal"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(111, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Bond Total:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Receipt ID"
        '
        'cboReceipts
        '
        Me.cboReceipts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboReceipts.FormattingEnabled = True
        Me.cboReceipts.Location = New System.Drawing.Point(73, 39)
        Me.cboReceipts.Name = "cboReceipts"
        Me.cboReceipts.Size = New System.Drawing.Size(349, 21)
        Me.cboReceipts.TabIndex = 0
        '
        '_pnlTopBase_Toolbars_Dock_Area_Left
        '
        Me._pnlTopBase_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlTopBase_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlTopBase_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlTopBase_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlTopBase_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlTopBase_Toolbars_Dock_Area_Left.Name = "_pnlTopBase_Toolbars_Dock_Area_Left"
        Me._pnlTopBase_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 164)
        Me._pnlTopBase_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmTrans
        '
        'utmTrans
        '
        Me.utmTrans.DesignerFlags = 1
        Me.utmTrans.DockWithinContainer = Me.pnlTopBase
        Me.utmTrans.ShowQuickCustomizeButton = False
        Me.utmTrans.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
        UltraToolbar1.Text = "utbTrans"
        Me.utmTrans.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmTrans.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance3.BackColor = System.Drawing.Color.AliceBlue
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Verdana"
        Appearance3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.utmTrans.ToolbarSettings.Appearance = Appearance3
        Me.utmTrans.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmTrans.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance10.Image = My.Resources.Resources.Check_32
        ButtonTool5.SharedPropsInternal.AppearancesLarge.Appearance = Appearance10
        Appearance6.Image = My.Resources.Resources.Check_16
        ButtonTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool5.SharedPropsInternal.Caption = "Post"
        Appearance12.Image = My.Resources.Resources.Scanner_32
        ButtonTool3.SharedPropsInternal.AppearancesLarge.Appearance = Appearance12
        Appearance11.Image = My.Resources.Resources.Scanner_16
        ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        ButtonTool3.SharedPropsInternal.Caption = "Images"
        ButtonTool3.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.utmTrans.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool5, ButtonTool3})
        '
        '_pnlTopBase_Toolbars_Dock_Area_Right
        '
        Me._pnlTopBase_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlTopBase_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlTopBase_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlTopBase_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlTopBase_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(442, 28)
        Me._pnlTopBase_Toolbars_Dock_Area_Right.Name = "_pnlTopBase_Toolbars_Dock_Area_Right"
        Me._pnlTopBase_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 164)
        Me._pnlTopBase_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmTrans
        '
        '_pnlTopBase_Toolbars_Dock_Area_Top
        '
        Me._pnlTopBase_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlTopBase_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlTopBase_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlTopBase_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlTopBase_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlTopBase_Toolbars_Dock_Area_Top.Name = "_pnlTopBase_Toolbars_Dock_Area_Top"
        Me._pnlTopBase_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(442, 28)
        Me._pnlTopBase_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmTrans
        '
        '_pnlTopBase_Toolbars_Dock_Area_Bottom
        '
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 192)
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom.Name = "_pnlTopBase_Toolbars_Dock_Area_Bottom"
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(442, 0)
        Me._pnlTopBase_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmTrans
        '
        '_Panel1_Toolbars_Dock_Area_Left
        '
        Me._Panel1_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel1_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel1_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Panel1_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel1_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._Panel1_Toolbars_Dock_Area_Left.Name = "_Panel1_Toolbars_Dock_Area_Left"
        Me._Panel1_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 192)
        '
        '_Panel1_Toolbars_Dock_Area_Right
        '
        Me._Panel1_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel1_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel1_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Panel1_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel1_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(442, 0)
        Me._Panel1_Toolbars_Dock_Area_Right.Name = "_Panel1_Toolbars_Dock_Area_Right"
        Me._Panel1_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 192)
        '
        '_Panel1_Toolbars_Dock_Area_Top
        '
        Me._Panel1_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel1_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel1_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Panel1_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel1_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._Panel1_Toolbars_Dock_Area_Top.Name = "_Panel1_Toolbars_Dock_Area_Top"
        Me._Panel1_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(442, 0)
        '
        '_Panel1_Toolbars_Dock_Area_Bottom
        '
        Me._Panel1_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel1_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel1_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Panel1_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel1_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 192)
        Me._Panel1_Toolbars_Dock_Area_Bottom.Name = "_Panel1_Toolbars_Dock_Area_Bottom"
        Me._Panel1_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(442, 0)
        '
        'pnlBottomBase
        '
        Me.pnlBottomBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBottomBase.Controls.Add(Me.fg)
        Me.pnlBottomBase.Controls.Add(Me.pnlButtons)
        Me.pnlBottomBase.Controls.Add(Me._pnlBottomBase_Toolbars_Dock_Area_Left)
        Me.pnlBottomBase.Controls.Add(Me._pnlBottomBase_Toolbars_Dock_Area_Right)
        Me.pnlBottomBase.Controls.Add(Me._pnlBottomBase_Toolbars_Dock_Area_Top)
        Me.pnlBottomBase.Controls.Add(Me._pnlBottomBase_Toolbars_Dock_Area_Bottom)
        Me.pnlBottomBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottomBase.Location = New System.Drawing.Point(0, 1)
        Me.pnlBottomBase.Name = "pnlBottomBase"
        Me.pnlBottomBase.Size = New System.Drawing.Size(442, 359)
        Me.pnlBottomBase.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 28)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.ShowCursor = True
        Me.fg.ShowSort = False
        Me.fg.Size = New System.Drawing.Size(442, 292)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 8
        '
        'pnlButtons
        '
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 320)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(442, 39)
        Me.pnlButtons.TabIndex = 9
        '
        '_pnlBottomBase_Toolbars_Dock_Area_Left
        '
        Me._pnlBottomBase_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBottomBase_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBottomBase_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlBottomBase_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBottomBase_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlBottomBase_Toolbars_Dock_Area_Left.Name = "_pnlBottomBase_Toolbars_Dock_Area_Left"
        Me._pnlBottomBase_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 331)
        Me._pnlBottomBase_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmBonds
        '
        'utmBonds
        '
        Me.utmBonds.DesignerFlags = 1
        Me.utmBonds.DockWithinContainer = Me.pnlBottomBase
        Me.utmBonds.ShowQuickCustomizeButton = False
        Me.utmBonds.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        UltraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool6, ButtonTool7, ButtonTool4})
        UltraToolbar2.Text = "utbBonds"
        Me.utmBonds.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar2})
        Me.utmBonds.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.Color.AliceBlue
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Verdana"
        Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.utmBonds.ToolbarSettings.Appearance = Appearance4
        Me.utmBonds.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmBonds.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance8.Image = My.Resources.Resources.Delete_32
        ButtonTool14.SharedPropsInternal.AppearancesLarge.Appearance = Appearance8
        Appearance7.Image = My.Resources.Resources.Delete_16
        ButtonTool14.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool14.SharedPropsInternal.Caption = "Remove Bond"
        Appearance18.Image = My.Resources.Resources.Add_32
        ButtonTool8.SharedPropsInternal.AppearancesLarge.Appearance = Appearance18
        Appearance17.Image = My.Resources.Resources.Add_16
        ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool8.SharedPropsInternal.Caption = "Add Bond"
        Appearance20.Image = My.Resources.Resources.Stock_Certificate_32
        ButtonTool9.SharedPropsInternal.AppearancesLarge.Appearance = Appearance20
        Appearance19.Image = My.Resources.Resources.Stock_Certificate_16
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        ButtonTool9.SharedPropsInternal.Caption = "Assign To Case"
        Me.utmBonds.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool14, ButtonTool8, ButtonTool9})
        '
        '_pnlBottomBase_Toolbars_Dock_Area_Right
        '
        Me._pnlBottomBase_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBottomBase_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBottomBase_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlBottomBase_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBottomBase_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(442, 28)
        Me._pnlBottomBase_Toolbars_Dock_Area_Right.Name = "_pnlBottomBase_Toolbars_Dock_Area_Right"
        Me._pnlBottomBase_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 331)
        Me._pnlBottomBase_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmBonds
        '
        '_pnlBottomBase_Toolbars_Dock_Area_Top
        '
        Me._pnlBottomBase_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBottomBase_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBottomBase_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlBottomBase_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBottomBase_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlBottomBase_Toolbars_Dock_Area_Top.Name = "_pnlBottomBase_Toolbars_Dock_Area_Top"
        Me._pnlBottomBase_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(442, 28)
        Me._pnlBottomBase_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmBonds
        '
        '_pnlBottomBase_Toolbars_Dock_Area_Bottom
        '
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 359)
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom.Name = "_pnlBottomBase_Toolbars_Dock_Area_Bottom"
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(442, 0)
        Me._pnlBottomBase_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmBonds
        '
        'pnlCaseBondControl
        '
        Me.pnlCaseBondControl.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlCaseBondControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseBondControl.Location = New System.Drawing.Point(1, 1)
        Me.pnlCaseBondControl.Name = "pnlCaseBondControl"
        Me.pnlCaseBondControl.Size = New System.Drawing.Size(447, 555)
        Me.pnlCaseBondControl.TabIndex = 0
        '
        'frmIssuedBonds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(897, 559)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmIssuedBonds"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Issued Bonds"
        Me.pnlBase.ResumeLayout(False)
        Me.scMainCaseBondControl.Panel1.ResumeLayout(False)
        Me.scMainCaseBondControl.Panel2.ResumeLayout(False)
        Me.scMainCaseBondControl.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.pnlTopBase.ResumeLayout(False)
        CType(Me.ugbReceiptInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbReceiptInfo.ResumeLayout(False)
        Me.pnlAssignedToInformation.ResumeLayout(False)
        Me.pnlAssignedToInformation.PerformLayout()
        CType(Me.utmTrans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottomBase.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlTopBase As System.Windows.Forms.Panel
    Friend WithEvents pnlBottomBase As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ugbReceiptInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlAssignedToInformation As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboReceipts As System.Windows.Forms.ComboBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lblReceiptTotal As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblBondTotal As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents scMainCaseBondControl As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlCaseBondControl As System.Windows.Forms.Panel
    Friend WithEvents _pnlTopBase_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmTrans As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlTopBase_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlTopBase_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlTopBase_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBottomBase_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmBonds As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlBottomBase_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBottomBase_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBottomBase_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents radPosted As System.Windows.Forms.RadioButton
    Friend WithEvents radPending As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _Panel1_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel1_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel1_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel1_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
End Class
