Partial Class frmPersonalEventsPartyEditLinks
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPersonalEventsPartyEditLinks))
        Dim ultraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainUltraToolbar")
        Dim buttonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeEditor")
        Dim labelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("CurrentEditor")
        Dim labelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("EditorParty")
        Dim ultraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("EditingUltraToolbar")
        Dim buttonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddPartyCalendarEdit")
        Dim buttonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeletePartyCalendarEdit")
        Dim buttonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddPartyCalendarEdit")
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim buttonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeEditor")
        Dim labelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("CurrentEditor")
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim labelTool4 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("EditorParty")
        Dim appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim buttonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeletePartyCalendarEdit")
        Dim appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel = New System.Windows.Forms.Panel
        Me.MainC1FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.MainUltraToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.SuspendLayout()
        CType(Me.MainC1FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPersonalEventsPartyEditLinks_Fill_Panel
        '
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.Controls.Add(Me.MainC1FlexGrid)
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.Location = New System.Drawing.Point(0, 56)
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.Name = "frmPersonalEventsPartyEditLinks_Fill_Panel"
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.Size = New System.Drawing.Size(810, 658)
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.TabIndex = 0
        '
        'MainC1FlexGrid
        '
        Me.MainC1FlexGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.MainC1FlexGrid.AllowEditing = False
        Me.MainC1FlexGrid.ColumnInfo = resources.GetString("MainC1FlexGrid.ColumnInfo")
        Me.MainC1FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainC1FlexGrid.ExtendLastCol = True
        Me.MainC1FlexGrid.Location = New System.Drawing.Point(0, 0)
        Me.MainC1FlexGrid.Name = "MainC1FlexGrid"
        Me.MainC1FlexGrid.Rows.Count = 2
        Me.MainC1FlexGrid.Rows.DefaultSize = 19
        Me.MainC1FlexGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.MainC1FlexGrid.Size = New System.Drawing.Size(810, 658)
        Me.MainC1FlexGrid.StyleInfo = resources.GetString("MainC1FlexGrid.StyleInfo")
        Me.MainC1FlexGrid.TabIndex = 0
        '
        '_frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left
        '
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 56)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left.Name = "_frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left"
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 658)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'MainUltraToolbarsManager
        '
        Me.MainUltraToolbarsManager.DesignerFlags = 1
        Me.MainUltraToolbarsManager.DockWithinContainer = Me
        Me.MainUltraToolbarsManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.MainUltraToolbarsManager.MdiMergeable = False
        Me.MainUltraToolbarsManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        ultraToolbar1.DockedColumn = 0
        ultraToolbar1.DockedRow = 0
        labelTool2.InstanceProps.Width = 196
        ultraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {buttonTool1, labelTool1, labelTool2})
        ultraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar1.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar1.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar1.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar1.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        ultraToolbar1.Text = "EditorUltraToolbar"
        ultraToolbar2.DockedColumn = 0
        ultraToolbar2.DockedRow = 1
        ultraToolbar2.FloatingLocation = New System.Drawing.Point(326, 419)
        ultraToolbar2.FloatingSize = New System.Drawing.Size(448, 24)
        ultraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {buttonTool3, buttonTool4})
        ultraToolbar2.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar2.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar2.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar2.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar2.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar2.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        ultraToolbar2.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        ultraToolbar2.Text = "EditingUltraToolbar"
        Me.MainUltraToolbarsManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {ultraToolbar1, ultraToolbar2})
        appearance1.Image = My.Resources.Resources.Add_16
        buttonTool5.SharedPropsInternal.AppearancesSmall.Appearance = appearance1
        buttonTool5.SharedPropsInternal.Caption = "Add Party Calendar Edit"
        buttonTool5.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        buttonTool6.SharedPropsInternal.Caption = "Change Editor"
        buttonTool6.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        appearance2.FontData.BoldAsString = "True"
        appearance2.TextHAlignAsString = "Left"
        labelTool3.SharedPropsInternal.AppearancesSmall.Appearance = appearance2
        labelTool3.SharedPropsInternal.Caption = "Current Editor:"
        labelTool3.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
        appearance3.TextHAlignAsString = "Center"
        labelTool4.SharedPropsInternal.AppearancesSmall.Appearance = appearance3
        labelTool4.SharedPropsInternal.Caption = "{Current Editor}"
        labelTool4.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
        appearance4.Image = My.Resources.Resources.Delete_16
        buttonTool7.SharedPropsInternal.AppearancesSmall.Appearance = appearance4
        buttonTool7.SharedPropsInternal.Caption = "Delete Party Calendar Edit"
        buttonTool7.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.MainUltraToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {buttonTool5, buttonTool6, labelTool3, labelTool4, buttonTool7})
        '
        '_frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right
        '
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(810, 56)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right.Name = "_frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right"
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 658)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top
        '
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top.Name = "_frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top"
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(810, 56)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom
        '
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 714)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom.Name = "_frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom"
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(810, 0)
        Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'frmPersonalEventsPartyEditLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(810, 714)
        Me.Controls.Add(Me.frmPersonalEventsPartyEditLinks_Fill_Panel)
        Me.Controls.Add(Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPersonalEventsPartyEditLinks"
        Me.Text = "Personal Events Party Edit Links"
        Me.frmPersonalEventsPartyEditLinks_Fill_Panel.ResumeLayout(False)
        CType(Me.MainC1FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainUltraToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmPersonalEventsPartyEditLinks_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPersonalEventsPartyEditLinks_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents MainC1FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
End Class
