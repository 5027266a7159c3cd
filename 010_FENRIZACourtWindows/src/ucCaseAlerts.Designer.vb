<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseAlerts
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            DisposeToolbars(utmMain)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseAlerts))
        Dim utbAlert As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbAlert")
        Dim AddAlert As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddAlert")
        Dim DeleteAlert As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteAlert")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim AddAlert1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddAlert")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DeleteAlert1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteAlert")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.fgAlerts = New C1.Win.C1FlexGrid.C1FlexGrid
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.pnlBase.SuspendLayout()
        CType(Me.fgAlerts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.fgAlerts)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 28)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(665, 204)
        Me.pnlBase.TabIndex = 0
        '
        'fgAlerts
        '
        Me.fgAlerts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgAlerts.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgAlerts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgAlerts.ColumnInfo = resources.GetString("fgAlerts.ColumnInfo")
        Me.fgAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgAlerts.ExtendLastCol = True
        Me.fgAlerts.Location = New System.Drawing.Point(0, 0)
        Me.fgAlerts.Name = "fgAlerts"
        Me.fgAlerts.Rows.Count = 2
        Me.fgAlerts.Rows.DefaultSize = 17
        Me.fgAlerts.Rows.MinSize = 20
        Me.fgAlerts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgAlerts.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgAlerts.Size = New System.Drawing.Size(665, 204)
        Me.fgAlerts.StyleInfo = resources.GetString("fgAlerts.StyleInfo")
        Me.fgAlerts.TabIndex = 8
        '
        '_ucCaseAlerts_Toolbars_Dock_Area_Left
        '
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(1, 28)
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left.Name = "_ucCaseAlerts_Toolbars_Dock_Area_Left"
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 204)
        Me._ucCaseAlerts_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucCaseAlerts_Toolbars_Dock_Area_Right
        '
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(666, 28)
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right.Name = "_ucCaseAlerts_Toolbars_Dock_Area_Right"
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 204)
        Me._ucCaseAlerts_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucCaseAlerts_Toolbars_Dock_Area_Top
        '
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(1, 1)
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top.Name = "_ucCaseAlerts_Toolbars_Dock_Area_Top"
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(665, 27)
        Me._ucCaseAlerts_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucCaseAlerts_Toolbars_Dock_Area_Bottom
        '
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(1, 232)
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom.Name = "_ucCaseAlerts_Toolbars_Dock_Area_Bottom"
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(665, 0)
        Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.SettingsKey = "ucCaseAlerts.utmMain"
        utbAlert.DockedColumn = 0
        utbAlert.DockedRow = 0
        utbAlert.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {AddAlert, DeleteAlert})
        utbAlert.Text = "utbAlert"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {utbAlert})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance7.BackColor = System.Drawing.Color.AliceBlue
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.VertLeftDark
        Me.utmMain.ToolbarSettings.Appearance = Appearance7
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance8.Image = My.Resources.Resources.Add_32
        AddAlert1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance8
        Appearance9.Image = My.Resources.Resources.Add_16
        AddAlert1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance9
        AddAlert1.SharedPropsInternal.Caption = "Add Alert"
        Appearance12.Image = My.Resources.Resources.Delete_32
        DeleteAlert1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance12
        Appearance11.Image = My.Resources.Resources.Delete_16
        DeleteAlert1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        DeleteAlert1.SharedPropsInternal.Caption = "Delete Alert"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {AddAlert1, DeleteAlert1})
        '
        'ucCaseAlerts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._ucCaseAlerts_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucCaseAlerts_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucCaseAlerts_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._ucCaseAlerts_Toolbars_Dock_Area_Top)
        Me.Name = "ucCaseAlerts"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(667, 233)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fgAlerts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents fgAlerts As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Private WithEvents _ucCaseAlerts_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _ucCaseAlerts_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _ucCaseAlerts_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents _ucCaseAlerts_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
