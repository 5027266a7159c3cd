Imports Infragistics.Win


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucInCourt
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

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
        Dim Ultratoolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ClearSelected")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Continued")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FailureToAppear")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EnterPlea")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ClearSelections")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ClearSelected")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Continued")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FailureToAppear")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EnterPlea")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucInCourt))
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.ucInCourt_Fill_Panel = New System.Windows.Forms.Panel
        Me.sc1 = New System.Windows.Forms.SplitContainer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me._ucInCourt_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucInCourt_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucInCourt_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucInCourt_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ucInCourt_Fill_Panel.SuspendLayout()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        Ultratoolbar1.DockedColumn = 0
        Ultratoolbar1.DockedRow = 0
        Ultratoolbar1.Text = "utmMain"
        ButtonTool7.InstanceProps.IsFirstInGroup = True
        ButtonTool11.InstanceProps.IsFirstInGroup = True
        Ultratoolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool7, ButtonTool8, ButtonTool11})
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {Ultratoolbar1})
        Appearance14.Image = My.Resources.Resources.checkboxOn_32
        ButtonTool3.SharedProps.AppearancesSmall.Appearance = Appearance14
        ButtonTool3.SharedProps.Caption = "Select All"
        Appearance15.Image = My.Resources.Resources.checkboxOff_32
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance15
        ButtonTool4.SharedProps.Caption = "Clear Selections"
        Appearance17.Image = My.Resources.Resources.checkboxOff_32
        ButtonTool5.SharedProps.AppearancesSmall.Appearance = Appearance17
        ButtonTool5.SharedProps.Caption = "Clear Selected"
        Appearance10.Image = My.Resources.Resources.Calendar_Events_Add_16
        ButtonTool9.SharedProps.AppearancesSmall.Appearance = Appearance10
        ButtonTool9.SharedProps.Caption = "Continued"
        Appearance11.Image = My.Resources.Resources.failuretoappear_32
        ButtonTool10.SharedProps.AppearancesSmall.Appearance = Appearance11
        ButtonTool10.SharedProps.Caption = "Failure To Appear"
        Appearance16.Image = My.Resources.Resources.Documents_16
        ButtonTool12.SharedProps.AppearancesSmall.Appearance = Appearance16
        ButtonTool12.SharedProps.Caption = "Enter Plea"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool9, ButtonTool10, ButtonTool12})
        '
        'ucInCourt_Fill_Panel
        '
        Me.ucInCourt_Fill_Panel.Controls.Add(Me.sc1)
        Me.ucInCourt_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ucInCourt_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucInCourt_Fill_Panel.Location = New System.Drawing.Point(0, 26)
        Me.ucInCourt_Fill_Panel.Name = "ucInCourt_Fill_Panel"
        Me.ucInCourt_Fill_Panel.Size = New System.Drawing.Size(749, 631)
        Me.ucInCourt_Fill_Panel.TabIndex = 0
        '
        'sc1
        '
        Me.sc1.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.sc1.Location = New System.Drawing.Point(0, 0)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.sc1.Panel1.Controls.Add(Me.Panel1)
        Me.sc1.Panel1.Padding = New System.Windows.Forms.Padding(1)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.sc1.Panel2.Controls.Add(Me.pnlDetail)
        Me.sc1.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.sc1.Size = New System.Drawing.Size(749, 631)
        Me.sc1.SplitterDistance = 138
        Me.sc1.SplitterWidth = 2
        Me.sc1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.fgCharges)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(747, 136)
        Me.Panel1.TabIndex = 0
        '
        'fgCharges
        '
        Me.fgCharges.AllowEditing = False
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.DefaultSize = 17
        Me.fgCharges.Rows.MaxSize = 20
        Me.fgCharges.Rows.MinSize = 20
        Me.fgCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCharges.Size = New System.Drawing.Size(747, 136)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 1
        '
        'pnlDetail
        '
        Me.pnlDetail.AutoScroll = True
        Me.pnlDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(1, 1)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlDetail.Size = New System.Drawing.Size(747, 489)
        Me.pnlDetail.TabIndex = 0
        '
        '_ucInCourt_Toolbars_Dock_Area_Left
        '
        Me._ucInCourt_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucInCourt_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucInCourt_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucInCourt_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucInCourt_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 26)
        Me._ucInCourt_Toolbars_Dock_Area_Left.Name = "_ucInCourt_Toolbars_Dock_Area_Left"
        Me._ucInCourt_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 631)
        Me._ucInCourt_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucInCourt_Toolbars_Dock_Area_Right
        '
        Me._ucInCourt_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucInCourt_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucInCourt_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucInCourt_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucInCourt_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(749, 26)
        Me._ucInCourt_Toolbars_Dock_Area_Right.Name = "_ucInCourt_Toolbars_Dock_Area_Right"
        Me._ucInCourt_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 631)
        Me._ucInCourt_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucInCourt_Toolbars_Dock_Area_Top
        '
        Me._ucInCourt_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucInCourt_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucInCourt_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucInCourt_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucInCourt_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucInCourt_Toolbars_Dock_Area_Top.Name = "_ucInCourt_Toolbars_Dock_Area_Top"
        Me._ucInCourt_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(749, 26)
        Me._ucInCourt_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucInCourt_Toolbars_Dock_Area_Bottom
        '
        Me._ucInCourt_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucInCourt_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucInCourt_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucInCourt_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucInCourt_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 657)
        Me._ucInCourt_Toolbars_Dock_Area_Bottom.Name = "_ucInCourt_Toolbars_Dock_Area_Bottom"
        Me._ucInCourt_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(749, 0)
        Me._ucInCourt_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'ucInCourt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ucInCourt_Fill_Panel)
        Me.Controls.Add(Me._ucInCourt_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucInCourt_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucInCourt_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucInCourt_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucInCourt"
        Me.Size = New System.Drawing.Size(749, 657)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ucInCourt_Fill_Panel.ResumeLayout(False)
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        Me.sc1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents ucInCourt_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _ucInCourt_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucInCourt_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucInCourt_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucInCourt_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel

End Class
