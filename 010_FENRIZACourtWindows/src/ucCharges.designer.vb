<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCharges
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCharges))
        Me.ucCharges_Fill_Panel = New System.Windows.Forms.Panel()
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.sc2 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtInitialChargeStatus = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.AddCharge = New System.Windows.Forms.ToolStripButton()
        Me.DeleteCharge = New System.Windows.Forms.ToolStripButton()
        Me.CopyCharge = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MoveUp = New System.Windows.Forms.ToolStripButton()
        Me.MoveDown = New System.Windows.Forms.ToolStripButton()
        Me.ResequenceCharges = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearSentencing = New System.Windows.Forms.ToolStripButton()
        Me.ViewSentencing = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Citation = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SendToTCATS = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendCitation = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendDisposition = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CitationAndDisposition = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeTCATSFlag = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeTCATSFlagCitation = New System.Windows.Forms.ToolStripMenuItem()
        Me.TCATSCitationAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.TCATSCitationUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TCATSCitationNoAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeTCATSFlagDisposition = New System.Windows.Forms.ToolStripMenuItem()
        Me.TCATSDispositionAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.TCATSDispositionUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TCATSDispositionNoAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ValidateCitation = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveCitation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ApproveToSendToTCATS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Print = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Templates = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SaveSentencingAsNewTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyTemplateToSentencing = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveProsecutorRecommendationAsNewTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyTemplateToProsecutorRecommendation = New System.Windows.Forms.ToolStripMenuItem()
        Me.pmtDispositionTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAcceptRecommended = New System.Windows.Forms.ToolStripButton()
        Me.MdiClientController1 = New FENRIZA.Shared.WinForms.MdiClientController()
        Me.countToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ucCharges_Fill_Panel.SuspendLayout()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc2.Panel1.SuspendLayout()
        Me.sc2.Panel2.SuspendLayout()
        Me.sc2.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ucCharges_Fill_Panel
        '
        Me.ucCharges_Fill_Panel.Controls.Add(Me.sc1)
        Me.ucCharges_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ucCharges_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucCharges_Fill_Panel.Location = New System.Drawing.Point(0, 25)
        Me.ucCharges_Fill_Panel.Name = "ucCharges_Fill_Panel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ucCharges_Fill_Panel, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ucCharges_Fill_Panel, "")
        Me.ucCharges_Fill_Panel.Size = New System.Drawing.Size(1175, 575)
        Me.ucCharges_Fill_Panel.TabIndex = 0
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
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.sc1.Panel1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.sc1.Panel1, "")
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.sc1.Panel2.Controls.Add(Me.sc2)
        Me.sc1.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.sc1.Panel2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.sc1.Panel2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.sc1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.sc1, "")
        Me.sc1.Size = New System.Drawing.Size(1175, 575)
        Me.sc1.SplitterDistance = 347
        Me.sc1.SplitterWidth = 2
        Me.sc1.TabIndex = 0
        Me.sc1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.fgCharges)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel1, "")
        Me.Panel1.Size = New System.Drawing.Size(1173, 345)
        Me.Panel1.TabIndex = 0
        '
        'fgCharges
        '
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCharges, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCharges, "")
        Me.fgCharges.Rows.Count = 3
        Me.fgCharges.Rows.DefaultSize = 19
        Me.fgCharges.Rows.MinSize = 18
        Me.fgCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgCharges.Size = New System.Drawing.Size(1173, 345)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 1
        Me.fgCharges.TabStop = False
        '
        'sc2
        '
        Me.sc2.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc2.Location = New System.Drawing.Point(1, 1)
        Me.sc2.Name = "sc2"
        '
        'sc2.Panel1
        '
        Me.sc2.Panel1.Controls.Add(Me.Panel2)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.sc2.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.sc2.Panel1, Nothing)
        '
        'sc2.Panel2
        '
        Me.sc2.Panel2.Controls.Add(Me.Panel3)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.sc2.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.sc2.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.sc2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.sc2, Nothing)
        Me.sc2.Size = New System.Drawing.Size(1173, 224)
        Me.sc2.SplitterDistance = 535
        Me.sc2.SplitterWidth = 2
        Me.sc2.TabIndex = 0
        Me.sc2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel2, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel2, "")
        Me.Panel2.Size = New System.Drawing.Size(535, 224)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel3, Nothing)
        Me.Panel3.Size = New System.Drawing.Size(636, 224)
        Me.Panel3.TabIndex = 1
        '
        'txtInitialChargeStatus
        '
        Me.txtInitialChargeStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtInitialChargeStatus.BackColor = System.Drawing.SystemColors.Window
        Me.txtInitialChargeStatus.DisplayClassObject = Nothing
        Me.txtInitialChargeStatus.Location = New System.Drawing.Point(65, 50)
        Me.txtInitialChargeStatus.Name = "txtInitialChargeStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtInitialChargeStatus, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtInitialChargeStatus, "")
        Me.txtInitialChargeStatus.FENRIZADisplayClass = "G.Lookups"
        Me.txtInitialChargeStatus.FENRIZADisplayMember = "Code"
        Me.txtInitialChargeStatus.FENRIZAFilter.Field = "LookupGroup"
        Me.txtInitialChargeStatus.FENRIZAFilter.Value = "InitialChargeStatus"
        Me.txtInitialChargeStatus.FENRIZAForceUpperCase = True
        Me.txtInitialChargeStatus.FENRIZAValueMember = "Code"
        Me.txtInitialChargeStatus.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.txtInitialChargeStatus.Size = New System.Drawing.Size(29, 20)
        Me.txtInitialChargeStatus.TabIndex = 42
        Me.txtInitialChargeStatus.Value = ""
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCharge, Me.DeleteCharge, Me.CopyCharge, Me.ToolStripSeparator1, Me.MoveUp, Me.MoveDown, Me.ResequenceCharges, Me.ToolStripSeparator2, Me.ClearSentencing, Me.ViewSentencing, Me.ToolStripSeparator3, Me.Citation, Me.ToolStripSeparator4, Me.Print, Me.ToolStripSeparator5, Me.Templates, Me.ToolStripSeparator12, Me.btnAcceptRecommended})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utmMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utmMain, Nothing)
        Me.utmMain.Size = New System.Drawing.Size(1175, 25)
        Me.utmMain.TabIndex = 5
        Me.utmMain.Text = "ToolStrip1"
        '
        'AddCharge
        '
        Me.AddCharge.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AddCharge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.AddCharge.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.AddCharge_16
        Me.AddCharge.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddCharge.Name = "AddCharge"
        Me.AddCharge.Size = New System.Drawing.Size(23, 22)
        Me.AddCharge.Text = "Add Charge"
        '
        'DeleteCharge
        '
        Me.DeleteCharge.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteCharge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.DeleteCharge.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.DeleteCharge_16
        Me.DeleteCharge.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteCharge.Name = "DeleteCharge"
        Me.DeleteCharge.Size = New System.Drawing.Size(23, 22)
        Me.DeleteCharge.Text = "Delete Charge"
        '
        'CopyCharge
        '
        Me.CopyCharge.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyCharge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.CopyCharge.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.copy_charge16
        Me.CopyCharge.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyCharge.Name = "CopyCharge"
        Me.CopyCharge.Size = New System.Drawing.Size(23, 22)
        Me.CopyCharge.Text = "Copy Charge"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'MoveUp
        '
        Me.MoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MoveUp.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.ArrowUp_16
        Me.MoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MoveUp.Name = "MoveUp"
        Me.MoveUp.Size = New System.Drawing.Size(23, 22)
        Me.MoveUp.Text = "Move Count Up"
        Me.MoveUp.ToolTipText = "Move Up"
        '
        'MoveDown
        '
        Me.MoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MoveDown.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.ArrowDown_16
        Me.MoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MoveDown.Name = "MoveDown"
        Me.MoveDown.Size = New System.Drawing.Size(23, 22)
        Me.MoveDown.Text = "Move Count Down"
        Me.MoveDown.ToolTipText = "Move Down"
        '
        'ResequenceCharges
        '
        Me.ResequenceCharges.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ResequenceCharges.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Calendar2_16
        Me.ResequenceCharges.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ResequenceCharges.Name = "ResequenceCharges"
        Me.ResequenceCharges.Size = New System.Drawing.Size(23, 22)
        Me.ResequenceCharges.Text = "Resequence Charges"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ClearSentencing
        '
        Me.ClearSentencing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ClearSentencing.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.charges_clear_sentencing_16
        Me.ClearSentencing.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClearSentencing.Name = "ClearSentencing"
        Me.ClearSentencing.Size = New System.Drawing.Size(23, 22)
        Me.ClearSentencing.Text = "Clear Sentencing"
        '
        'ViewSentencing
        '
        Me.ViewSentencing.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ViewSentencing.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Window_Search_16
        Me.ViewSentencing.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ViewSentencing.Name = "ViewSentencing"
        Me.ViewSentencing.Size = New System.Drawing.Size(23, 22)
        Me.ViewSentencing.Text = "View Sentencing"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'Citation
        '
        Me.Citation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Citation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendToTCATS, Me.ChangeTCATSFlag, Me.ToolStripSeparator6, Me.ValidateCitation, Me.RemoveCitation, Me.ToolStripSeparator7, Me.ApproveToSendToTCATS})
        Me.Citation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Citation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Citation.Name = "Citation"
        Me.Citation.Size = New System.Drawing.Size(62, 22)
        Me.Citation.Text = "Citation"
        '
        'SendToTCATS
        '
        Me.SendToTCATS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendCitation, Me.SendDisposition, Me.ToolStripSeparator9, Me.CitationAndDisposition})
        Me.SendToTCATS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.SendToTCATS.Name = "SendToTCATS"
        Me.SendToTCATS.Size = New System.Drawing.Size(278, 22)
        Me.SendToTCATS.Text = "Send To TCATS"
        '
        'SendCitation
        '
        Me.SendCitation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.SendCitation.Name = "SendCitation"
        Me.SendCitation.Size = New System.Drawing.Size(201, 22)
        Me.SendCitation.Text = "Citation"
        Me.SendCitation.ToolTipText = "Send Citation"
        '
        'SendDisposition
        '
        Me.SendDisposition.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.SendDisposition.Name = "SendDisposition"
        Me.SendDisposition.Size = New System.Drawing.Size(201, 22)
        Me.SendDisposition.Text = "Disposition"
        Me.SendDisposition.ToolTipText = "Send Disposition"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(198, 6)
        '
        'CitationAndDisposition
        '
        Me.CitationAndDisposition.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.CitationAndDisposition.Name = "CitationAndDisposition"
        Me.CitationAndDisposition.Size = New System.Drawing.Size(201, 22)
        Me.CitationAndDisposition.Text = "Citation and Disposition"
        Me.CitationAndDisposition.ToolTipText = "Citation and Disposition"
        '
        'ChangeTCATSFlag
        '
        Me.ChangeTCATSFlag.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeTCATSFlagCitation, Me.ChangeTCATSFlagDisposition})
        Me.ChangeTCATSFlag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ChangeTCATSFlag.Name = "ChangeTCATSFlag"
        Me.ChangeTCATSFlag.Size = New System.Drawing.Size(278, 22)
        Me.ChangeTCATSFlag.Text = "Change TCATS Flag"
        '
        'ChangeTCATSFlagCitation
        '
        Me.ChangeTCATSFlagCitation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TCATSCitationAdd, Me.TCATSCitationUpdate, Me.ToolStripSeparator10, Me.TCATSCitationNoAction})
        Me.ChangeTCATSFlagCitation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ChangeTCATSFlagCitation.Name = "ChangeTCATSFlagCitation"
        Me.ChangeTCATSFlagCitation.Size = New System.Drawing.Size(133, 22)
        Me.ChangeTCATSFlagCitation.Text = "Citation"
        '
        'TCATSCitationAdd
        '
        Me.TCATSCitationAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.TCATSCitationAdd.Name = "TCATSCitationAdd"
        Me.TCATSCitationAdd.Size = New System.Drawing.Size(132, 22)
        Me.TCATSCitationAdd.Text = "Add"
        Me.TCATSCitationAdd.ToolTipText = "TCATS Citation Add"
        '
        'TCATSCitationUpdate
        '
        Me.TCATSCitationUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.TCATSCitationUpdate.Name = "TCATSCitationUpdate"
        Me.TCATSCitationUpdate.Size = New System.Drawing.Size(132, 22)
        Me.TCATSCitationUpdate.Text = "Update"
        Me.TCATSCitationUpdate.ToolTipText = "TCATS Citation Update"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(129, 6)
        '
        'TCATSCitationNoAction
        '
        Me.TCATSCitationNoAction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.TCATSCitationNoAction.Name = "TCATSCitationNoAction"
        Me.TCATSCitationNoAction.Size = New System.Drawing.Size(132, 22)
        Me.TCATSCitationNoAction.Text = "Don't Send"
        Me.TCATSCitationNoAction.ToolTipText = "TCATS Citation No Action"
        '
        'ChangeTCATSFlagDisposition
        '
        Me.ChangeTCATSFlagDisposition.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TCATSDispositionAdd, Me.TCATSDispositionUpdate, Me.ToolStripSeparator11, Me.TCATSDispositionNoAction})
        Me.ChangeTCATSFlagDisposition.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ChangeTCATSFlagDisposition.Name = "ChangeTCATSFlagDisposition"
        Me.ChangeTCATSFlagDisposition.Size = New System.Drawing.Size(133, 22)
        Me.ChangeTCATSFlagDisposition.Text = "Disposition"
        '
        'TCATSDispositionAdd
        '
        Me.TCATSDispositionAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.TCATSDispositionAdd.Name = "TCATSDispositionAdd"
        Me.TCATSDispositionAdd.Size = New System.Drawing.Size(132, 22)
        Me.TCATSDispositionAdd.Text = "Add"
        Me.TCATSDispositionAdd.ToolTipText = "TCATS Disposition Add"
        '
        'TCATSDispositionUpdate
        '
        Me.TCATSDispositionUpdate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.TCATSDispositionUpdate.Name = "TCATSDispositionUpdate"
        Me.TCATSDispositionUpdate.Size = New System.Drawing.Size(132, 22)
        Me.TCATSDispositionUpdate.Text = "Update"
        Me.TCATSDispositionUpdate.ToolTipText = "TCATS Disposition Update"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(129, 6)
        '
        'TCATSDispositionNoAction
        '
        Me.TCATSDispositionNoAction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.TCATSDispositionNoAction.Name = "TCATSDispositionNoAction"
        Me.TCATSDispositionNoAction.Size = New System.Drawing.Size(132, 22)
        Me.TCATSDispositionNoAction.Text = "Don't Send"
        Me.TCATSDispositionNoAction.ToolTipText = "TCATS Disposition No Action"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(275, 6)
        '
        'ValidateCitation
        '
        Me.ValidateCitation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ValidateCitation.Name = "ValidateCitation"
        Me.ValidateCitation.Size = New System.Drawing.Size(278, 22)
        Me.ValidateCitation.Text = "Validate Citation"
        Me.ValidateCitation.ToolTipText = "Validate Citation"
        '
        'RemoveCitation
        '
        Me.RemoveCitation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.RemoveCitation.Name = "RemoveCitation"
        Me.RemoveCitation.Size = New System.Drawing.Size(278, 22)
        Me.RemoveCitation.Text = "Remove Citation (Previously Assigned)"
        Me.RemoveCitation.ToolTipText = "Remove Citation"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(275, 6)
        '
        'ApproveToSendToTCATS
        '
        Me.ApproveToSendToTCATS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ApproveToSendToTCATS.Name = "ApproveToSendToTCATS"
        Me.ApproveToSendToTCATS.Size = New System.Drawing.Size(278, 22)
        Me.ApproveToSendToTCATS.Text = "Approve To Send To TCATS"
        Me.ApproveToSendToTCATS.ToolTipText = "Approve To Send To TCATS"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'Print
        '
        Me.Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Print.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Print.Name = "Print"
        Me.Print.Size = New System.Drawing.Size(45, 22)
        Me.Print.Text = "Print"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'Templates
        '
        Me.Templates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Templates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveSentencingAsNewTemplate, Me.ApplyTemplateToSentencing, Me.ToolStripSeparator8, Me.SaveProsecutorRecommendationAsNewTemplate, Me.ApplyTemplateToProsecutorRecommendation, Me.pmtDispositionTemplate})
        Me.Templates.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Templates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Templates.Name = "Templates"
        Me.Templates.Size = New System.Drawing.Size(75, 22)
        Me.Templates.Text = "Templates"
        '
        'SaveSentencingAsNewTemplate
        '
        Me.SaveSentencingAsNewTemplate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.SaveSentencingAsNewTemplate.Name = "SaveSentencingAsNewTemplate"
        Me.SaveSentencingAsNewTemplate.Size = New System.Drawing.Size(352, 22)
        Me.SaveSentencingAsNewTemplate.Text = "Save Sentencing As New Template"
        Me.SaveSentencingAsNewTemplate.ToolTipText = "Save Sentencing As New Template"
        '
        'ApplyTemplateToSentencing
        '
        Me.ApplyTemplateToSentencing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ApplyTemplateToSentencing.Name = "ApplyTemplateToSentencing"
        Me.ApplyTemplateToSentencing.Size = New System.Drawing.Size(352, 22)
        Me.ApplyTemplateToSentencing.Text = "Apply Template To Sentencing"
        Me.ApplyTemplateToSentencing.ToolTipText = "Apply Template To Sentencing"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(349, 6)
        '
        'SaveProsecutorRecommendationAsNewTemplate
        '
        Me.SaveProsecutorRecommendationAsNewTemplate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.SaveProsecutorRecommendationAsNewTemplate.Name = "SaveProsecutorRecommendationAsNewTemplate"
        Me.SaveProsecutorRecommendationAsNewTemplate.Size = New System.Drawing.Size(352, 22)
        Me.SaveProsecutorRecommendationAsNewTemplate.Text = "Save Prosecutor Recommendation As New Template"
        Me.SaveProsecutorRecommendationAsNewTemplate.ToolTipText = "Save Prosecutor Recommendation As New Template"
        '
        'ApplyTemplateToProsecutorRecommendation
        '
        Me.ApplyTemplateToProsecutorRecommendation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ApplyTemplateToProsecutorRecommendation.Name = "ApplyTemplateToProsecutorRecommendation"
        Me.ApplyTemplateToProsecutorRecommendation.Size = New System.Drawing.Size(352, 22)
        Me.ApplyTemplateToProsecutorRecommendation.Text = "Apply Template To Prosecutor Recommendation"
        Me.ApplyTemplateToProsecutorRecommendation.ToolTipText = "Apply Template To Prosecutor Recommendation"
        '
        'pmtDispositionTemplate
        '
        Me.pmtDispositionTemplate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.pmtDispositionTemplate.Name = "pmtDispositionTemplate"
        Me.pmtDispositionTemplate.Size = New System.Drawing.Size(352, 22)
        Me.pmtDispositionTemplate.Text = "Disposition Template"
        Me.pmtDispositionTemplate.ToolTipText = "Disposition Template"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'btnAcceptRecommended
        '
        Me.btnAcceptRecommended.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAcceptRecommended.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAcceptRecommended.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAcceptRecommended.Name = "btnAcceptRecommended"
        Me.btnAcceptRecommended.Size = New System.Drawing.Size(132, 22)
        Me.btnAcceptRecommended.Text = "Accept Recommended"
        Me.btnAcceptRecommended.ToolTipText = "Populate Sentencing with Recommendations"
        '
        'MdiClientController1
        '
        Me.MdiClientController1.DoubleBuffer = False
        Me.MdiClientController1.ParentForm = Nothing
        '
        'ucCharges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ucCharges_Fill_Panel)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucCharges"
        Me.Size = New System.Drawing.Size(1175, 600)
        Me.ucCharges_Fill_Panel.ResumeLayout(False)
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        Me.sc1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc2.Panel1.ResumeLayout(False)
        Me.sc2.Panel2.ResumeLayout(False)
        Me.sc2.ResumeLayout(False)
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ucCharges_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents countToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents txtInitialChargeStatus As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents sc2 As System.Windows.Forms.SplitContainer
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents AddCharge As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteCharge As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyCharge As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents MoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResequenceCharges As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearSentencing As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewSentencing As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Citation As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Print As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Templates As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SendToTCATS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeTCATSFlag As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ValidateCitation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveCitation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ApproveToSendToTCATS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendCitation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendDisposition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeTCATSFlagCitation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeTCATSFlagDisposition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCATSCitationAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCATSCitationUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCATSCitationNoAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCATSDispositionAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCATSDispositionUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCATSDispositionNoAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CitationAndDisposition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSentencingAsNewTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyTemplateToSentencing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveProsecutorRecommendationAsNewTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyTemplateToProsecutorRecommendation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pmtDispositionTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAcceptRecommended As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

End Class
