<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseChargesGrid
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
        components = New System.ComponentModel.Container
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbMain")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add Charge")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Charge")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Charge Qualifiers")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add Charge")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Charge")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Charge Qualifiers")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseChargesGrid))
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.pnlCaseCharges = New System.Windows.Forms.Panel
        Me.splCharges = New System.Windows.Forms.Splitter
        Me.pnlCaseCharge = New System.Windows.Forms.Panel
        Me.fgCaseCharges = New FENRIZA.Court.CourtControls.PTGQAGrid
        Me.pnlCharges = New System.Windows.Forms.Panel
        Me.tvCaseCharges = New System.Windows.Forms.TreeView
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.pnlTop = New System.Windows.Forms.Panel
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCaseCharges.SuspendLayout()
        Me.pnlCaseCharge.SuspendLayout()
        CType(Me.fgCaseCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCharges.SuspendLayout()
        Me.SuspendLayout()
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me.pnlCaseCharges
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.Text = "tbMain"
        ButtonTool3.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3})
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        ButtonTool4.SharedProps.AppearancesLarge.Appearance = Appearance1
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool4.SharedProps.Caption = "Add Charge"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        ButtonTool5.SharedProps.AppearancesLarge.Appearance = Appearance3
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        ButtonTool5.SharedProps.AppearancesSmall.Appearance = Appearance4
        ButtonTool5.SharedProps.Caption = "Delete Charge"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        ButtonTool6.SharedProps.AppearancesLarge.Appearance = Appearance5
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        ButtonTool6.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool6.SharedProps.Caption = "Charge Qualifiers"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool5, ButtonTool6})
        '
        'pnlCaseCharges
        '
        Me.pnlCaseCharges.AutoScroll = True
        Me.pnlCaseCharges.AutoSize = True
        Me.pnlCaseCharges.Controls.Add(Me.splCharges)
        Me.pnlCaseCharges.Controls.Add(Me.pnlCaseCharge)
        Me.pnlCaseCharges.Controls.Add(Me.pnlCharges)
        Me.pnlCaseCharges.Controls.Add(Me._pnlCaseCharges_Toolbars_Dock_Area_Left)
        Me.pnlCaseCharges.Controls.Add(Me._pnlCaseCharges_Toolbars_Dock_Area_Right)
        Me.pnlCaseCharges.Controls.Add(Me._pnlCaseCharges_Toolbars_Dock_Area_Top)
        Me.pnlCaseCharges.Controls.Add(Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom)
        Me.pnlCaseCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseCharges.Location = New System.Drawing.Point(0, 52)
        Me.pnlCaseCharges.Name = "pnlCaseCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCaseCharges, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCaseCharges, "")
        Me.pnlCaseCharges.Size = New System.Drawing.Size(748, 406)
        Me.pnlCaseCharges.TabIndex = 10
        '
        'splCharges
        '
        Me.splCharges.Location = New System.Drawing.Point(182, 26)
        Me.splCharges.Name = "splCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splCharges, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splCharges, "")
        Me.splCharges.Size = New System.Drawing.Size(3, 380)
        Me.splCharges.TabIndex = 1
        Me.splCharges.TabStop = False
        '
        'pnlCaseCharge
        '
        Me.pnlCaseCharge.Controls.Add(Me.fgCaseCharges)
        Me.pnlCaseCharge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseCharge.Location = New System.Drawing.Point(182, 26)
        Me.pnlCaseCharge.Name = "pnlCaseCharge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCaseCharge, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCaseCharge, "")
        Me.pnlCaseCharge.Size = New System.Drawing.Size(566, 380)
        Me.pnlCaseCharge.TabIndex = 2
        '
        'fgCaseCharges
        '
        Me.fgCaseCharges.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgCaseCharges.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCaseCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseCharges.ColumnInfo = "10,1,0,0,0,85,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";AllowMerging:True;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgCaseCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseCharges.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.fgCaseCharges.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgCaseCharges.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fgCaseCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCaseCharges.Name = "fgCaseCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCaseCharges, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCaseCharges, "")
        Me.fgCaseCharges.Rows.Count = 2
        Me.fgCaseCharges.Rows.DefaultSize = 17
        Me.fgCaseCharges.Rows.MinSize = 21
        Me.fgCaseCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgCaseCharges.ShowCellLabels = True
        Me.fgCaseCharges.ShowSort = False
        Me.fgCaseCharges.Size = New System.Drawing.Size(566, 380)
        Me.fgCaseCharges.StyleInfo = resources.GetString("fgCaseCharges.StyleInfo")
        Me.fgCaseCharges.TabIndex = 0
        Me.fgCaseCharges.TemplateKey = "InitialCaseCharge"
        '
        'pnlCharges
        '
        Me.pnlCharges.Controls.Add(Me.tvCaseCharges)
        Me.pnlCharges.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlCharges.Location = New System.Drawing.Point(0, 26)
        Me.pnlCharges.Name = "pnlCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCharges, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCharges, "")
        Me.pnlCharges.Size = New System.Drawing.Size(182, 380)
        Me.pnlCharges.TabIndex = 0
        '
        'tvCaseCharges
        '
        Me.tvCaseCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCaseCharges.HideSelection = False
        Me.tvCaseCharges.Location = New System.Drawing.Point(0, 0)
        Me.tvCaseCharges.Name = "tvCaseCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tvCaseCharges, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tvCaseCharges, "")
        Me.tvCaseCharges.Size = New System.Drawing.Size(182, 380)
        Me.tvCaseCharges.TabIndex = 0
        '
        '_pnlCaseCharges_Toolbars_Dock_Area_Left
        '
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 26)
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left.Name = "_pnlCaseCharges_Toolbars_Dock_Area_Left"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlCaseCharges_Toolbars_Dock_Area_Left, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlCaseCharges_Toolbars_Dock_Area_Left, "")
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 380)
        Me._pnlCaseCharges_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_pnlCaseCharges_Toolbars_Dock_Area_Right
        '
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(748, 26)
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right.Name = "_pnlCaseCharges_Toolbars_Dock_Area_Right"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlCaseCharges_Toolbars_Dock_Area_Right, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlCaseCharges_Toolbars_Dock_Area_Right, "")
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 380)
        Me._pnlCaseCharges_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_pnlCaseCharges_Toolbars_Dock_Area_Top
        '
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top.Name = "_pnlCaseCharges_Toolbars_Dock_Area_Top"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlCaseCharges_Toolbars_Dock_Area_Top, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlCaseCharges_Toolbars_Dock_Area_Top, "")
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(748, 26)
        Me._pnlCaseCharges_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_pnlCaseCharges_Toolbars_Dock_Area_Bottom
        '
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 406)
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom.Name = "_pnlCaseCharges_Toolbars_Dock_Area_Bottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom, "")
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(748, 0)
        Me._pnlCaseCharges_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageList1.Images.SetKeyName(0, "charge")
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.F9
        '
        'pnlTop
        '
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlTop, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlTop, "")
        Me.pnlTop.Size = New System.Drawing.Size(748, 52)
        Me.pnlTop.TabIndex = 9
        Me.pnlTop.Visible = False
        '
        'ucCaseChargesGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlCaseCharges)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucCaseChargesGrid"
        Me.Size = New System.Drawing.Size(748, 458)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCaseCharges.ResumeLayout(False)
        Me.pnlCaseCharge.ResumeLayout(False)
        CType(Me.fgCaseCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCharges.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents pnlCaseCharges As System.Windows.Forms.Panel
    Friend WithEvents splCharges As System.Windows.Forms.Splitter
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents pnlCaseCharge As System.Windows.Forms.Panel
    Friend WithEvents pnlCharges As System.Windows.Forms.Panel
    Friend WithEvents tvCaseCharges As System.Windows.Forms.TreeView
    Friend WithEvents _pnlCaseCharges_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlCaseCharges_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlCaseCharges_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlCaseCharges_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents fgCaseCharges As FENRIZA.Court.CourtControls.PTGQAGrid

End Class
