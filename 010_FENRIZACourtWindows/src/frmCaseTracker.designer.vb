<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaseTracker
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
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("setdefaultlocation")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("deletecase")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("clearlist")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addcase")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removecase")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("setdefaultlocation")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("save")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("clear")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("deletecase")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("clearlist")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaseTracker))
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.frmCaseTracker_Fill_Panel = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlCases = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ugbInOut = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.radOut = New System.Windows.Forms.RadioButton()
        Me.cboToLocation = New System.Windows.Forms.ComboBox()
        Me.radIn = New System.Windows.Forms.RadioButton()
        Me._frmCaseTracker_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmCaseTracker_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmCaseTracker_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmCaseTracker_Fill_Panel.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.pnlCases.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbInOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbInOut.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.MdiMergeable = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.Text = "utmMain"
        ButtonTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3})
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hidden
        Appearance4.Image = My.Resources.Folder_Add_16
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance4
        ButtonTool4.SharedProps.Caption = "Add Case"
        Appearance2.Image = My.Resources.Folder_Delete_16
        ButtonTool5.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool5.SharedProps.Caption = "Remove Case"
        Appearance7.Image = My.Resources.Exit1
        ButtonTool6.SharedProps.AppearancesSmall.Appearance = Appearance7
        ButtonTool6.SharedProps.Caption = "Set Default Location"
        ButtonTool6.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance3.Image = My.Resources.Save_16
        ButtonTool7.SharedProps.AppearancesSmall.Appearance = Appearance3
        ButtonTool7.SharedProps.Caption = "Save"
        Appearance6.Image = My.Resources.Symbol_Refresh_16
        ButtonTool8.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool8.SharedProps.Caption = "Clear"
        Appearance9.Image = My.Resources.Folder_Delete_16
        ButtonTool9.SharedProps.AppearancesSmall.Appearance = Appearance9
        ButtonTool9.SharedProps.Caption = "Remove Case From List "
        Appearance10.Image = My.Resources.charges_clear_sentencing_16
        ButtonTool10.SharedProps.AppearancesSmall.Appearance = Appearance10
        ButtonTool10.SharedProps.Caption = "Clear List"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10})
        '
        'frmCaseTracker_Fill_Panel
        '
        Me.frmCaseTracker_Fill_Panel.Controls.Add(Me.pnlMain)
        Me.frmCaseTracker_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmCaseTracker_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmCaseTracker_Fill_Panel.Location = New System.Drawing.Point(0, 26)
        Me.frmCaseTracker_Fill_Panel.Name = "frmCaseTracker_Fill_Panel"
        Me.frmCaseTracker_Fill_Panel.Size = New System.Drawing.Size(992, 665)
        Me.frmCaseTracker_Fill_Panel.TabIndex = 0
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.UltraGroupBox3)
        Me.pnlMain.Controls.Add(Me.UltraGroupBox2)
        Me.pnlMain.Controls.Add(Me.ugbInOut)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(992, 665)
        Me.pnlMain.TabIndex = 0
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox3.Controls.Add(Me.Panel3)
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Me.UltraGroupBox3.HeaderAppearance = Appearance5
        Me.UltraGroupBox3.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4Thick
        Me.UltraGroupBox3.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox3.Location = New System.Drawing.Point(12, 461)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(965, 192)
        Me.UltraGroupBox3.TabIndex = 9
        Me.UltraGroupBox3.Text = "Comments"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtComments)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel3.Size = New System.Drawing.Size(959, 168)
        Me.Panel3.TabIndex = 0
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComments.Location = New System.Drawing.Point(4, 4)
        Me.txtComments.MaxLength = 255
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtComments.Size = New System.Drawing.Size(951, 160)
        Me.txtComments.TabIndex = 0
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox2.Controls.Add(Me.pnlCases)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.UltraGroupBox2.HeaderAppearance = Appearance1
        Me.UltraGroupBox2.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4Thick
        Me.UltraGroupBox2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox2.Location = New System.Drawing.Point(12, 79)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(965, 376)
        Me.UltraGroupBox2.TabIndex = 8
        Me.UltraGroupBox2.Text = "Case #"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlCases
        '
        Me.pnlCases.Controls.Add(Me.fg)
        Me.pnlCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCases.Location = New System.Drawing.Point(3, 21)
        Me.pnlCases.Name = "pnlCases"
        Me.pnlCases.Size = New System.Drawing.Size(959, 352)
        Me.pnlCases.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 2
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Size = New System.Drawing.Size(959, 352)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 4
        '
        'ugbInOut
        '
        Me.ugbInOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbInOut.Controls.Add(Me.Panel5)
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.Name = "Tahoma"
        Me.ugbInOut.HeaderAppearance = Appearance8
        Me.ugbInOut.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4Thick
        Me.ugbInOut.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbInOut.Location = New System.Drawing.Point(12, 8)
        Me.ugbInOut.Name = "ugbInOut"
        Me.ugbInOut.Size = New System.Drawing.Size(965, 65)
        Me.ugbInOut.TabIndex = 7
        Me.ugbInOut.Text = "Check In / Out / Transfer"
        Me.ugbInOut.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.radOut)
        Me.Panel5.Controls.Add(Me.cboToLocation)
        Me.Panel5.Controls.Add(Me.radIn)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(959, 41)
        Me.Panel5.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(583, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Process"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'radOut
        '
        Me.radOut.AutoSize = True
        Me.radOut.Location = New System.Drawing.Point(97, 12)
        Me.radOut.Name = "radOut"
        Me.radOut.Size = New System.Drawing.Size(66, 17)
        Me.radOut.TabIndex = 1
        Me.radOut.TabStop = True
        Me.radOut.Text = "Send To"
        Me.radOut.UseVisualStyleBackColor = True
        '
        'cboToLocation
        '
        Me.cboToLocation.DisplayMember = "CodeLocationDescription"
        Me.cboToLocation.DropDownHeight = 200
        Me.cboToLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToLocation.FormattingEnabled = True
        Me.cboToLocation.IntegralHeight = False
        Me.cboToLocation.Location = New System.Drawing.Point(169, 11)
        Me.cboToLocation.MaxDropDownItems = 25
        Me.cboToLocation.Name = "cboToLocation"
        Me.cboToLocation.Size = New System.Drawing.Size(408, 21)
        Me.cboToLocation.TabIndex = 10
        Me.cboToLocation.ValueMember = "CaseFileLocationID"
        '
        'radIn
        '
        Me.radIn.AutoSize = True
        Me.radIn.Location = New System.Drawing.Point(13, 12)
        Me.radIn.Name = "radIn"
        Me.radIn.Size = New System.Drawing.Size(68, 17)
        Me.radIn.TabIndex = 0
        Me.radIn.TabStop = True
        Me.radIn.Text = "Check In"
        Me.radIn.UseVisualStyleBackColor = True
        '
        '_frmCaseTracker_Toolbars_Dock_Area_Left
        '
        Me._frmCaseTracker_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCaseTracker_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCaseTracker_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmCaseTracker_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCaseTracker_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 26)
        Me._frmCaseTracker_Toolbars_Dock_Area_Left.Name = "_frmCaseTracker_Toolbars_Dock_Area_Left"
        Me._frmCaseTracker_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 665)
        Me._frmCaseTracker_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmCaseTracker_Toolbars_Dock_Area_Right
        '
        Me._frmCaseTracker_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCaseTracker_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCaseTracker_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmCaseTracker_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCaseTracker_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(992, 26)
        Me._frmCaseTracker_Toolbars_Dock_Area_Right.Name = "_frmCaseTracker_Toolbars_Dock_Area_Right"
        Me._frmCaseTracker_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 665)
        Me._frmCaseTracker_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmCaseTracker_Toolbars_Dock_Area_Top
        '
        Me._frmCaseTracker_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCaseTracker_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCaseTracker_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmCaseTracker_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCaseTracker_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmCaseTracker_Toolbars_Dock_Area_Top.Name = "_frmCaseTracker_Toolbars_Dock_Area_Top"
        Me._frmCaseTracker_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(992, 26)
        Me._frmCaseTracker_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmCaseTracker_Toolbars_Dock_Area_Bottom
        '
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 691)
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom.Name = "_frmCaseTracker_Toolbars_Dock_Area_Bottom"
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(992, 0)
        Me._frmCaseTracker_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'frmCaseTracker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(992, 691)
        Me.Controls.Add(Me.frmCaseTracker_Fill_Panel)
        Me.Controls.Add(Me._frmCaseTracker_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmCaseTracker_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmCaseTracker_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmCaseTracker_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCaseTracker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Case File Tracker"
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmCaseTracker_Fill_Panel.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.pnlCases.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbInOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbInOut.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmCaseTracker_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _frmCaseTracker_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCaseTracker_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCaseTracker_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCaseTracker_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Private WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlCases As System.Windows.Forms.Panel
    Friend WithEvents cboToLocation As System.Windows.Forms.ComboBox
    Private WithEvents ugbInOut As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents radOut As System.Windows.Forms.RadioButton
    Friend WithEvents radIn As System.Windows.Forms.RadioButton
    Private WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Private WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
