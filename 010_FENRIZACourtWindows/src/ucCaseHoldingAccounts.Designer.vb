<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseHoldingAccounts
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            RemoveHandler frmChecks.CheckModified, AddressOf HandleCheckModified
            Me._case = Nothing
            Me.DisposeToolbars(Me.utmMain)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseHoldingAccounts))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CreateCheck")
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CreateCheck")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Me.ucCaseHoldingAccounts_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.ucCaseHoldingAccounts_Fill_Panel.ClientArea.SuspendLayout()
        Me.ucCaseHoldingAccounts_Fill_Panel.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ucCaseHoldingAccounts_Fill_Panel
        '
        '
        'ucCaseHoldingAccounts_Fill_Panel.ClientArea
        '
        Me.ucCaseHoldingAccounts_Fill_Panel.ClientArea.Controls.Add(Me.pnlBase)
        Me.ucCaseHoldingAccounts_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ucCaseHoldingAccounts_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucCaseHoldingAccounts_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.ucCaseHoldingAccounts_Fill_Panel.Name = "ucCaseHoldingAccounts_Fill_Panel"
        Me.ucCaseHoldingAccounts_Fill_Panel.Size = New System.Drawing.Size(984, 522)
        Me.ucCaseHoldingAccounts_Fill_Panel.TabIndex = 0
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.fg)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(984, 522)
        Me.pnlBase.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(984, 522)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 6
        '
        '_ucCaseHoldingAccounts_Toolbars_Dock_Area_Left
        '
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left.Name = "_ucCaseHoldingAccounts_Toolbars_Dock_Area_Left"
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 522)
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucCaseHoldingAccounts_Toolbars_Dock_Area_Right
        '
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(984, 28)
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right.Name = "_ucCaseHoldingAccounts_Toolbars_Dock_Area_Right"
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 522)
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucCaseHoldingAccounts_Toolbars_Dock_Area_Top
        '
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top.Name = "_ucCaseHoldingAccounts_Toolbars_Dock_Area_Top"
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(984, 28)
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom
        '
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 550)
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom.Name = "_ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom"
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(984, 0)
        Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        PopupMenuTool7.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, PopupMenuTool7})
        UltraToolbar1.Text = "utbMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.VerticalDots
        Appearance8.Image = My.Resources.Resources.Sign_Dollar_Green
        ButtonTool2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance8
        Appearance7.Image = My.Resources.Resources.Sign_Dollar___Green_16
        ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool2.SharedPropsInternal.Caption = "Create Check"
        ButtonTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        PopupMenuTool1.SharedPropsInternal.Caption = "Print"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, PopupMenuTool1})
        '
        'ucCaseHoldingAccounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ucCaseHoldingAccounts_Fill_Panel)
        Me.Controls.Add(Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucCaseHoldingAccounts"
        Me.Size = New System.Drawing.Size(984, 550)
        Me.ucCaseHoldingAccounts_Fill_Panel.ClientArea.ResumeLayout(False)
        Me.ucCaseHoldingAccounts_Fill_Panel.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents ucCaseHoldingAccounts_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents _ucCaseHoldingAccounts_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseHoldingAccounts_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseHoldingAccounts_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseHoldingAccounts_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid

End Class
