<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseDocketGridControl2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DockAreaPane2 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedRight, New System.Guid("0e105c72-6e3d-420b-9824-da45cb9bd2c6"))
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("575fb5e8-3a6d-4fc1-9754-12a9dae772ac"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("0e105c72-6e3d-420b-9824-da45cb9bd2c6"), -1)
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar3 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbDockets")
        Me.pnlGridControl = New System.Windows.Forms.Panel
        Me.pnlImageControl = New System.Windows.Forms.Panel
        Me.udmDockets = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._ucCaseDocketGridControl2UnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._ucCaseDocketGridControl2UnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._ucCaseDocketGridControl2AutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl
        Me.WindowDockingArea1 = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me.DockableWindow1 = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.utmDockets = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.pnlMain_Fill_Panel = New System.Windows.Forms.Panel
        Me._pnlGridControl_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlGridControl_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlGridControl_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlGridControl.SuspendLayout()
        CType(Me.udmDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WindowDockingArea1.SuspendLayout()
        Me.DockableWindow1.SuspendLayout()
        CType(Me.utmDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlGridControl
        '
        Me.pnlGridControl.Controls.Add(Me.pnlMain_Fill_Panel)
        Me.pnlGridControl.Controls.Add(Me._pnlGridControl_Toolbars_Dock_Area_Left)
        Me.pnlGridControl.Controls.Add(Me._pnlGridControl_Toolbars_Dock_Area_Right)
        Me.pnlGridControl.Controls.Add(Me._pnlGridControl_Toolbars_Dock_Area_Top)
        Me.pnlGridControl.Controls.Add(Me._pnlGridControl_Toolbars_Dock_Area_Bottom)
        Me.pnlGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGridControl.Location = New System.Drawing.Point(0, 0)
        Me.pnlGridControl.Name = "pnlGridControl"
        Me.pnlGridControl.Size = New System.Drawing.Size(415, 408)
        Me.pnlGridControl.TabIndex = 1
        '
        'pnlImageControl
        '
        Me.pnlImageControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlImageControl.Location = New System.Drawing.Point(0, 29)
        Me.pnlImageControl.Name = "pnlImageControl"
        Me.pnlImageControl.Size = New System.Drawing.Size(627, 379)
        Me.pnlImageControl.TabIndex = 2
        '
        'udmDockets
        '
        Appearance2.FontData.Name = "Microsoft Sans Serif"
        Me.udmDockets.DefaultPaneSettings.Appearance = Appearance2
        DockAreaPane2.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.Default
        DockableControlPane1.Control = Me.pnlImageControl
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(413, 0, 634, 408)
        DockableControlPane1.Settings.AllowClose = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane1.Settings.AllowMaximize = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane1.Settings.AllowMinimize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance34.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance34.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance34.FontData.BoldAsString = "True"
        Appearance34.FontData.Name = "Verdana"
        Appearance34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        DockableControlPane1.Settings.Appearance = Appearance34
        DockableControlPane1.Settings.BorderStyleCaption = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance35.BorderColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(255, Byte), Integer))
        DockableControlPane1.Settings.CaptionAppearance = Appearance35
        DockableControlPane1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinDock.CaptionGrabHandleStyle.ClientArea
        DockableControlPane1.Size = New System.Drawing.Size(100, 100)
        DockableControlPane1.Text = "Images"
        DockAreaPane2.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1})
        DockAreaPane2.Size = New System.Drawing.Size(627, 408)
        Me.udmDockets.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane2})
        Me.udmDockets.HostControl = Me
        Me.udmDockets.ShowCloseButton = False
        Me.udmDockets.ShowPinButton = False
        Appearance31.BorderColor = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.udmDockets.SplitterBarAppearance = Appearance31
        Me.udmDockets.WindowStyle = Infragistics.Win.UltraWinDock.WindowStyle.SquareEdge
        '
        '_ucCaseDocketGridControl2UnpinnedTabAreaLeft
        '
        Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft.Name = "_ucCaseDocketGridControl2UnpinnedTabAreaLeft"
        Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft.Owner = Me.udmDockets
        Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft.Size = New System.Drawing.Size(0, 408)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft.TabIndex = 3
        '
        '_ucCaseDocketGridControl2UnpinnedTabAreaRight
        '
        Me._ucCaseDocketGridControl2UnpinnedTabAreaRight.Dock = System.Windows.Forms.DockStyle.Right
        Me._ucCaseDocketGridControl2UnpinnedTabAreaRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControl2UnpinnedTabAreaRight.Location = New System.Drawing.Point(1047, 0)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaRight.Name = "_ucCaseDocketGridControl2UnpinnedTabAreaRight"
        Me._ucCaseDocketGridControl2UnpinnedTabAreaRight.Owner = Me.udmDockets
        Me._ucCaseDocketGridControl2UnpinnedTabAreaRight.Size = New System.Drawing.Size(0, 408)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaRight.TabIndex = 4
        '
        '_ucCaseDocketGridControl2UnpinnedTabAreaTop
        '
        Me._ucCaseDocketGridControl2UnpinnedTabAreaTop.Dock = System.Windows.Forms.DockStyle.Top
        Me._ucCaseDocketGridControl2UnpinnedTabAreaTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControl2UnpinnedTabAreaTop.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaTop.Name = "_ucCaseDocketGridControl2UnpinnedTabAreaTop"
        Me._ucCaseDocketGridControl2UnpinnedTabAreaTop.Owner = Me.udmDockets
        Me._ucCaseDocketGridControl2UnpinnedTabAreaTop.Size = New System.Drawing.Size(1047, 0)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaTop.TabIndex = 5
        '
        '_ucCaseDocketGridControl2UnpinnedTabAreaBottom
        '
        Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom.Location = New System.Drawing.Point(0, 408)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom.Name = "_ucCaseDocketGridControl2UnpinnedTabAreaBottom"
        Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom.Owner = Me.udmDockets
        Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom.Size = New System.Drawing.Size(1047, 0)
        Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom.TabIndex = 6
        '
        '_ucCaseDocketGridControl2AutoHideControl
        '
        Me._ucCaseDocketGridControl2AutoHideControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._ucCaseDocketGridControl2AutoHideControl.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseDocketGridControl2AutoHideControl.Name = "_ucCaseDocketGridControl2AutoHideControl"
        Me._ucCaseDocketGridControl2AutoHideControl.Owner = Me.udmDockets
        Me._ucCaseDocketGridControl2AutoHideControl.Size = New System.Drawing.Size(0, 0)
        Me._ucCaseDocketGridControl2AutoHideControl.TabIndex = 7
        '
        'WindowDockingArea1
        '
        Me.WindowDockingArea1.Controls.Add(Me.DockableWindow1)
        Me.WindowDockingArea1.Dock = System.Windows.Forms.DockStyle.Right
        Me.WindowDockingArea1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowDockingArea1.Location = New System.Drawing.Point(415, 0)
        Me.WindowDockingArea1.Name = "WindowDockingArea1"
        Me.WindowDockingArea1.Owner = Me.udmDockets
        Me.WindowDockingArea1.Size = New System.Drawing.Size(632, 408)
        Me.WindowDockingArea1.TabIndex = 8
        '
        'DockableWindow1
        '
        Me.DockableWindow1.Controls.Add(Me.pnlImageControl)
        Me.DockableWindow1.Location = New System.Drawing.Point(5, 0)
        Me.DockableWindow1.Name = "DockableWindow1"
        Me.DockableWindow1.Owner = Me.udmDockets
        Me.DockableWindow1.Size = New System.Drawing.Size(627, 408)
        Me.DockableWindow1.TabIndex = 9
        '
        'utmDockets
        '
        Me.utmDockets.DesignerFlags = 1
        Me.utmDockets.DockWithinContainer = Me.pnlGridControl
        Me.utmDockets.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar3.DockedColumn = 0
        UltraToolbar3.DockedRow = 0
        UltraToolbar3.Text = "utbDockets"
        Me.utmDockets.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar3})
        Me.utmDockets.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmDockets.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmDockets.ToolbarSettings.ShowToolTips = Infragistics.Win.DefaultableBoolean.[True]
        '
        'pnlMain_Fill_Panel
        '
        Me.pnlMain_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlMain_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain_Fill_Panel.Location = New System.Drawing.Point(0, 20)
        Me.pnlMain_Fill_Panel.Name = "pnlMain_Fill_Panel"
        Me.pnlMain_Fill_Panel.Size = New System.Drawing.Size(415, 388)
        Me.pnlMain_Fill_Panel.TabIndex = 0
        '
        '_pnlGridControl_Toolbars_Dock_Area_Left
        '
        Me._pnlGridControl_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlGridControl_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlGridControl_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlGridControl_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlGridControl_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 20)
        Me._pnlGridControl_Toolbars_Dock_Area_Left.Name = "_pnlGridControl_Toolbars_Dock_Area_Left"
        Me._pnlGridControl_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 388)
        Me._pnlGridControl_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmDockets
        '
        '_pnlGridControl_Toolbars_Dock_Area_Right
        '
        Me._pnlGridControl_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlGridControl_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlGridControl_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlGridControl_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlGridControl_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(415, 20)
        Me._pnlGridControl_Toolbars_Dock_Area_Right.Name = "_pnlGridControl_Toolbars_Dock_Area_Right"
        Me._pnlGridControl_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 388)
        Me._pnlGridControl_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmDockets
        '
        '_pnlGridControl_Toolbars_Dock_Area_Top
        '
        Me._pnlGridControl_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlGridControl_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlGridControl_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlGridControl_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlGridControl_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlGridControl_Toolbars_Dock_Area_Top.Name = "_pnlGridControl_Toolbars_Dock_Area_Top"
        Me._pnlGridControl_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(415, 20)
        Me._pnlGridControl_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmDockets
        '
        '_pnlGridControl_Toolbars_Dock_Area_Bottom
        '
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 408)
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom.Name = "_pnlGridControl_Toolbars_Dock_Area_Bottom"
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(415, 0)
        Me._pnlGridControl_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmDockets
        '
        'ucCaseDocketGridControl2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlGridControl)
        Me.Controls.Add(Me._ucCaseDocketGridControl2AutoHideControl)
        Me.Controls.Add(Me._ucCaseDocketGridControl2UnpinnedTabAreaLeft)
        Me.Controls.Add(Me._ucCaseDocketGridControl2UnpinnedTabAreaTop)
        Me.Controls.Add(Me._ucCaseDocketGridControl2UnpinnedTabAreaBottom)
        Me.Controls.Add(Me._ucCaseDocketGridControl2UnpinnedTabAreaRight)
        Me.Controls.Add(Me.WindowDockingArea1)
        Me.Name = "ucCaseDocketGridControl2"
        Me.Size = New System.Drawing.Size(1047, 408)
        Me.pnlGridControl.ResumeLayout(False)
        CType(Me.udmDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WindowDockingArea1.ResumeLayout(False)
        Me.DockableWindow1.ResumeLayout(False)
        CType(Me.utmDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlGridControl As System.Windows.Forms.Panel
    Friend WithEvents pnlImageControl As System.Windows.Forms.Panel
    Friend WithEvents udmDockets As Infragistics.Win.UltraWinDock.UltraDockManager
    Friend WithEvents _ucCaseDocketGridControl2AutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
    Friend WithEvents _ucCaseDocketGridControl2UnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _ucCaseDocketGridControl2UnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _ucCaseDocketGridControl2UnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _ucCaseDocketGridControl2UnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents WindowDockingArea1 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow1 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents pnlMain_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _pnlGridControl_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmDockets As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlGridControl_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlGridControl_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlGridControl_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
