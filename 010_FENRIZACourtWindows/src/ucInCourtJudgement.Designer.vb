<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucInCourtJudgement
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
        Me.CreditTimeServed = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboProsecutorStatus = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboProsecutorFinalAction = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picLine1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboCourtStatus = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboCourtAction = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboCourtFinalPlea = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pnlActions = New System.Windows.Forms.Panel()
        Me.SpecialProvisions = New System.Windows.Forms.Button()
        Me.Provisions = New System.Windows.Forms.Button()
        Me.DLRestriction = New System.Windows.Forms.Button()
        Me.DLSuspension = New System.Windows.Forms.Button()
        Me.CommunityControl = New System.Windows.Forms.Button()
        Me.DrugTerm = New System.Windows.Forms.Button()
        Me.Suspended = New System.Windows.Forms.Button()
        Me.ConfinementMin = New System.Windows.Forms.Button()
        Me.ConfinementMax = New System.Windows.Forms.Button()
        Me.Probation = New System.Windows.Forms.Button()
        Me.chkDLReExam = New System.Windows.Forms.CheckBox()
        Me.chkGuidelines = New System.Windows.Forms.CheckBox()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.ptlProsecutorStatuteDescription = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttProsecutorStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pdbProsecutorFileDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ptlCourtStatuteDescription = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttCourtStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.pdbCourtDecisionDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ptdSentenceImposedDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ptdSentenceEffectiveDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ucInCourtJudgement_Fill_Panel = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboSentenceCharge = New System.Windows.Forms.ComboBox()
        Me.cboSentenceStatus = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.picLine1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlActions.SuspendLayout()
        Me.ucInCourtJudgement_Fill_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CreditTimeServed
        '
        Me.CreditTimeServed.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CreditTimeServed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CreditTimeServed.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.CreditTimeServed.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CreditTimeServed.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.CreditTimeServed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CreditTimeServed.Location = New System.Drawing.Point(8, 120)
        Me.CreditTimeServed.Name = "CreditTimeServed"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CreditTimeServed, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CreditTimeServed, Nothing)
        Me.CreditTimeServed.Size = New System.Drawing.Size(155, 23)
        Me.CreditTimeServed.TabIndex = 144
        Me.CreditTimeServed.Text = "Credit Time Served"
        Me.CreditTimeServed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CreditTimeServed.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(201, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "Status"
        '
        'cboProsecutorStatus
        '
        Me.cboProsecutorStatus.DisplayMember = "Description"
        Me.cboProsecutorStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProsecutorStatus.FormattingEnabled = True
        Me.cboProsecutorStatus.Location = New System.Drawing.Point(201, 43)
        Me.cboProsecutorStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboProsecutorStatus.Name = "cboProsecutorStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboProsecutorStatus, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboProsecutorStatus, Nothing)
        Me.cboProsecutorStatus.Size = New System.Drawing.Size(185, 21)
        Me.cboProsecutorStatus.Sorted = True
        Me.cboProsecutorStatus.TabIndex = 0
        Me.cboProsecutorStatus.ValueMember = "Code"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(316, 72)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Final Action"
        '
        'cboProsecutorFinalAction
        '
        Me.cboProsecutorFinalAction.DisplayMember = "Description"
        Me.cboProsecutorFinalAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProsecutorFinalAction.FormattingEnabled = True
        Me.cboProsecutorFinalAction.Location = New System.Drawing.Point(316, 88)
        Me.cboProsecutorFinalAction.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboProsecutorFinalAction.Name = "cboProsecutorFinalAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboProsecutorFinalAction, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboProsecutorFinalAction, Nothing)
        Me.cboProsecutorFinalAction.Size = New System.Drawing.Size(297, 21)
        Me.cboProsecutorFinalAction.Sorted = True
        Me.cboProsecutorFinalAction.TabIndex = 2
        Me.cboProsecutorFinalAction.ValueMember = "ProsecutorCode"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(201, 72)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Filing Date"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(395, 27)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Charge Code"
        '
        'picLine1
        '
        Me.picLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLine1.Image = My.Resources.Resources.blue_line
        Me.picLine1.Location = New System.Drawing.Point(195, 16)
        Me.picLine1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picLine1.Name = "picLine1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.picLine1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.picLine1, Nothing)
        Me.picLine1.Size = New System.Drawing.Size(518, 4)
        Me.picLine1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLine1.TabIndex = 35
        Me.picLine1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(195, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(74, 14)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Prosecutor"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(195, 120)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, Nothing)
        Me.Label6.Size = New System.Drawing.Size(42, 14)
        Me.Label6.TabIndex = 102
        Me.Label6.Text = "Court"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.blue_line
        Me.PictureBox1.Location = New System.Drawing.Point(195, 133)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PictureBox1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PictureBox1, Nothing)
        Me.PictureBox1.Size = New System.Drawing.Size(518, 4)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 101
        Me.PictureBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(201, 144)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 104
        Me.Label7.Text = "Status"
        '
        'cboCourtStatus
        '
        Me.cboCourtStatus.DisplayMember = "Description"
        Me.cboCourtStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCourtStatus.FormattingEnabled = True
        Me.cboCourtStatus.Location = New System.Drawing.Point(201, 160)
        Me.cboCourtStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboCourtStatus.Name = "cboCourtStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboCourtStatus, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboCourtStatus, Nothing)
        Me.cboCourtStatus.Size = New System.Drawing.Size(185, 21)
        Me.cboCourtStatus.Sorted = True
        Me.cboCourtStatus.TabIndex = 103
        Me.cboCourtStatus.ValueMember = "Code"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(395, 144)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 107
        Me.Label9.Text = "Charge Code"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(316, 239)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(58, 13)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "Disposition"
        '
        'cboCourtAction
        '
        Me.cboCourtAction.DisplayMember = "Description"
        Me.cboCourtAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCourtAction.FormattingEnabled = True
        Me.cboCourtAction.Location = New System.Drawing.Point(316, 255)
        Me.cboCourtAction.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboCourtAction.Name = "cboCourtAction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboCourtAction, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboCourtAction, Nothing)
        Me.cboCourtAction.Size = New System.Drawing.Size(297, 21)
        Me.cboCourtAction.Sorted = True
        Me.cboCourtAction.TabIndex = 108
        Me.cboCourtAction.ValueMember = "Code"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(201, 239)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 111
        Me.Label11.Text = "Disposition Date"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(201, 191)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, Nothing)
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 113
        Me.Label12.Text = "Plea"
        '
        'cboCourtFinalPlea
        '
        Me.cboCourtFinalPlea.DisplayMember = "Description"
        Me.cboCourtFinalPlea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCourtFinalPlea.FormattingEnabled = True
        Me.cboCourtFinalPlea.Location = New System.Drawing.Point(201, 207)
        Me.cboCourtFinalPlea.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboCourtFinalPlea.Name = "cboCourtFinalPlea"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboCourtFinalPlea, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboCourtFinalPlea, Nothing)
        Me.cboCourtFinalPlea.Size = New System.Drawing.Size(297, 21)
        Me.cboCourtFinalPlea.Sorted = True
        Me.cboCourtFinalPlea.TabIndex = 112
        Me.cboCourtFinalPlea.ValueMember = "Code"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(195, 298)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(162, 14)
        Me.Label13.TabIndex = 117
        Me.Label13.Text = "Judgement & Sentencing"
        Me.Label13.UseMnemonic = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = My.Resources.Resources.blue_line
        Me.PictureBox2.Location = New System.Drawing.Point(195, 311)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PictureBox2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PictureBox2, Nothing)
        Me.PictureBox2.Size = New System.Drawing.Size(518, 4)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 116
        Me.PictureBox2.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(201, 327)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label14, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label14, Nothing)
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "Imposed Date"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(313, 327)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label15, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label15, Nothing)
        Me.Label15.Size = New System.Drawing.Size(75, 13)
        Me.Label15.TabIndex = 120
        Me.Label15.Text = "Effective Date"
        '
        'pnlActions
        '
        Me.pnlActions.Controls.Add(Me.SpecialProvisions)
        Me.pnlActions.Controls.Add(Me.Provisions)
        Me.pnlActions.Controls.Add(Me.DLRestriction)
        Me.pnlActions.Controls.Add(Me.DLSuspension)
        Me.pnlActions.Controls.Add(Me.CommunityControl)
        Me.pnlActions.Controls.Add(Me.DrugTerm)
        Me.pnlActions.Controls.Add(Me.CreditTimeServed)
        Me.pnlActions.Controls.Add(Me.Suspended)
        Me.pnlActions.Controls.Add(Me.ConfinementMin)
        Me.pnlActions.Controls.Add(Me.ConfinementMax)
        Me.pnlActions.Controls.Add(Me.Probation)
        Me.pnlActions.Enabled = False
        Me.pnlActions.Location = New System.Drawing.Point(3, 16)
        Me.pnlActions.Name = "pnlActions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlActions, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlActions, Nothing)
        Me.pnlActions.Size = New System.Drawing.Size(177, 348)
        Me.pnlActions.TabIndex = 0
        '
        'SpecialProvisions
        '
        Me.SpecialProvisions.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SpecialProvisions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SpecialProvisions.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.SpecialProvisions.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.SpecialProvisions.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.SpecialProvisions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SpecialProvisions.Location = New System.Drawing.Point(8, 294)
        Me.SpecialProvisions.Name = "SpecialProvisions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.SpecialProvisions, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.SpecialProvisions, Nothing)
        Me.SpecialProvisions.Size = New System.Drawing.Size(155, 23)
        Me.SpecialProvisions.TabIndex = 150
        Me.SpecialProvisions.Text = "Special Provisions"
        Me.SpecialProvisions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SpecialProvisions.UseVisualStyleBackColor = False
        '
        'Provisions
        '
        Me.Provisions.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Provisions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Provisions.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Provisions.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Provisions.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Provisions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Provisions.Location = New System.Drawing.Point(8, 265)
        Me.Provisions.Name = "Provisions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Provisions, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Provisions, Nothing)
        Me.Provisions.Size = New System.Drawing.Size(155, 23)
        Me.Provisions.TabIndex = 149
        Me.Provisions.Text = "Provisions"
        Me.Provisions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Provisions.UseVisualStyleBackColor = False
        '
        'DLRestriction
        '
        Me.DLRestriction.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DLRestriction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DLRestriction.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.DLRestriction.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.DLRestriction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.DLRestriction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DLRestriction.Location = New System.Drawing.Point(8, 236)
        Me.DLRestriction.Name = "DLRestriction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.DLRestriction, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.DLRestriction, Nothing)
        Me.DLRestriction.Size = New System.Drawing.Size(155, 23)
        Me.DLRestriction.TabIndex = 148
        Me.DLRestriction.Text = "DL Restriction"
        Me.DLRestriction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DLRestriction.UseVisualStyleBackColor = False
        '
        'DLSuspension
        '
        Me.DLSuspension.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DLSuspension.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DLSuspension.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.DLSuspension.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.DLSuspension.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.DLSuspension.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DLSuspension.Location = New System.Drawing.Point(8, 207)
        Me.DLSuspension.Name = "DLSuspension"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.DLSuspension, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.DLSuspension, Nothing)
        Me.DLSuspension.Size = New System.Drawing.Size(155, 23)
        Me.DLSuspension.TabIndex = 147
        Me.DLSuspension.Text = "DL Suspension"
        Me.DLSuspension.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DLSuspension.UseVisualStyleBackColor = False
        '
        'CommunityControl
        '
        Me.CommunityControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CommunityControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CommunityControl.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.CommunityControl.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.CommunityControl.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.CommunityControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CommunityControl.Location = New System.Drawing.Point(8, 178)
        Me.CommunityControl.Name = "CommunityControl"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.CommunityControl, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.CommunityControl, Nothing)
        Me.CommunityControl.Size = New System.Drawing.Size(155, 23)
        Me.CommunityControl.TabIndex = 146
        Me.CommunityControl.Text = "Community Control"
        Me.CommunityControl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CommunityControl.UseVisualStyleBackColor = False
        '
        'DrugTerm
        '
        Me.DrugTerm.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DrugTerm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DrugTerm.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.DrugTerm.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.DrugTerm.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.DrugTerm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DrugTerm.Location = New System.Drawing.Point(8, 149)
        Me.DrugTerm.Name = "DrugTerm"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.DrugTerm, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.DrugTerm, Nothing)
        Me.DrugTerm.Size = New System.Drawing.Size(155, 23)
        Me.DrugTerm.TabIndex = 145
        Me.DrugTerm.Text = "Drug Term"
        Me.DrugTerm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DrugTerm.UseVisualStyleBackColor = False
        '
        'Suspended
        '
        Me.Suspended.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Suspended.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Suspended.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Suspended.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Suspended.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Suspended.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Suspended.Location = New System.Drawing.Point(8, 91)
        Me.Suspended.Name = "Suspended"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Suspended, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Suspended, Nothing)
        Me.Suspended.Size = New System.Drawing.Size(155, 23)
        Me.Suspended.TabIndex = 143
        Me.Suspended.Text = "Suspended"
        Me.Suspended.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Suspended.UseVisualStyleBackColor = False
        '
        'ConfinementMin
        '
        Me.ConfinementMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ConfinementMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfinementMin.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.ConfinementMin.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.ConfinementMin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.ConfinementMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfinementMin.Location = New System.Drawing.Point(8, 62)
        Me.ConfinementMin.Name = "ConfinementMin"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ConfinementMin, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ConfinementMin, Nothing)
        Me.ConfinementMin.Size = New System.Drawing.Size(155, 23)
        Me.ConfinementMin.TabIndex = 142
        Me.ConfinementMin.Text = "Confinement (min)"
        Me.ConfinementMin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfinementMin.UseVisualStyleBackColor = False
        '
        'ConfinementMax
        '
        Me.ConfinementMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ConfinementMax.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfinementMax.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.ConfinementMax.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.ConfinementMax.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.ConfinementMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfinementMax.Location = New System.Drawing.Point(8, 33)
        Me.ConfinementMax.Name = "ConfinementMax"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ConfinementMax, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ConfinementMax, Nothing)
        Me.ConfinementMax.Size = New System.Drawing.Size(155, 23)
        Me.ConfinementMax.TabIndex = 141
        Me.ConfinementMax.Text = "Confinement (max)"
        Me.ConfinementMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfinementMax.UseVisualStyleBackColor = False
        '
        'Probation
        '
        Me.Probation.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Probation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Probation.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Probation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Probation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Probation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Probation.Location = New System.Drawing.Point(8, 4)
        Me.Probation.Name = "Probation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Probation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Probation, Nothing)
        Me.Probation.Size = New System.Drawing.Size(155, 23)
        Me.Probation.TabIndex = 140
        Me.Probation.Text = "Probation"
        Me.Probation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Probation.UseVisualStyleBackColor = False
        '
        'chkDLReExam
        '
        Me.chkDLReExam.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkDLReExam.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.chkDLReExam.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkDLReExam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDLReExam.Location = New System.Drawing.Point(541, 343)
        Me.chkDLReExam.Name = "chkDLReExam"
        Me.chkDLReExam.Padding = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkDLReExam, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkDLReExam, Nothing)
        Me.chkDLReExam.Size = New System.Drawing.Size(99, 21)
        Me.chkDLReExam.TabIndex = 136
        Me.chkDLReExam.Text = "DL Re-Exam"
        Me.chkDLReExam.UseVisualStyleBackColor = False
        '
        'chkGuidelines
        '
        Me.chkGuidelines.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkGuidelines.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.chkGuidelines.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkGuidelines.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkGuidelines.Location = New System.Drawing.Point(416, 343)
        Me.chkGuidelines.Name = "chkGuidelines"
        Me.chkGuidelines.Padding = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkGuidelines, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkGuidelines, Nothing)
        Me.chkGuidelines.Size = New System.Drawing.Size(119, 21)
        Me.chkGuidelines.TabIndex = 136
        Me.chkGuidelines.Text = "Guidelines Waived"
        Me.chkGuidelines.UseVisualStyleBackColor = False
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ptlProsecutorStatuteDescription
        '
        Me.ptlProsecutorStatuteDescription.AutoEllipsis = True
        Me.ptlProsecutorStatuteDescription.BackColor = System.Drawing.Color.Transparent
        Me.ptlProsecutorStatuteDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ptlProsecutorStatuteDescription.Location = New System.Drawing.Point(492, 46)
        Me.ptlProsecutorStatuteDescription.Name = "ptlProsecutorStatuteDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlProsecutorStatuteDescription, "ProsecutorStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlProsecutorStatuteDescription, "CaseCharge")
        Me.ptlProsecutorStatuteDescription.FENRIZADisplayClass = "g.Statutes"
        Me.ptlProsecutorStatuteDescription.FENRIZADisplayField = "StatuteLongDescription"
        Me.ptlProsecutorStatuteDescription.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
        Me.ptlProsecutorStatuteDescription.FENRIZAFilter.Field = Nothing
        Me.ptlProsecutorStatuteDescription.FENRIZAFilter.Value = Nothing
        Me.ptlProsecutorStatuteDescription.FENRIZAValueMember = "StatuteID"
        Me.ptlProsecutorStatuteDescription.Size = New System.Drawing.Size(224, 13)
        Me.ptlProsecutorStatuteDescription.TabIndex = 148
        Me.ptlProsecutorStatuteDescription.Text = "Prosecutor Statute Description"
        Me.ptlProsecutorStatuteDescription.Value = Nothing
        '
        'pttProsecutorStatuteCode
        '
        Me.pttProsecutorStatuteCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttProsecutorStatuteCode.DisplayClassObject = Nothing
        Me.pttProsecutorStatuteCode.Location = New System.Drawing.Point(398, 44)
        Me.pttProsecutorStatuteCode.Name = "pttProsecutorStatuteCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttProsecutorStatuteCode, "ProsecutorStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttProsecutorStatuteCode, "CaseCharge")
        Me.pttProsecutorStatuteCode.FENRIZADisplayClass = "g.Statutes"
        Me.pttProsecutorStatuteCode.FENRIZADisplayMember = "UserDefinedCode"
        Me.pttProsecutorStatuteCode.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
        Me.pttProsecutorStatuteCode.FENRIZAFilter.Field = Nothing
        Me.pttProsecutorStatuteCode.FENRIZAFilter.Value = Nothing
        Me.pttProsecutorStatuteCode.FENRIZAForceUpperCase = True
        Me.pttProsecutorStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttProsecutorStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttProsecutorStatuteCode.Size = New System.Drawing.Size(59, 20)
        Me.pttProsecutorStatuteCode.TabIndex = 146
        Me.pttProsecutorStatuteCode.Value = ""
        '
        'pdbProsecutorFileDate
        '
        Me.pdbProsecutorFileDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbProsecutorFileDate.Location = New System.Drawing.Point(201, 88)
        Me.pdbProsecutorFileDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbProsecutorFileDate.Name = "pdbProsecutorFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbProsecutorFileDate, "ProsecutorFileDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbProsecutorFileDate, "CaseCharge")
        Me.pdbProsecutorFileDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbProsecutorFileDate.TabIndex = 147
        '
        'ptlCourtStatuteDescription
        '
        Me.ptlCourtStatuteDescription.AutoEllipsis = True
        Me.ptlCourtStatuteDescription.BackColor = System.Drawing.Color.Transparent
        Me.ptlCourtStatuteDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ptlCourtStatuteDescription.Location = New System.Drawing.Point(492, 163)
        Me.ptlCourtStatuteDescription.Name = "ptlCourtStatuteDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptlCourtStatuteDescription, "CourtStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptlCourtStatuteDescription, "CaseCharge")
        Me.ptlCourtStatuteDescription.FENRIZADisplayClass = "g.Statutes"
        Me.ptlCourtStatuteDescription.FENRIZADisplayField = "StatuteLongDescription"
        Me.ptlCourtStatuteDescription.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
        Me.ptlCourtStatuteDescription.FENRIZAFilter.Field = Nothing
        Me.ptlCourtStatuteDescription.FENRIZAFilter.Value = Nothing
        Me.ptlCourtStatuteDescription.FENRIZAValueMember = "StatuteID"
        Me.ptlCourtStatuteDescription.Size = New System.Drawing.Size(224, 13)
        Me.ptlCourtStatuteDescription.TabIndex = 150
        Me.ptlCourtStatuteDescription.Text = "Court Statute Description"
        Me.ptlCourtStatuteDescription.Value = Nothing
        '
        'pttCourtStatuteCode
        '
        Me.pttCourtStatuteCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pttCourtStatuteCode.DisplayClassObject = Nothing
        Me.pttCourtStatuteCode.Location = New System.Drawing.Point(398, 160)
        Me.pttCourtStatuteCode.Name = "pttCourtStatuteCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttCourtStatuteCode, "CourtStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttCourtStatuteCode, "CaseCharge")
        Me.pttCourtStatuteCode.FENRIZADisplayClass = "g.Statutes"
        Me.pttCourtStatuteCode.FENRIZADisplayMember = "UserDefinedCode"
        Me.pttCourtStatuteCode.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
        Me.pttCourtStatuteCode.FENRIZAFilter.Field = Nothing
        Me.pttCourtStatuteCode.FENRIZAFilter.Value = Nothing
        Me.pttCourtStatuteCode.FENRIZAForceUpperCase = True
        Me.pttCourtStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttCourtStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttCourtStatuteCode.Size = New System.Drawing.Size(59, 20)
        Me.pttCourtStatuteCode.TabIndex = 149
        Me.pttCourtStatuteCode.Value = ""
        '
        'pdbCourtDecisionDate
        '
        Me.pdbCourtDecisionDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbCourtDecisionDate.Location = New System.Drawing.Point(201, 255)
        Me.pdbCourtDecisionDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbCourtDecisionDate.Name = "pdbCourtDecisionDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbCourtDecisionDate, "CourtDecisionDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbCourtDecisionDate, "CaseCharge")
        Me.pdbCourtDecisionDate.Size = New System.Drawing.Size(98, 21)
        Me.pdbCourtDecisionDate.TabIndex = 151
        '
        'ptdSentenceImposedDate
        '
        Me.ptdSentenceImposedDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdSentenceImposedDate.Location = New System.Drawing.Point(201, 343)
        Me.ptdSentenceImposedDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptdSentenceImposedDate.Name = "ptdSentenceImposedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceImposedDate, "SentenceImposedDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceImposedDate, "CaseCharge")
        Me.ptdSentenceImposedDate.Size = New System.Drawing.Size(83, 21)
        Me.ptdSentenceImposedDate.TabIndex = 152
        '
        'ptdSentenceEffectiveDate
        '
        Me.ptdSentenceEffectiveDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdSentenceEffectiveDate.Location = New System.Drawing.Point(313, 343)
        Me.ptdSentenceEffectiveDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptdSentenceEffectiveDate.Name = "ptdSentenceEffectiveDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdSentenceEffectiveDate, "SentenceEffectiveDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdSentenceEffectiveDate, "CaseCharge")
        Me.ptdSentenceEffectiveDate.Size = New System.Drawing.Size(83, 21)
        Me.ptdSentenceEffectiveDate.TabIndex = 153
        '
        'ucInCourtJudgement_Fill_Panel
        '
        Me.ucInCourtJudgement_Fill_Panel.AutoScroll = True
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label16)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.cboSentenceCharge)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.cboSentenceStatus)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label8)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label2)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label6)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label13)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.pnlActions)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.chkDLReExam)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label7)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.ptlProsecutorStatuteDescription)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.chkGuidelines)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.PictureBox2)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.cboCourtStatus)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label4)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label3)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label9)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.pttProsecutorStatuteCode)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.cboProsecutorStatus)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label11)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.ptdSentenceImposedDate)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.pttCourtStatuteCode)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label12)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label5)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.pdbCourtDecisionDate)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label14)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.PictureBox1)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label10)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.ptdSentenceEffectiveDate)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.cboProsecutorFinalAction)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.cboCourtAction)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.pdbProsecutorFileDate)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label1)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.Label15)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.picLine1)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.cboCourtFinalPlea)
        Me.ucInCourtJudgement_Fill_Panel.Controls.Add(Me.ptlCourtStatuteDescription)
        Me.ucInCourtJudgement_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ucInCourtJudgement_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucInCourtJudgement_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.ucInCourtJudgement_Fill_Panel.Name = "ucInCourtJudgement_Fill_Panel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ucInCourtJudgement_Fill_Panel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ucInCourtJudgement_Fill_Panel, Nothing)
        Me.ucInCourtJudgement_Fill_Panel.Size = New System.Drawing.Size(742, 423)
        Me.ucInCourtJudgement_Fill_Panel.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(405, 374)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label16, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label16, Nothing)
        Me.Label16.Size = New System.Drawing.Size(123, 13)
        Me.Label16.TabIndex = 157
        Me.Label16.Text = "Sentence Status Charge"
        '
        'cboSentenceCharge
        '
        Me.cboSentenceCharge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSentenceCharge.FormattingEnabled = True
        Me.cboSentenceCharge.Location = New System.Drawing.Point(408, 390)
        Me.cboSentenceCharge.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboSentenceCharge.Name = "cboSentenceCharge"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboSentenceCharge, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboSentenceCharge, Nothing)
        Me.cboSentenceCharge.Size = New System.Drawing.Size(56, 21)
        Me.cboSentenceCharge.Sorted = True
        Me.cboSentenceCharge.TabIndex = 156
        '
        'cboSentenceStatus
        '
        Me.cboSentenceStatus.DisplayMember = "Description"
        Me.cboSentenceStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSentenceStatus.FormattingEnabled = True
        Me.cboSentenceStatus.Location = New System.Drawing.Point(201, 390)
        Me.cboSentenceStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboSentenceStatus.Name = "cboSentenceStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboSentenceStatus, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboSentenceStatus, Nothing)
        Me.cboSentenceStatus.Size = New System.Drawing.Size(185, 21)
        Me.cboSentenceStatus.Sorted = True
        Me.cboSentenceStatus.TabIndex = 154
        Me.cboSentenceStatus.ValueMember = "Code"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(201, 374)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 155
        Me.Label8.Text = "Sentence Status"
        '
        'ucInCourtJudgement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ucInCourtJudgement_Fill_Panel)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "ucInCourtJudgement"
        Me.Size = New System.Drawing.Size(742, 423)
        CType(Me.picLine1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlActions.ResumeLayout(False)
        Me.ucInCourtJudgement_Fill_Panel.ResumeLayout(False)
        Me.ucInCourtJudgement_Fill_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cboProsecutorStatus As System.Windows.Forms.ComboBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cboProsecutorFinalAction As System.Windows.Forms.ComboBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents picLine1 As System.Windows.Forms.PictureBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents cboCourtStatus As System.Windows.Forms.ComboBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents cboCourtAction As System.Windows.Forms.ComboBox
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents cboCourtFinalPlea As System.Windows.Forms.ComboBox
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents pnlActions As System.Windows.Forms.Panel
    Private WithEvents chkDLReExam As System.Windows.Forms.CheckBox
    Private WithEvents chkGuidelines As System.Windows.Forms.CheckBox
    Private WithEvents Provisions As System.Windows.Forms.Button
    Private WithEvents DLRestriction As System.Windows.Forms.Button
    Private WithEvents DLSuspension As System.Windows.Forms.Button
    Private WithEvents CommunityControl As System.Windows.Forms.Button
    Private WithEvents DrugTerm As System.Windows.Forms.Button
    Private WithEvents Suspended As System.Windows.Forms.Button
    Private WithEvents ConfinementMin As System.Windows.Forms.Button
    Private WithEvents ConfinementMax As System.Windows.Forms.Button
    Private WithEvents Probation As System.Windows.Forms.Button
    Private WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Private WithEvents ptlProsecutorStatuteDescription As FENRIZA.DradaNo.FENRIZATranslatedLabel
    Private WithEvents pttProsecutorStatuteCode As FENRIZA.DradaNo.FENRIZATranslatedTextBox
    Private WithEvents pdbProsecutorFileDate As FENRIZA.DradaNo.FENRIZADateBox
    Private WithEvents ptlCourtStatuteDescription As FENRIZA.DradaNo.FENRIZATranslatedLabel
    Private WithEvents pttCourtStatuteCode As FENRIZA.DradaNo.FENRIZATranslatedTextBox
    Private WithEvents pdbCourtDecisionDate As FENRIZA.DradaNo.FENRIZADateBox
    Private WithEvents ptdSentenceImposedDate As FENRIZA.DradaNo.FENRIZADateBox
    Private WithEvents ptdSentenceEffectiveDate As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents CreditTimeServed As System.Windows.Forms.Button
    Friend WithEvents ucInCourtJudgement_Fill_Panel As System.Windows.Forms.Panel
    Private WithEvents cboSentenceStatus As System.Windows.Forms.ComboBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents SpecialProvisions As System.Windows.Forms.Button
    Private WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents cboSentenceCharge As System.Windows.Forms.ComboBox

End Class
