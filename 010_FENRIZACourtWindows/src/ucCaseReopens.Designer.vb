<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseReopens
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If IsNothing(_lookups) = False Then
                _lookups.Clear()
                _lookups.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseReopens))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbReopens")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAdd")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDelete")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEditCharges")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEditParties")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnViewRearrest")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAddRearrest")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CloseOpenReopens")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAdd")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnDelete")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEditCharges")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEditParties")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblTitle")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCloseReopen")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnViewRearrest")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnAddRearrest")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CloseOpenReopens")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.fgReopens = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucCaseReopens_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseReopens_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseReopens_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlBase.SuspendLayout()
        CType(Me.fgReopens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.fgReopens)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 28)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(496, 97)
        Me.pnlBase.TabIndex = 0
        '
        'fgReopens
        '
        Me.fgReopens.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgReopens.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgReopens.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgReopens.ColumnInfo = resources.GetString("fgReopens.ColumnInfo")
        Me.fgReopens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgReopens.ExtendLastCol = True
        Me.fgReopens.Location = New System.Drawing.Point(0, 0)
        Me.fgReopens.Name = "fgReopens"
        Me.fgReopens.Rows.Count = 1
        Me.fgReopens.Rows.DefaultSize = 17
        Me.fgReopens.Rows.MinSize = 20
        Me.fgReopens.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgReopens.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgReopens.Size = New System.Drawing.Size(496, 97)
        Me.fgReopens.StyleInfo = resources.GetString("fgReopens.StyleInfo")
        Me.fgReopens.TabIndex = 3
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ButtonTool10.InstanceProps.IsFirstInGroup = True
        ButtonTool16.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool10, ButtonTool11, ButtonTool16, ButtonTool17, ButtonTool18, ButtonTool19, ButtonTool12})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar1.Text = "utbReopens"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance13.Image = My.Resources.Resources.Add_32
        ButtonTool1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = My.Resources.Resources.Add_16
        ButtonTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        ButtonTool1.SharedPropsInternal.Caption = "Add"
        ButtonTool1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance11.Image = My.Resources.Resources.Delete_32
        ButtonTool2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance11
        Appearance12.Image = My.Resources.Resources.Delete_16
        ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        ButtonTool2.SharedPropsInternal.Caption = "Delete"
        Appearance7.Image = My.Resources.Resources.Edit_16
        Appearance15.Image = My.Resources.Resources.edit_party_16
        ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool3.SharedPropsInternal.Caption = "Edit Charges"
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance15
        ButtonTool4.SharedPropsInternal.Caption = "Edit Parties"
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.ItalicAsString = "False"
        Appearance9.FontData.Name = "Verdana"
        Appearance9.FontData.SizeInPoints = 8.0!
        Appearance9.TextHAlignAsString = "Left"
        LabelTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance9
        LabelTool1.SharedPropsInternal.Caption = "REOPENS"
        LabelTool1.SharedPropsInternal.MaxWidth = 70
        LabelTool1.SharedPropsInternal.MinWidth = 70
        LabelTool1.SharedPropsInternal.Width = 30
        Appearance3.Image = My.Resources.Resources.copy_charge32
        ButtonTool6.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3
        Appearance1.Image = My.Resources.Resources.copy_charge16
        ButtonTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
        ButtonTool6.SharedPropsInternal.Caption = "Close Reopen"
        Appearance17.Image = My.Resources.Resources.Citation_16
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool7.SharedPropsInternal.Caption = "View Rearrest"
        Appearance31.Image = My.Resources.Resources.Citation_Add_16
        ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance31
        ButtonTool8.SharedPropsInternal.Caption = "AddRearrest"
        Appearance4.Image = My.Resources.Resources.Task_16
        ButtonTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool13.SharedPropsInternal.Caption = "Close Open Reopens"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, LabelTool1, ButtonTool6, ButtonTool7, ButtonTool8, ButtonTool13})
        '
        '_ucCaseReopens_Toolbars_Dock_Area_Left
        '
        Me._ucCaseReopens_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseReopens_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseReopens_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucCaseReopens_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseReopens_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._ucCaseReopens_Toolbars_Dock_Area_Left.Name = "_ucCaseReopens_Toolbars_Dock_Area_Left"
        Me._ucCaseReopens_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 97)
        Me._ucCaseReopens_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucCaseReopens_Toolbars_Dock_Area_Right
        '
        Me._ucCaseReopens_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseReopens_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseReopens_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucCaseReopens_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseReopens_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(496, 28)
        Me._ucCaseReopens_Toolbars_Dock_Area_Right.Name = "_ucCaseReopens_Toolbars_Dock_Area_Right"
        Me._ucCaseReopens_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 97)
        Me._ucCaseReopens_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucCaseReopens_Toolbars_Dock_Area_Top
        '
        Me._ucCaseReopens_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseReopens_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseReopens_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucCaseReopens_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseReopens_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseReopens_Toolbars_Dock_Area_Top.Name = "_ucCaseReopens_Toolbars_Dock_Area_Top"
        Me._ucCaseReopens_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(496, 28)
        Me._ucCaseReopens_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucCaseReopens_Toolbars_Dock_Area_Bottom
        '
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 125)
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom.Name = "_ucCaseReopens_Toolbars_Dock_Area_Bottom"
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(496, 0)
        Me._ucCaseReopens_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'ucCaseReopens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._ucCaseReopens_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucCaseReopens_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucCaseReopens_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucCaseReopens_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucCaseReopens"
        Me.Size = New System.Drawing.Size(496, 125)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fgReopens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucCaseReopens_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseReopens_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseReopens_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseReopens_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents fgReopens As C1.Win.C1FlexGrid.C1FlexGrid
End Class
