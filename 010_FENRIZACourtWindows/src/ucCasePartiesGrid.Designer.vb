<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePartiesGrid
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePartiesGrid))
        Me.pnltvParties = New System.Windows.Forms.Panel
        Me.tvCaseParties = New System.Windows.Forms.TreeView
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.spl = New System.Windows.Forms.Splitter
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.fgParty = New FENRIZA.Court.CourtControls.PTGQAGrid()
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.fgPartyNames = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnltvParties.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fgParty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgPartyNames, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnltvParties
        '
        Me.pnltvParties.Controls.Add(Me.tvCaseParties)
        Me.pnltvParties.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnltvParties.Location = New System.Drawing.Point(0, 0)
        Me.pnltvParties.Name = "pnltvParties"
        Me.pnltvParties.Size = New System.Drawing.Size(230, 507)
        Me.pnltvParties.TabIndex = 0
        '
        'tvCaseParties
        '
        Me.tvCaseParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCaseParties.HideSelection = False
        Me.tvCaseParties.ImageIndex = 0
        Me.tvCaseParties.ImageList = Me.imageList1
        Me.tvCaseParties.Location = New System.Drawing.Point(0, 0)
        Me.tvCaseParties.Name = "tvCaseParties"
        Me.tvCaseParties.SelectedImageIndex = 0
        Me.tvCaseParties.Size = New System.Drawing.Size(230, 507)
        Me.tvCaseParties.TabIndex = 1
        '
        'imageList1
        '
        Me.imageList1.ImageStream = CType(resources.GetObject("imageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.imageList1.Images.SetKeyName(0, "defendant")
        Me.imageList1.Images.SetKeyName(1, "attorney")
        Me.imageList1.Images.SetKeyName(2, "add")
        Me.imageList1.Images.SetKeyName(3, "judge")
        Me.imageList1.Images.SetKeyName(4, "plaintiff")
        Me.imageList1.Images.SetKeyName(5, "plaintiffs")
        Me.imageList1.Images.SetKeyName(6, "defendants")
        Me.imageList1.Images.SetKeyName(7, "business")
        Me.imageList1.Images.SetKeyName(8, "plaintifffemale")
        Me.imageList1.Images.SetKeyName(9, "plaintiffmale")
        Me.imageList1.Images.SetKeyName(10, "defendantfemale")
        Me.imageList1.Images.SetKeyName(11, "defendantmale")
        '
        'spl
        '
        Me.spl.Location = New System.Drawing.Point(230, 0)
        Me.spl.Name = "spl"
        Me.spl.Size = New System.Drawing.Size(3, 507)
        Me.spl.TabIndex = 1
        Me.spl.TabStop = False
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.fgParty)
        Me.pnlGrid.Controls.Add(Me.Splitter1)
        Me.pnlGrid.Controls.Add(Me.fgPartyNames)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(233, 0)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(520, 507)
        Me.pnlGrid.TabIndex = 2
        '
        'fgParty
        '
        Me.fgParty.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgParty.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgParty.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgParty.ColumnInfo = "2,1,0,0,0,85,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.fgParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgParty.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Solid
        Me.fgParty.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgParty.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fgParty.Location = New System.Drawing.Point(0, 153)
        Me.fgParty.Name = "fgParty"
        Me.fgParty.Rows.Count = 2
        Me.fgParty.Rows.DefaultSize = 17
        Me.fgParty.Rows.MinSize = 21
        Me.fgParty.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgParty.ShowCellLabels = True
        Me.fgParty.ShowSort = False
        Me.fgParty.Size = New System.Drawing.Size(520, 354)
        Me.fgParty.StyleInfo = resources.GetString("fgParty.StyleInfo")
        Me.fgParty.TabIndex = 2
        Me.fgParty.TemplateKey = "CaseParty"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 150)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(520, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'fgPartyNames
        '
        Me.fgPartyNames.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPartyNames.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgPartyNames.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgPartyNames.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgPartyNames.Location = New System.Drawing.Point(0, 0)
        Me.fgPartyNames.Name = "fgPartyNames"
        Me.fgPartyNames.Rows.Count = 1
        Me.fgPartyNames.Rows.DefaultSize = 17
        Me.fgPartyNames.Rows.MinSize = 20
        Me.fgPartyNames.Size = New System.Drawing.Size(520, 150)
        Me.fgPartyNames.StyleInfo = resources.GetString("fgPartyNames.StyleInfo")
        Me.fgPartyNames.TabIndex = 0
        '
        'ucCasePartiesGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.spl)
        Me.Controls.Add(Me.pnltvParties)
        Me.Name = "ucCasePartiesGrid"
        Me.Size = New System.Drawing.Size(753, 507)
        Me.pnltvParties.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fgParty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgPartyNames, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnltvParties As System.Windows.Forms.Panel
    Friend WithEvents spl As System.Windows.Forms.Splitter
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents fgPartyNames As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgParty As FENRIZA.Court.CourtControls.PTGQAGrid
    Private WithEvents tvCaseParties As System.Windows.Forms.TreeView
    Private WithEvents imageList1 As System.Windows.Forms.ImageList
End Class
