<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseFeeDisbursementsGrid
    Inherits DradaNo.FENRIZABaseCollectionUC

    'UserControl1 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseFeeDisbursementsGrid))
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Waived")
        Dim ComboBoxTool4 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("cboWaiveReason")
        Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("WaivedDate")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Waive All")
        Dim ProgressBarTool1 As Infragistics.Win.UltraWinToolbars.ProgressBarTool = New Infragistics.Win.UltraWinToolbars.ProgressBarTool("Progress2")
        Dim ComboBoxTool5 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("cboWaiveReason")
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Waive All")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ProgressBarTool2 As Infragistics.Win.UltraWinToolbars.ProgressBarTool = New Infragistics.Win.UltraWinToolbars.ProgressBarTool("Progress2")
        Dim ControlContainerTool2 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("WaivedDate")
        Me.pdbWaivedDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.fgFeeDisbursements = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.lblLine = New System.Windows.Forms.Label()
        CType(Me.fgFeeDisbursements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pdbWaivedDate
        '
        Me.pdbWaivedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbWaivedDate.IsInFrmScanBatch = False
        Me.pdbWaivedDate.Location = New System.Drawing.Point(1009, 179)
        Me.pdbWaivedDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.pdbWaivedDate.MinDate = New Date(CType(0, Long))
        Me.pdbWaivedDate.Name = "pdbWaivedDate"
        Me.pdbWaivedDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbWaivedDate.TabIndex = 11
        Me.pdbWaivedDate.Visible = False
        '
        'fgFeeDisbursements
        '
        Me.fgFeeDisbursements.AutoGenerateColumns = False
        Me.fgFeeDisbursements.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgFeeDisbursements.ColumnInfo = resources.GetString("fgFeeDisbursements.ColumnInfo")
        Me.fgFeeDisbursements.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgFeeDisbursements.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgFeeDisbursements.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
        Me.fgFeeDisbursements.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgFeeDisbursements.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgFeeDisbursements.Location = New System.Drawing.Point(0, 20)
        Me.fgFeeDisbursements.Name = "fgFeeDisbursements"
        Me.fgFeeDisbursements.Rows.Count = 2
        Me.fgFeeDisbursements.Rows.DefaultSize = 17
        Me.fgFeeDisbursements.Rows.MinSize = 20
        Me.fgFeeDisbursements.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgFeeDisbursements.Size = New System.Drawing.Size(1068, 309)
        Me.fgFeeDisbursements.StyleInfo = resources.GetString("fgFeeDisbursements.StyleInfo")
        Me.fgFeeDisbursements.TabIndex = 1
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.LockToolbars = True
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        ComboBoxTool4.InstanceProps.Width = 110
        ControlContainerTool1.ControlName = "pdbWaivedDate"
        UltraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ComboBoxTool4, ControlContainerTool1, ButtonTool1, ProgressBarTool1})
        UltraToolbar2.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Text = "Waived"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar2})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        ComboBoxTool5.SharedPropsInternal.Category = "Waived"
        ComboBoxTool5.SharedPropsInternal.Visible = False
        ValueList1.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        ComboBoxTool5.ValueList = ValueList1
        Appearance1.Image = My.Resources.Resources.ThumbsUp_16
        ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
        ButtonTool2.SharedPropsInternal.Caption = "Waive All"
        ButtonTool2.SharedPropsInternal.Category = "Waived"
        ButtonTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ButtonTool2.SharedPropsInternal.Visible = False
        ProgressBarTool2.SharedPropsInternal.Caption = "Progress"
        ProgressBarTool2.SharedPropsInternal.Visible = False
        ControlContainerTool2.ControlName = "pdbWaivedDate"
        ControlContainerTool2.SharedPropsInternal.Caption = "WaivedDate"
        ControlContainerTool2.SharedPropsInternal.Visible = False
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ComboBoxTool5, ButtonTool2, ProgressBarTool2, ControlContainerTool2})
        '
        '_ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left
        '
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 20)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left.Name = "_ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left"
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 309)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right
        '
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1068, 20)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right.Name = "_ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right"
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 309)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top
        '
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top.Name = "_ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top"
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1068, 20)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom
        '
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 329)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom.Name = "_ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom"
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1068, 0)
        Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 20)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(1068, 1)
        Me.lblLine.TabIndex = 6
        '
        'ucCaseFeeDisbursementsGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pdbWaivedDate)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.fgFeeDisbursements)
        Me.Controls.Add(Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucCaseFeeDisbursementsGrid"
        Me.Size = New System.Drawing.Size(1068, 329)
        CType(Me.fgFeeDisbursements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgFeeDisbursements As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCaseFeeDisbursementsGrid_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents pdbWaivedDate As GalsaLix.CourtDateBox
End Class
