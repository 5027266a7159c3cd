<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseTracking
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.DisposeToolbars(Me.utmMain)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseTracking))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbStorage")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addvolume")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("deletevolume")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("quickcheckout")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("quickcheckin")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("QuickRequest")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteRequest")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Transfer")
        Dim NewToolbarsTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addvolume")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim NewToolbarsTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("deletevolume")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim NewToolbarsTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("quickcheckout")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim NewToolbarsTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("quickcheckin")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim NewToolbarsTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("QuickRequest")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim NewToolbarsTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteRequest")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim NewToolbarsTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Transfer")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ugbStorageItems = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlStorageItems = New System.Windows.Forms.Panel()
        Me.spMainHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.fgItems = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me._pnlStorageItems_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlStorageItems_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlStorageItems_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        CType(Me.ugbStorageItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbStorageItems.SuspendLayout()
        Me.pnlStorageItems.SuspendLayout()
        Me.spMainHorizontal.Panel1.SuspendLayout()
        Me.spMainHorizontal.Panel2.SuspendLayout()
        Me.spMainHorizontal.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fgItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbStorageItems
        '
        Me.ugbStorageItems.Controls.Add(Me.pnlStorageItems)
        Me.ugbStorageItems.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbStorageItems.HeaderAppearance = Appearance1
        Me.ugbStorageItems.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbStorageItems.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbStorageItems.Location = New System.Drawing.Point(0, 0)
        Me.ugbStorageItems.Name = "ugbStorageItems"
        Me.ugbStorageItems.Size = New System.Drawing.Size(747, 426)
        Me.ugbStorageItems.TabIndex = 39
        Me.ugbStorageItems.Text = "Storage Items"
        Me.ugbStorageItems.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'pnlStorageItems
        '
        Me.pnlStorageItems.Controls.Add(Me.spMainHorizontal)
        Me.pnlStorageItems.Controls.Add(Me._pnlStorageItems_Toolbars_Dock_Area_Left)
        Me.pnlStorageItems.Controls.Add(Me._pnlStorageItems_Toolbars_Dock_Area_Right)
        Me.pnlStorageItems.Controls.Add(Me._pnlStorageItems_Toolbars_Dock_Area_Top)
        Me.pnlStorageItems.Controls.Add(Me._pnlStorageItems_Toolbars_Dock_Area_Bottom)
        Me.pnlStorageItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStorageItems.Location = New System.Drawing.Point(3, 21)
        Me.pnlStorageItems.Name = "pnlStorageItems"
        Me.pnlStorageItems.Size = New System.Drawing.Size(741, 402)
        Me.pnlStorageItems.TabIndex = 6
        '
        'spMainHorizontal
        '
        Me.spMainHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMainHorizontal.Location = New System.Drawing.Point(0, 28)
        Me.spMainHorizontal.Name = "spMainHorizontal"
        Me.spMainHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spMainHorizontal.Panel1
        '
        Me.spMainHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.spMainHorizontal.Panel1.Controls.Add(Me.pnlGrid)
        Me.spMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        '
        'spMainHorizontal.Panel2
        '
        Me.spMainHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.spMainHorizontal.Panel2.Controls.Add(Me.pnlDetail)
        Me.spMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.spMainHorizontal.Size = New System.Drawing.Size(741, 374)
        Me.spMainHorizontal.SplitterDistance = 82
        Me.spMainHorizontal.TabIndex = 0
        '
        'pnlGrid
        '
        Me.pnlGrid.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlGrid.Controls.Add(Me.fgItems)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(741, 80)
        Me.pnlGrid.TabIndex = 0
        '
        'fgItems
        '
        Me.fgItems.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgItems.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgItems.ColumnInfo = resources.GetString("fgItems.ColumnInfo")
        Me.fgItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgItems.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgItems.ExtendLastCol = True
        Me.fgItems.Location = New System.Drawing.Point(0, 0)
        Me.fgItems.Name = "fgItems"
        Me.fgItems.Rows.Count = 2
        Me.fgItems.Rows.DefaultSize = 17
        Me.fgItems.Rows.MinSize = 20
        Me.fgItems.SelectionMode = CType(7, C1.Win.C1FlexGrid.SelectionModeEnum)
        Me.fgItems.ShowCursor = True
        Me.fgItems.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgItems.Size = New System.Drawing.Size(741, 80)
        Me.fgItems.StyleInfo = resources.GetString("fgItems.StyleInfo")
        Me.fgItems.TabIndex = 10
        '
        'pnlDetail
        '
        Me.pnlDetail.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(0, 2)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(741, 286)
        Me.pnlDetail.TabIndex = 0
        '
        '_pnlStorageItems_Toolbars_Dock_Area_Left
        '
        Me._pnlStorageItems_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlStorageItems_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlStorageItems_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlStorageItems_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlStorageItems_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlStorageItems_Toolbars_Dock_Area_Left.Name = "_pnlStorageItems_Toolbars_Dock_Area_Left"
        Me._pnlStorageItems_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 374)
        Me._pnlStorageItems_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me.pnlStorageItems
        Me.utmMain.ShowQuickCustomizeButton = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ButtonTool3.InstanceProps.IsFirstInGroup = True
        ButtonTool5.InstanceProps.IsFirstInGroup = True
        ButtonTool7.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hide
        UltraToolbar1.Text = "utbStorage"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance7.Image = My.Resources.Resources.Add_32
        NewToolbarsTool4.SharedPropsInternal.AppearancesLarge.Appearance = Appearance7
        Appearance8.Image = My.Resources.Resources.Add_16
        NewToolbarsTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        NewToolbarsTool4.SharedPropsInternal.Caption = "Add Volume"
        Appearance9.Image = My.Resources.Resources.Delete_32
        NewToolbarsTool6.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9
        Appearance10.Image = My.Resources.Resources.Delete_16
        NewToolbarsTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10
        NewToolbarsTool6.SharedPropsInternal.Caption = "Delete Volume"
        Appearance11.Image = My.Resources.Resources.Status_Flag_Green
        NewToolbarsTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        NewToolbarsTool1.SharedPropsInternal.Caption = "Quick Check Out"
        Appearance12.Image = My.Resources.Resources.Status_Flag_Red_16
        NewToolbarsTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        NewToolbarsTool2.SharedPropsInternal.Caption = "Quick Check In"
        Appearance13.Image = My.Resources.Resources.Symbol_Refresh_32
        NewToolbarsTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = My.Resources.Resources.Symbol_Refresh_16
        NewToolbarsTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        NewToolbarsTool7.SharedPropsInternal.Caption = "Quick Request"
        Appearance15.Image = My.Resources.Resources.Stop_32
        NewToolbarsTool10.SharedPropsInternal.AppearancesLarge.Appearance = Appearance15
        Appearance16.Image = My.Resources.Resources.Stop_16
        NewToolbarsTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        NewToolbarsTool10.SharedPropsInternal.Caption = "Delete Request"
        Appearance17.Image = My.Resources.Resources.TransferCase_16
        NewToolbarsTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        NewToolbarsTool11.SharedPropsInternal.Caption = "Transfer"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewToolbarsTool4, NewToolbarsTool6, NewToolbarsTool1, NewToolbarsTool2, NewToolbarsTool7, NewToolbarsTool10, NewToolbarsTool11})
        '
        '_pnlStorageItems_Toolbars_Dock_Area_Right
        '
        Me._pnlStorageItems_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlStorageItems_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlStorageItems_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlStorageItems_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlStorageItems_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(741, 28)
        Me._pnlStorageItems_Toolbars_Dock_Area_Right.Name = "_pnlStorageItems_Toolbars_Dock_Area_Right"
        Me._pnlStorageItems_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 374)
        Me._pnlStorageItems_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_pnlStorageItems_Toolbars_Dock_Area_Top
        '
        Me._pnlStorageItems_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlStorageItems_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlStorageItems_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlStorageItems_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlStorageItems_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlStorageItems_Toolbars_Dock_Area_Top.Name = "_pnlStorageItems_Toolbars_Dock_Area_Top"
        Me._pnlStorageItems_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(741, 28)
        Me._pnlStorageItems_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_pnlStorageItems_Toolbars_Dock_Area_Bottom
        '
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 402)
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom.Name = "_pnlStorageItems_Toolbars_Dock_Area_Bottom"
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(741, 0)
        Me._pnlStorageItems_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'ucCaseTracking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbStorageItems)
        Me.Name = "ucCaseTracking"
        Me.Size = New System.Drawing.Size(747, 426)
        CType(Me.ugbStorageItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbStorageItems.ResumeLayout(False)
        Me.pnlStorageItems.ResumeLayout(False)
        Me.spMainHorizontal.Panel1.ResumeLayout(False)
        Me.spMainHorizontal.Panel2.ResumeLayout(False)
        Me.spMainHorizontal.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fgItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbStorageItems As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlStorageItems As System.Windows.Forms.Panel
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents spMainHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents fgItems As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents _pnlStorageItems_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlStorageItems_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlStorageItems_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlStorageItems_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
