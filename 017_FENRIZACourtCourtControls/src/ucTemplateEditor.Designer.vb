Imports FENRIZA.Court.Business.MetadataCache

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTemplateEditor
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlQuestionTop = New System.Windows.Forms.Panel()
        Me.grpQuestionSettings = New System.Windows.Forms.GroupBox()
        Me.pgrQuestionSettings = New System.Windows.Forms.PropertyGrid()
        Me.pnlQuestionMovement = New System.Windows.Forms.Panel()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.splQuestionsToSettings = New System.Windows.Forms.Splitter()
        Me.grpQuestions = New System.Windows.Forms.GroupBox()
        Me.fgQuestions = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.grbQuestionBottom = New System.Windows.Forms.GroupBox()
        Me.btnDeleteSelected = New System.Windows.Forms.Button()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.cmbSourceField = New System.Windows.Forms.ComboBox()
        Me.lblSourceField = New System.Windows.Forms.Label()
        Me.cmbSourceObject = New System.Windows.Forms.ComboBox()
        Me.lblSourceObject = New System.Windows.Forms.Label()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.grpGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCreatedBy = New System.Windows.Forms.Label()
        Me.lblCreatedDate = New System.Windows.Forms.Label()
        Me.lblCreated = New System.Windows.Forms.Label()
        Me.chkShowImage = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblTemplateKey = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtTemplateKey = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.fenriZaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.utcControls = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.btnAddHeader = New System.Windows.Forms.Button()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.pnlQuestionTop.SuspendLayout()
        Me.grpQuestionSettings.SuspendLayout()
        Me.pnlQuestionMovement.SuspendLayout()
        Me.grpQuestions.SuspendLayout()
        CType(Me.fgQuestions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbQuestionBottom.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.grpGroupBox1.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.pnlQuestionTop)
        Me.UltraTabPageControl2.Controls.Add(Me.grbQuestionBottom)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.UltraTabPageControl2, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.UltraTabPageControl2, "")
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(614, 444)
        '
        'pnlQuestionTop
        '
        Me.pnlQuestionTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlQuestionTop.Controls.Add(Me.grpQuestionSettings)
        Me.pnlQuestionTop.Controls.Add(Me.pnlQuestionMovement)
        Me.pnlQuestionTop.Controls.Add(Me.splQuestionsToSettings)
        Me.pnlQuestionTop.Controls.Add(Me.grpQuestions)
        Me.pnlQuestionTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlQuestionTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlQuestionTop.Name = "pnlQuestionTop"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlQuestionTop, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlQuestionTop, "")
        Me.pnlQuestionTop.Size = New System.Drawing.Size(614, 360)
        Me.pnlQuestionTop.TabIndex = 3
        '
        'grpQuestionSettings
        '
        Me.grpQuestionSettings.BackColor = System.Drawing.Color.Transparent
        Me.grpQuestionSettings.Controls.Add(Me.pgrQuestionSettings)
        Me.grpQuestionSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpQuestionSettings.Location = New System.Drawing.Point(385, 0)
        Me.grpQuestionSettings.Name = "grpQuestionSettings"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.grpQuestionSettings, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.grpQuestionSettings, "")
        Me.grpQuestionSettings.Size = New System.Drawing.Size(229, 360)
        Me.grpQuestionSettings.TabIndex = 7
        Me.grpQuestionSettings.TabStop = False
        Me.grpQuestionSettings.Text = "Question Settings"
        '
        'pgrQuestionSettings
        '
        Me.pgrQuestionSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pgrQuestionSettings.Location = New System.Drawing.Point(0, 14)
        Me.pgrQuestionSettings.Name = "pgrQuestionSettings"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pgrQuestionSettings, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pgrQuestionSettings, "")
        Me.pgrQuestionSettings.Size = New System.Drawing.Size(229, 302)
        Me.pgrQuestionSettings.TabIndex = 0
        '
        'pnlQuestionMovement
        '
        Me.pnlQuestionMovement.Controls.Add(Me.btnDown)
        Me.pnlQuestionMovement.Controls.Add(Me.btnUp)
        Me.pnlQuestionMovement.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlQuestionMovement.Location = New System.Drawing.Point(329, 0)
        Me.pnlQuestionMovement.Name = "pnlQuestionMovement"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.pnlQuestionMovement, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.pnlQuestionMovement, "")
        Me.pnlQuestionMovement.Size = New System.Drawing.Size(56, 360)
        Me.pnlQuestionMovement.TabIndex = 6
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown.Location = New System.Drawing.Point(6, 43)
        Me.btnDown.Name = "btnDown"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnDown, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnDown, "")
        Me.btnDown.Size = New System.Drawing.Size(38, 23)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(6, 14)
        Me.btnUp.Name = "btnUp"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnUp, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnUp, "")
        Me.btnUp.Size = New System.Drawing.Size(38, 23)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'splQuestionsToSettings
        '
        Me.splQuestionsToSettings.Location = New System.Drawing.Point(326, 0)
        Me.splQuestionsToSettings.Name = "splQuestionsToSettings"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.splQuestionsToSettings, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.splQuestionsToSettings, "")
        Me.splQuestionsToSettings.Size = New System.Drawing.Size(3, 360)
        Me.splQuestionsToSettings.TabIndex = 1
        Me.splQuestionsToSettings.TabStop = False
        '
        'grpQuestions
        '
        Me.grpQuestions.BackColor = System.Drawing.Color.Transparent
        Me.grpQuestions.Controls.Add(Me.fgQuestions)
        Me.grpQuestions.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpQuestions.Location = New System.Drawing.Point(0, 0)
        Me.grpQuestions.Name = "grpQuestions"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.grpQuestions, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.grpQuestions, "")
        Me.grpQuestions.Size = New System.Drawing.Size(326, 360)
        Me.grpQuestions.TabIndex = 5
        Me.grpQuestions.TabStop = False
        Me.grpQuestions.Text = "Questions"
        '
        'fgQuestions
        '
        Me.fgQuestions.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.fgQuestions.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgQuestions.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgQuestions.ColumnInfo = "2,1,0,0,0,85,Columns:0{AllowSorting:False;Name:""Question"";Caption:""Question"";Allo" & _
    "wDragging:False;StyleFixed:""ImageAlign:LeftBottom;"";}" & vbTab & "1{Name:""Answer"";Caption:""Answ" & _
    "er (Field)"";}" & vbTab
        Me.fgQuestions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgQuestions.ExtendLastCol = True
        Me.fgQuestions.Location = New System.Drawing.Point(3, 16)
        Me.fgQuestions.Name = "fgQuestions"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.fgQuestions, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.fgQuestions, "")
        Me.fgQuestions.Rows.Count = 1
        Me.fgQuestions.Rows.DefaultSize = 17
        Me.fgQuestions.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgQuestions.Size = New System.Drawing.Size(320, 341)
        Me.fgQuestions.TabIndex = 0
        '
        'grbQuestionBottom
        '
        Me.grbQuestionBottom.BackColor = System.Drawing.Color.Transparent
        Me.grbQuestionBottom.Controls.Add(Me.btnAddHeader)
        Me.grbQuestionBottom.Controls.Add(Me.btnDeleteSelected)
        Me.grbQuestionBottom.Controls.Add(Me.btnAddNew)
        Me.grbQuestionBottom.Controls.Add(Me.cmbSourceField)
        Me.grbQuestionBottom.Controls.Add(Me.lblSourceField)
        Me.grbQuestionBottom.Controls.Add(Me.cmbSourceObject)
        Me.grbQuestionBottom.Controls.Add(Me.lblSourceObject)
        Me.grbQuestionBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grbQuestionBottom.Location = New System.Drawing.Point(0, 360)
        Me.grbQuestionBottom.Name = "grbQuestionBottom"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.grbQuestionBottom, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.grbQuestionBottom, "")
        Me.grbQuestionBottom.Size = New System.Drawing.Size(614, 84)
        Me.grbQuestionBottom.TabIndex = 2
        Me.grbQuestionBottom.TabStop = False
        Me.grbQuestionBottom.Text = "Add New Question"
        '
        'btnDeleteSelected
        '
        Me.btnDeleteSelected.Location = New System.Drawing.Point(297, 38)
        Me.btnDeleteSelected.Name = "btnDeleteSelected"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnDeleteSelected, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnDeleteSelected, "")
        Me.btnDeleteSelected.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteSelected.TabIndex = 5
        Me.btnDeleteSelected.Text = "Delete Selected"
        Me.btnDeleteSelected.UseVisualStyleBackColor = True
        '
        'btnAddNew
        '
        Me.btnAddNew.Location = New System.Drawing.Point(216, 38)
        Me.btnAddNew.Name = "btnAddNew"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnAddNew, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnAddNew, "")
        Me.btnAddNew.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNew.TabIndex = 4
        Me.btnAddNew.Text = "&Add New"
        Me.btnAddNew.UseVisualStyleBackColor = True
        '
        'cmbSourceField
        '
        Me.cmbSourceField.FormattingEnabled = True
        Me.cmbSourceField.Location = New System.Drawing.Point(90, 40)
        Me.cmbSourceField.Name = "cmbSourceField"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.cmbSourceField, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.cmbSourceField, "")
        Me.cmbSourceField.Size = New System.Drawing.Size(120, 21)
        Me.cmbSourceField.TabIndex = 3
        '
        'lblSourceField
        '
        Me.lblSourceField.AutoSize = True
        Me.lblSourceField.Location = New System.Drawing.Point(6, 43)
        Me.lblSourceField.Name = "lblSourceField"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblSourceField, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblSourceField, "")
        Me.lblSourceField.Size = New System.Drawing.Size(69, 13)
        Me.lblSourceField.TabIndex = 2
        Me.lblSourceField.Text = "Source Field:"
        '
        'cmbSourceObject
        '
        Me.cmbSourceObject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSourceObject.FormattingEnabled = True
        Me.cmbSourceObject.Location = New System.Drawing.Point(90, 13)
        Me.cmbSourceObject.Name = "cmbSourceObject"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.cmbSourceObject, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.cmbSourceObject, "")
        Me.cmbSourceObject.Size = New System.Drawing.Size(120, 21)
        Me.cmbSourceObject.TabIndex = 1
        '
        'lblSourceObject
        '
        Me.lblSourceObject.AutoSize = True
        Me.lblSourceObject.Location = New System.Drawing.Point(6, 16)
        Me.lblSourceObject.Name = "lblSourceObject"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblSourceObject, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblSourceObject, "")
        Me.lblSourceObject.Size = New System.Drawing.Size(78, 13)
        Me.lblSourceObject.TabIndex = 0
        Me.lblSourceObject.Text = "Source Object:"
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.grpGroupBox1)
        Me.UltraTabPageControl1.Controls.Add(Me.chkShowImage)
        Me.UltraTabPageControl1.Controls.Add(Me.Label1)
        Me.UltraTabPageControl1.Controls.Add(Me.TextBox1)
        Me.UltraTabPageControl1.Controls.Add(Me.lblTemplateKey)
        Me.UltraTabPageControl1.Controls.Add(Me.txtDescription)
        Me.UltraTabPageControl1.Controls.Add(Me.txtTemplateKey)
        Me.UltraTabPageControl1.Controls.Add(Me.lblDescription)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.UltraTabPageControl1, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.UltraTabPageControl1, "")
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(614, 444)
        '
        'grpGroupBox1
        '
        Me.grpGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.grpGroupBox1.Controls.Add(Me.Label2)
        Me.grpGroupBox1.Controls.Add(Me.Label3)
        Me.grpGroupBox1.Controls.Add(Me.Label4)
        Me.grpGroupBox1.Controls.Add(Me.lblCreatedBy)
        Me.grpGroupBox1.Controls.Add(Me.lblCreatedDate)
        Me.grpGroupBox1.Controls.Add(Me.lblCreated)
        Me.grpGroupBox1.Location = New System.Drawing.Point(3, 341)
        Me.grpGroupBox1.Name = "grpGroupBox1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.grpGroupBox1, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.grpGroupBox1, "")
        Me.grpGroupBox1.Size = New System.Drawing.Size(608, 100)
        Me.grpGroupBox1.TabIndex = 19
        Me.grpGroupBox1.TabStop = False
        Me.grpGroupBox1.Text = "Modification Info"
        Me.grpGroupBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(191, 44)
        Me.Label2.Name = "Label2"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label2, "ModifyByUserID")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, "Template")
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ModifiedBy"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(90, 44)
        Me.Label3.Name = "Label3"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label3, "ModifyDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, "Template")
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ModifiedDate"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 44)
        Me.Label4.Name = "Label4"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label4, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, "")
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Last Modified:"
        '
        'lblCreatedBy
        '
        Me.lblCreatedBy.AutoSize = True
        Me.lblCreatedBy.Location = New System.Drawing.Point(191, 16)
        Me.lblCreatedBy.Name = "lblCreatedBy"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblCreatedBy, "CreateByUserID")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblCreatedBy, "Template")
        Me.lblCreatedBy.Size = New System.Drawing.Size(56, 13)
        Me.lblCreatedBy.TabIndex = 2
        Me.lblCreatedBy.Text = "CreatedBy"
        '
        'lblCreatedDate
        '
        Me.lblCreatedDate.AutoSize = True
        Me.lblCreatedDate.Location = New System.Drawing.Point(90, 16)
        Me.lblCreatedDate.Name = "lblCreatedDate"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblCreatedDate, "CreateDate")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblCreatedDate, "Template")
        Me.lblCreatedDate.Size = New System.Drawing.Size(67, 13)
        Me.lblCreatedDate.TabIndex = 1
        Me.lblCreatedDate.Text = "CreatedDate"
        '
        'lblCreated
        '
        Me.lblCreated.AutoSize = True
        Me.lblCreated.Location = New System.Drawing.Point(11, 16)
        Me.lblCreated.Name = "lblCreated"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblCreated, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblCreated, "")
        Me.lblCreated.Size = New System.Drawing.Size(47, 13)
        Me.lblCreated.TabIndex = 0
        Me.lblCreated.Text = "Created:"
        '
        'chkShowImage
        '
        Me.chkShowImage.AutoSize = True
        Me.chkShowImage.BackColor = System.Drawing.Color.Transparent
        Me.chkShowImage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowImage.Location = New System.Drawing.Point(-1, 97)
        Me.chkShowImage.Name = "chkShowImage"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkShowImage, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkShowImage, "")
        Me.chkShowImage.Size = New System.Drawing.Size(121, 17)
        Me.chkShowImage.TabIndex = 18
        Me.chkShowImage.Text = "Show Image Control"
        Me.chkShowImage.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(14, 65)
        Me.Label1.Name = "Label1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Template Group:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(106, 62)
        Me.TextBox1.Name = "TextBox1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.TextBox1, "TemplateGroup")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox1, "Template")
        Me.TextBox1.Size = New System.Drawing.Size(125, 20)
        Me.TextBox1.TabIndex = 17
        '
        'lblTemplateKey
        '
        Me.lblTemplateKey.AutoSize = True
        Me.lblTemplateKey.BackColor = System.Drawing.Color.Transparent
        Me.lblTemplateKey.Location = New System.Drawing.Point(25, 10)
        Me.lblTemplateKey.Name = "lblTemplateKey"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblTemplateKey, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblTemplateKey, "")
        Me.lblTemplateKey.Size = New System.Drawing.Size(75, 13)
        Me.lblTemplateKey.TabIndex = 12
        Me.lblTemplateKey.Text = "Template Key:"
        Me.lblTemplateKey.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(106, 36)
        Me.txtDescription.Name = "txtDescription"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtDescription, "TemplateDescription")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtDescription, "Template")
        Me.txtDescription.Size = New System.Drawing.Size(292, 20)
        Me.txtDescription.TabIndex = 15
        '
        'txtTemplateKey
        '
        Me.txtTemplateKey.Location = New System.Drawing.Point(106, 7)
        Me.txtTemplateKey.Name = "txtTemplateKey"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtTemplateKey, "TemplateKey")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtTemplateKey, "Template")
        Me.txtTemplateKey.ReadOnly = True
        Me.txtTemplateKey.Size = New System.Drawing.Size(125, 20)
        Me.txtTemplateKey.TabIndex = 13
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Location = New System.Drawing.Point(37, 39)
        Me.lblDescription.Name = "lblDescription"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblDescription, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblDescription, "")
        Me.lblDescription.Size = New System.Drawing.Size(63, 13)
        Me.lblDescription.TabIndex = 14
        Me.lblDescription.Text = "Description:"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.utcControls)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.UltraTabControl1, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.UltraTabControl1, "")
        Me.UltraTabControl1.SharedControlsPage = Me.utcControls
        Me.UltraTabControl1.Size = New System.Drawing.Size(618, 470)
        Me.UltraTabControl1.TabIndex = 0
        UltraTab1.Key = "Questions"
        UltraTab1.TabPage = Me.UltraTabPageControl2
        UltraTab1.Text = "&Questions"
        UltraTab2.Key = "General"
        UltraTab2.TabPage = Me.UltraTabPageControl1
        UltraTab2.Text = "&General"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        '
        'utcControls
        '
        Me.utcControls.Location = New System.Drawing.Point(-10000, -10000)
        Me.utcControls.Name = "utcControls"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.utcControls, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.utcControls, "")
        Me.utcControls.Size = New System.Drawing.Size(614, 444)
        '
        'btnAddHeader
        '
        Me.btnAddHeader.Location = New System.Drawing.Point(216, 11)
        Me.btnAddHeader.Name = "btnAddHeader"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.btnAddHeader, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.btnAddHeader, "")
        Me.btnAddHeader.Size = New System.Drawing.Size(75, 23)
        Me.btnAddHeader.TabIndex = 6
        Me.btnAddHeader.Text = "Add &Header"
        Me.btnAddHeader.UseVisualStyleBackColor = True
        '
        'ucTemplateEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Name = "ucTemplateEditor"
        Me.Size = New System.Drawing.Size(618, 470)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.pnlQuestionTop.ResumeLayout(False)
        Me.grpQuestionSettings.ResumeLayout(False)
        Me.pnlQuestionMovement.ResumeLayout(False)
        Me.grpQuestions.ResumeLayout(False)
        CType(Me.fgQuestions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbQuestionBottom.ResumeLayout(False)
        Me.grbQuestionBottom.PerformLayout()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        Me.grpGroupBox1.ResumeLayout(False)
        Me.grpGroupBox1.PerformLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fenriZaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents utcControls As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTemplateKey As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtTemplateKey As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents grpGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowImage As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCreatedBy As System.Windows.Forms.Label
    Friend WithEvents lblCreatedDate As System.Windows.Forms.Label
    Friend WithEvents lblCreated As System.Windows.Forms.Label
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents splQuestionsToSettings As System.Windows.Forms.Splitter
    Friend WithEvents pnlQuestionTop As System.Windows.Forms.Panel
    Friend WithEvents grpQuestionSettings As System.Windows.Forms.GroupBox
    Friend WithEvents pnlQuestionMovement As System.Windows.Forms.Panel
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents grpQuestions As System.Windows.Forms.GroupBox
    Friend WithEvents grbQuestionBottom As System.Windows.Forms.GroupBox
    Friend WithEvents pgrQuestionSettings As System.Windows.Forms.PropertyGrid
    Friend WithEvents fgQuestions As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmbSourceField As System.Windows.Forms.ComboBox
    Friend WithEvents lblSourceField As System.Windows.Forms.Label
    Friend WithEvents cmbSourceObject As System.Windows.Forms.ComboBox
    Friend WithEvents lblSourceObject As System.Windows.Forms.Label
    Friend WithEvents btnDeleteSelected As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnAddHeader As System.Windows.Forms.Button
End Class
