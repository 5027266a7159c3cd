<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucChargeDetailsMuni
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucChargeDetailsMuni))
        Dim TabAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlInitial = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.qa2 = New FENRIZA.Court.CourtControls.PTGQAGrid()
        Me.qa1 = New FENRIZA.Court.CourtControls.PTGQAGrid()
        Me.pnlCitations = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.txtSentenceNotes = New System.Windows.Forms.TextBox()
        Me.pnlRestitution = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.qaProc = New FENRIZA.Court.CourtControls.PTGQAGrid()
        Me.utcCharge = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.ultraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MdiClientController1 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.pnlInitial.SuspendLayout()
        CType(Me.qa2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qa1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.qaProc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utcCharge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcCharge.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlInitial
        '
        Me.pnlInitial.Controls.Add(Me.qa2)
        Me.pnlInitial.Controls.Add(Me.qa1)
        Me.pnlInitial.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlInitial.Name = "pnlInitial"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlInitial, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlInitial, "")
        Me.pnlInitial.Size = New System.Drawing.Size(996, 391)
        '
        'qa2
        '
        Me.qa2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.qa2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.qa2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qa2.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.qa2.ColumnInfo = "2,1,0,0,0,95,Columns:0{Width:36;Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.qa2.ExtendLastCol = True
        Me.qa2.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.qa2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.qa2.InitiallyShowReadOnlyFieldsAsEditable = True
        Me.qa2.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qa2.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qa2.Location = New System.Drawing.Point(411, 3)
        Me.qa2.Name = "qa2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.qa2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.qa2, Nothing)
        Me.qa2.Rows.Count = 2
        Me.qa2.Rows.DefaultSize = 17
        Me.qa2.Rows.MinSize = 21
        Me.qa2.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.qa2.ShowCellLabels = True
        Me.qa2.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.qa2.Size = New System.Drawing.Size(373, 384)
        Me.qa2.StyleInfo = resources.GetString("qa2.StyleInfo")
        Me.qa2.TabIndex = 6
        Me.qa2.TemplateID = 0
        Me.qa2.TemplateKey = ""
        '
        'qa1
        '
        Me.qa1.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.qa1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.qa1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qa1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.qa1.ColumnInfo = "2,1,0,0,0,95,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.qa1.ExtendLastCol = True
        Me.qa1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.qa1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.qa1.InitiallyShowReadOnlyFieldsAsEditable = True
        Me.qa1.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qa1.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qa1.Location = New System.Drawing.Point(3, 3)
        Me.qa1.Name = "qa1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.qa1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.qa1, Nothing)
        Me.qa1.Rows.Count = 2
        Me.qa1.Rows.DefaultSize = 17
        Me.qa1.Rows.MinSize = 21
        Me.qa1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.qa1.ShowCellLabels = True
        Me.qa1.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.qa1.Size = New System.Drawing.Size(373, 384)
        Me.qa1.StyleInfo = resources.GetString("qa1.StyleInfo")
        Me.qa1.TabIndex = 5
        Me.qa1.TemplateID = 0
        Me.qa1.TemplateKey = ""
        '
        'pnlCitations
        '
        Me.pnlCitations.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlCitations.Name = "pnlCitations"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCitations, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCitations, Nothing)
        Me.pnlCitations.Size = New System.Drawing.Size(996, 391)
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.txtSentenceNotes)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraTabPageControl1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraTabPageControl1, Nothing)
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(996, 391)
        '
        'txtSentenceNotes
        '
        Me.txtSentenceNotes.AcceptsReturn = True
        Me.txtSentenceNotes.AcceptsTab = True
        Me.txtSentenceNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSentenceNotes.Location = New System.Drawing.Point(13, 11)
        Me.txtSentenceNotes.Multiline = True
        Me.txtSentenceNotes.Name = "txtSentenceNotes"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSentenceNotes, "SentenceNotes")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSentenceNotes, "CaseCharge")
        Me.txtSentenceNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSentenceNotes.Size = New System.Drawing.Size(705, 365)
        Me.txtSentenceNotes.TabIndex = 0
        '
        'pnlRestitution
        '
        Me.pnlRestitution.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlRestitution.Name = "pnlRestitution"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlRestitution, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlRestitution, "")
        Me.pnlRestitution.Size = New System.Drawing.Size(996, 391)
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.qaProc)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraTabPageControl2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraTabPageControl2, Nothing)
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(996, 391)
        '
        'qaProc
        '
        Me.qaProc.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.qaProc.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.qaProc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qaProc.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.qaProc.ColumnInfo = "2,1,0,0,0,95,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.qaProc.ExtendLastCol = True
        Me.qaProc.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.qaProc.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.qaProc.InitiallyShowReadOnlyFieldsAsEditable = True
        Me.qaProc.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qaProc.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.qaProc.Location = New System.Drawing.Point(3, 0)
        Me.qaProc.Name = "qaProc"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.qaProc, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.qaProc, Nothing)
        Me.qaProc.Rows.Count = 2
        Me.qaProc.Rows.DefaultSize = 17
        Me.qaProc.Rows.MinSize = 21
        Me.qaProc.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.qaProc.ShowCellLabels = True
        Me.qaProc.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.qaProc.Size = New System.Drawing.Size(373, 384)
        Me.qaProc.StyleInfo = resources.GetString("qaProc.StyleInfo")
        Me.qaProc.TabIndex = 6
        Me.qaProc.TemplateID = 0
        Me.qaProc.TemplateKey = ""
        '
        'utcCharge
        '
        TabAppearance1.BackColor = System.Drawing.Color.AliceBlue
        Me.utcCharge.ActiveTabAppearance = TabAppearance1
        Appearance3.BackColor = System.Drawing.Color.AliceBlue
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.utcCharge.Appearance = Appearance3
        Me.utcCharge.Controls.Add(Me.ultraTabSharedControlsPage1)
        Me.utcCharge.Controls.Add(Me.pnlRestitution)
        Me.utcCharge.Controls.Add(Me.pnlInitial)
        Me.utcCharge.Controls.Add(Me.pnlCitations)
        Me.utcCharge.Controls.Add(Me.UltraTabPageControl2)
        Me.utcCharge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcCharge.Location = New System.Drawing.Point(0, 0)
        Me.utcCharge.Name = "utcCharge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utcCharge, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utcCharge, "")
        Me.utcCharge.SharedControlsPage = Me.ultraTabSharedControlsPage1
        Me.utcCharge.Size = New System.Drawing.Size(1000, 414)
        Me.utcCharge.TabIndex = 0
        Appearance4.Image = My.Resources.Resources.Folder_32
        UltraTab1.Appearance = Appearance4
        UltraTab1.Key = "initial"
        UltraTab1.TabPage = Me.pnlInitial
        UltraTab1.Text = "&Charge"
        Appearance5.Image = My.Resources.Resources.Citation_16
        UltraTab2.Appearance = Appearance5
        UltraTab2.Key = "citations"
        UltraTab2.TabPage = Me.pnlCitations
        UltraTab2.Text = "Ci&tation"
        Appearance6.Image = My.Resources.Resources.Reports_16
        UltraTab3.Appearance = Appearance6
        UltraTab3.Key = "sentencingnotes"
        UltraTab3.TabPage = Me.UltraTabPageControl1
        UltraTab3.Text = "Notes"
        Appearance7.Image = My.Resources.Resources.Sign_Dollar___Green_16
        UltraTab4.Appearance = Appearance7
        UltraTab4.Key = "restitution"
        UltraTab4.TabPage = Me.pnlRestitution
        UltraTab4.Text = "Restitutio&n"
        Appearance8.Image = My.Resources.Resources.General_Ledger
        UltraTab5.Appearance = Appearance8
        UltraTab5.Key = "procrec"
        UltraTab5.TabPage = Me.UltraTabPageControl2
        UltraTab5.Text = "Prosecutor Recommendation"
        Me.utcCharge.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab4, UltraTab5})
        Me.utcCharge.TabStop = False
        Me.utcCharge.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2003
        '
        'ultraTabSharedControlsPage1
        '
        Me.ultraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.ultraTabSharedControlsPage1.Name = "ultraTabSharedControlsPage1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ultraTabSharedControlsPage1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ultraTabSharedControlsPage1, "")
        Me.ultraTabSharedControlsPage1.Size = New System.Drawing.Size(996, 391)
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(351, 182)
        Me.Button1.Name = "Button1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Button1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Button1, "")
        Me.Button1.Size = New System.Drawing.Size(91, 23)
        Me.Button1.TabIndex = 131
        Me.Button1.Text = "Add Restitution"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MdiClientController1
        '
        Me.MdiClientController1.DoubleBuffer = False
        Me.MdiClientController1.ParentForm = Nothing
        '
        'ucChargeDetailsMuni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.utcCharge)
        Me.Name = "ucChargeDetailsMuni"
        Me.Size = New System.Drawing.Size(1000, 414)
        Me.pnlInitial.ResumeLayout(False)
        CType(Me.qa2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qa1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.qaProc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utcCharge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcCharge.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utcCharge As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Private WithEvents ultraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents pnlRestitution As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlInitial As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents pnlCitations As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents txtSentenceNotes As System.Windows.Forms.TextBox
    Friend WithEvents qa2 As FENRIZA.Court.CourtControls.PTGQAGrid
    Friend WithEvents qa1 As FENRIZA.Court.CourtControls.PTGQAGrid
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents qaProc As FENRIZA.Court.CourtControls.PTGQAGrid
    Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController

End Class
