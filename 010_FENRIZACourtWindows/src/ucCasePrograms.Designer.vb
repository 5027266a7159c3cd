<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePrograms
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePrograms))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ugbCasePrograms = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgCasePrograms = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmCasePrograms = New System.Windows.Forms.ToolStrip()
        Me.btnAddCaseProgram = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteExhibit = New System.Windows.Forms.ToolStripButton()
        Me.ugbCaseProgramDetail = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlProgramDetails = New System.Windows.Forms.Panel()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.ProgramDetailsQAGrid = New FENRIZA.Court.CourtControls.PTGQAGrid()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        CType(Me.ugbCasePrograms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCasePrograms.SuspendLayout()
        CType(Me.fgCasePrograms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmCasePrograms.SuspendLayout()
        CType(Me.ugbCaseProgramDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseProgramDetail.SuspendLayout()
        Me.pnlProgramDetails.SuspendLayout()
        CType(Me.ProgramDetailsQAGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbCasePrograms
        '
        Me.ugbCasePrograms.Controls.Add(Me.fgCasePrograms)
        Me.ugbCasePrograms.Controls.Add(Me.utmCasePrograms)
        Me.ugbCasePrograms.Dock = System.Windows.Forms.DockStyle.Top
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbCasePrograms.HeaderAppearance = Appearance1
        Me.ugbCasePrograms.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbCasePrograms.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopCenter
        Me.ugbCasePrograms.Location = New System.Drawing.Point(0, 0)
        Me.ugbCasePrograms.Name = "ugbCasePrograms"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCasePrograms, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCasePrograms, Nothing)
        Me.ugbCasePrograms.Size = New System.Drawing.Size(1179, 144)
        Me.ugbCasePrograms.TabIndex = 9
        Me.ugbCasePrograms.Text = "Programs"
        Me.ugbCasePrograms.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'fgCasePrograms
        '
        Me.fgCasePrograms.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCasePrograms.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCasePrograms.BackColor = System.Drawing.Color.AliceBlue
        Me.fgCasePrograms.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCasePrograms.ColumnInfo = resources.GetString("fgCasePrograms.ColumnInfo")
        Me.fgCasePrograms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCasePrograms.ExtendLastCol = True
        Me.fgCasePrograms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCasePrograms.Location = New System.Drawing.Point(3, 46)
        Me.fgCasePrograms.Name = "fgCasePrograms"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCasePrograms, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCasePrograms, Nothing)
        Me.fgCasePrograms.Rows.Count = 1
        Me.fgCasePrograms.Rows.DefaultSize = 19
        Me.fgCasePrograms.Rows.MinSize = 20
        Me.fgCasePrograms.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCasePrograms.Size = New System.Drawing.Size(1173, 95)
        Me.fgCasePrograms.StyleInfo = resources.GetString("fgCasePrograms.StyleInfo")
        Me.fgCasePrograms.TabIndex = 7
        '
        'utmCasePrograms
        '
        Me.utmCasePrograms.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmCasePrograms.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmCasePrograms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddCaseProgram, Me.btnDeleteExhibit})
        Me.utmCasePrograms.Location = New System.Drawing.Point(3, 21)
        Me.utmCasePrograms.Name = "utmCasePrograms"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utmCasePrograms, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utmCasePrograms, Nothing)
        Me.utmCasePrograms.Size = New System.Drawing.Size(1173, 25)
        Me.utmCasePrograms.TabIndex = 14
        Me.utmCasePrograms.Text = "ToolStrip1"
        '
        'btnAddCaseProgram
        '
        Me.btnAddCaseProgram.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddCaseProgram.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddCaseProgram.Image = My.Resources.Resources.Add_16
        Me.btnAddCaseProgram.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddCaseProgram.Name = "btnAddCaseProgram"
        Me.btnAddCaseProgram.Size = New System.Drawing.Size(23, 22)
        Me.btnAddCaseProgram.Text = "Add Case Program"
        '
        'btnDeleteExhibit
        '
        Me.btnDeleteExhibit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteExhibit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnDeleteExhibit.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteExhibit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteExhibit.Name = "btnDeleteExhibit"
        Me.btnDeleteExhibit.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteExhibit.Text = "Delete Case Program"
        '
        'ugbCaseProgramDetail
        '
        Me.ugbCaseProgramDetail.Controls.Add(Me.pnlProgramDetails)
        Me.ugbCaseProgramDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbCaseProgramDetail.HeaderAppearance = Appearance2
        Me.ugbCaseProgramDetail.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbCaseProgramDetail.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopCenter
        Me.ugbCaseProgramDetail.Location = New System.Drawing.Point(0, 147)
        Me.ugbCaseProgramDetail.Name = "ugbCaseProgramDetail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCaseProgramDetail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCaseProgramDetail, Nothing)
        Me.ugbCaseProgramDetail.Size = New System.Drawing.Size(1179, 407)
        Me.ugbCaseProgramDetail.TabIndex = 10
        Me.ugbCaseProgramDetail.Text = "Program Details"
        Me.ugbCaseProgramDetail.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlProgramDetails
        '
        Me.pnlProgramDetails.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlProgramDetails.Controls.Add(Me.Splitter2)
        Me.pnlProgramDetails.Controls.Add(Me.ProgramDetailsQAGrid)
        Me.pnlProgramDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProgramDetails.Location = New System.Drawing.Point(3, 21)
        Me.pnlProgramDetails.Name = "pnlProgramDetails"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlProgramDetails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlProgramDetails, Nothing)
        Me.pnlProgramDetails.Size = New System.Drawing.Size(1173, 383)
        Me.pnlProgramDetails.TabIndex = 9
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(559, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter2, Nothing)
        Me.Splitter2.Size = New System.Drawing.Size(3, 383)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'ProgramDetailsQAGrid
        '
        Me.ProgramDetailsQAGrid.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.ProgramDetailsQAGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.ProgramDetailsQAGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.ProgramDetailsQAGrid.ColumnInfo = "2,1,0,0,0,95,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Cap" & _
            "tion:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.ProgramDetailsQAGrid.CourtTypeCode = ""
        Me.ProgramDetailsQAGrid.Dock = System.Windows.Forms.DockStyle.Left
        Me.ProgramDetailsQAGrid.ExtendLastCol = True
        Me.ProgramDetailsQAGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.ProgramDetailsQAGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ProgramDetailsQAGrid.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.ProgramDetailsQAGrid.InitiallyShowReadOnlyFieldsAsEditable = True
        Me.ProgramDetailsQAGrid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.ProgramDetailsQAGrid.Location = New System.Drawing.Point(0, 0)
        Me.ProgramDetailsQAGrid.Name = "ProgramDetailsQAGrid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ProgramDetailsQAGrid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ProgramDetailsQAGrid, Nothing)
        Me.ProgramDetailsQAGrid.Rows.Count = 2
        Me.ProgramDetailsQAGrid.Rows.DefaultSize = 17
        Me.ProgramDetailsQAGrid.Rows.MinSize = 21
        Me.ProgramDetailsQAGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.ProgramDetailsQAGrid.ShowCellLabels = True
        Me.ProgramDetailsQAGrid.ShowFixedRow = True
        Me.ProgramDetailsQAGrid.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.ProgramDetailsQAGrid.Size = New System.Drawing.Size(559, 383)
        Me.ProgramDetailsQAGrid.StyleInfo = resources.GetString("ProgramDetailsQAGrid.StyleInfo")
        Me.ProgramDetailsQAGrid.TabIndex = 0
        Me.ProgramDetailsQAGrid.TemplateID = 0
        Me.ProgramDetailsQAGrid.TemplateKey = ""
        Me.ProgramDetailsQAGrid.Visible = False
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.AliceBlue
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 144)
        Me.Splitter1.Name = "Splitter1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter1, Nothing)
        Me.Splitter1.Size = New System.Drawing.Size(1179, 3)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'ucCasePrograms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbCaseProgramDetail)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.ugbCasePrograms)
        Me.Name = "ucCasePrograms"
        Me.Size = New System.Drawing.Size(1179, 554)
        CType(Me.ugbCasePrograms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCasePrograms.ResumeLayout(False)
        Me.ugbCasePrograms.PerformLayout()
        CType(Me.fgCasePrograms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmCasePrograms.ResumeLayout(False)
        Me.utmCasePrograms.PerformLayout()
        CType(Me.ugbCaseProgramDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseProgramDetail.ResumeLayout(False)
        Me.pnlProgramDetails.ResumeLayout(False)
        CType(Me.ProgramDetailsQAGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ugbCasePrograms As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgCasePrograms As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents ugbCaseProgramDetail As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlProgramDetails As System.Windows.Forms.Panel
    Friend WithEvents utmCasePrograms As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddCaseProgram As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteExhibit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProgramDetailsQAGrid As FENRIZA.Court.CourtControls.PTGQAGrid
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter

End Class
