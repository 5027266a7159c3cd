<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCreateChecks
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            DisposeToolbars(Me.utmMain)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCreateChecks))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CreateChecks")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CreateChecks")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.fgDisburse = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.cdbEndDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.cdbStartDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboCheckAccountFilter = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnMonthYear = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._ucCreateChecks_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucCreateChecks_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCreateChecks_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        CType(Me.fgDisburse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.fgDisburse)
        Me.pnlBase.Controls.Add(Me.Panel1)
        Me.pnlBase.Controls.Add(Me.Splitter1)
        Me.pnlBase.Controls.Add(Me.fg)
        Me.pnlBase.Controls.Add(Me.pnlTop)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 28)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1024, 559)
        Me.pnlBase.TabIndex = 0
        '
        'fgDisburse
        '
        Me.fgDisburse.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDisburse.AllowFiltering = True
        Me.fgDisburse.BackColor = System.Drawing.Color.AliceBlue
        Me.fgDisburse.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgDisburse.ColumnInfo = resources.GetString("fgDisburse.ColumnInfo")
        Me.fgDisburse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDisburse.ExtendLastCol = True
        Me.fgDisburse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgDisburse.Location = New System.Drawing.Point(0, 340)
        Me.fgDisburse.Name = "fgDisburse"
        Me.fgDisburse.Rows.Count = 3
        Me.fgDisburse.Rows.DefaultSize = 19
        Me.fgDisburse.Rows.MinSize = 20
        Me.fgDisburse.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDisburse.Size = New System.Drawing.Size(1024, 219)
        Me.fgDisburse.StyleInfo = resources.GetString("fgDisburse.StyleInfo")
        Me.fgDisburse.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 314)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 26)
        Me.Panel1.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Disbursements"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 311)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1024, 3)
        Me.Splitter1.TabIndex = 8
        Me.Splitter1.TabStop = False
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowFiltering = True
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Top
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.Location = New System.Drawing.Point(0, 34)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(1024, 277)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 5
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.Label5)
        Me.pnlTop.Controls.Add(Me.cdbEndDate)
        Me.pnlTop.Controls.Add(Me.cdbStartDate)
        Me.pnlTop.Controls.Add(Me.Label4)
        Me.pnlTop.Controls.Add(Me.cboCheckAccountFilter)
        Me.pnlTop.Controls.Add(Me.Label3)
        Me.pnlTop.Controls.Add(Me.btnMonthYear)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1024, 34)
        Me.pnlTop.TabIndex = 0
        '
        'cdbEndDate
        '
        Me.cdbEndDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbEndDate.IsInFrmScanBatch = False
        Me.cdbEndDate.Location = New System.Drawing.Point(399, 6)
        Me.cdbEndDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbEndDate.MinDate = New Date(CType(0, Long))
        Me.cdbEndDate.Name = "cdbEndDate"
        Me.cdbEndDate.Size = New System.Drawing.Size(100, 20)
        Me.cdbEndDate.TabIndex = 6
        Me.cdbEndDate.Value = New Date(CType(0, Long))
        '
        'cdbStartDate
        '
        Me.cdbStartDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbStartDate.IsInFrmScanBatch = False
        Me.cdbStartDate.Location = New System.Drawing.Point(235, 6)
        Me.cdbStartDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbStartDate.MinDate = New Date(CType(0, Long))
        Me.cdbStartDate.Name = "cdbStartDate"
        Me.cdbStartDate.Size = New System.Drawing.Size(100, 20)
        Me.cdbStartDate.TabIndex = 5
        Me.cdbStartDate.Value = New Date(CType(0, Long))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(505, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "CheckAccountFilter"
        '
        'cboCheckAccountFilter
        '
        Me.cboCheckAccountFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCheckAccountFilter.FormattingEnabled = True
        Me.cboCheckAccountFilter.Location = New System.Drawing.Point(611, 6)
        Me.cboCheckAccountFilter.Name = "cboCheckAccountFilter"
        Me.cboCheckAccountFilter.Size = New System.Drawing.Size(275, 21)
        Me.cboCheckAccountFilter.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(174, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Start Date"
        '
        'btnMonthYear
        '
        Me.btnMonthYear.Location = New System.Drawing.Point(77, 5)
        Me.btnMonthYear.Name = "btnMonthYear"
        Me.btnMonthYear.Size = New System.Drawing.Size(101, 23)
        Me.btnMonthYear.TabIndex = 1
        Me.btnMonthYear.Text = "OCTOBER  2013"
        Me.btnMonthYear.UseVisualStyleBackColor = True
        Me.btnMonthYear.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Agencies"
        '
        '_ucCreateChecks_Toolbars_Dock_Area_Left
        '
        Me._ucCreateChecks_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCreateChecks_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCreateChecks_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucCreateChecks_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCreateChecks_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._ucCreateChecks_Toolbars_Dock_Area_Left.Name = "_ucCreateChecks_Toolbars_Dock_Area_Left"
        Me._ucCreateChecks_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 559)
        Me._ucCreateChecks_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.LockToolbars = True
        Me.utmMain.MdiMergeable = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, PopupMenuTool1, ButtonTool2})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar1.Text = "utbMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance3.Image = My.Resources.Resources.Check_32
        ButtonTool3.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3
        Appearance4.Image = My.Resources.Resources.Check_16
        ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool3.SharedPropsInternal.Caption = "Select All"
        ButtonTool3.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance1.Image = My.Resources.Resources.Printer_32
        PopupMenuTool2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance1
        Appearance2.Image = My.Resources.Resources.Printer_16
        PopupMenuTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        PopupMenuTool2.SharedPropsInternal.Caption = "Print"
        PopupMenuTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance5.Image = My.Resources.Resources.Receipt_16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool4.SharedPropsInternal.Caption = "Create Checks"
        ButtonTool4.SharedPropsInternal.CustomizerCaption = "Create Checks For Selected Agencies"
        ButtonTool4.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, PopupMenuTool2, ButtonTool4})
        '
        '_ucCreateChecks_Toolbars_Dock_Area_Right
        '
        Me._ucCreateChecks_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCreateChecks_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCreateChecks_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucCreateChecks_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCreateChecks_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1024, 28)
        Me._ucCreateChecks_Toolbars_Dock_Area_Right.Name = "_ucCreateChecks_Toolbars_Dock_Area_Right"
        Me._ucCreateChecks_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 559)
        Me._ucCreateChecks_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucCreateChecks_Toolbars_Dock_Area_Top
        '
        Me._ucCreateChecks_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCreateChecks_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCreateChecks_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucCreateChecks_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCreateChecks_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucCreateChecks_Toolbars_Dock_Area_Top.Name = "_ucCreateChecks_Toolbars_Dock_Area_Top"
        Me._ucCreateChecks_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1024, 28)
        Me._ucCreateChecks_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucCreateChecks_Toolbars_Dock_Area_Bottom
        '
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 587)
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom.Name = "_ucCreateChecks_Toolbars_Dock_Area_Bottom"
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1024, 0)
        Me._ucCreateChecks_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(341, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "End Date"
        '
        'ucCreateChecks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._ucCreateChecks_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucCreateChecks_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucCreateChecks_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._ucCreateChecks_Toolbars_Dock_Area_Top)
        Me.Name = "ucCreateChecks"
        Me.Size = New System.Drawing.Size(1024, 587)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fgDisburse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents fgDisburse As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnMonthYear As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCheckAccountFilter As System.Windows.Forms.ComboBox
    Friend WithEvents _ucCreateChecks_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCreateChecks_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCreateChecks_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCreateChecks_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents cdbEndDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents cdbStartDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
