<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatchInfo
    Inherits System.Windows.Forms.UserControl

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAgencyLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblBatchID = New System.Windows.Forms.Label()
        Me.lblAgency = New System.Windows.Forms.Label()
        Me.lblCreateDate = New System.Windows.Forms.Label()
        Me.lblSequence = New System.Windows.Forms.Label()
        Me.lblScanCompleteDate = New System.Windows.Forms.Label()
        Me.lblBranchLabel = New System.Windows.Forms.Label()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.lblOfficer = New System.Windows.Forms.Label()
        Me.lblOfficerLabel = New System.Windows.Forms.Label()
        Me.btnMagSig = New System.Windows.Forms.Button()
        Me.btnGetOffSig = New System.Windows.Forms.Button()
        Me.picMagSig = New System.Windows.Forms.PictureBox()
        Me.picOffSig = New System.Windows.Forms.PictureBox()
        Me.lblSwornOff = New System.Windows.Forms.Label()
        Me.lblSwornMag = New System.Windows.Forms.Label()
        Me.lblECitationBatch = New System.Windows.Forms.Label()
        Me.lblIgnoreCheckDigit = New System.Windows.Forms.Label()
        Me.TemplateComboBox = New System.Windows.Forms.ComboBox()
        Me.TemplateHighlightComboBox = New System.Windows.Forms.ComboBox()
        Me.TemplateLabel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TemplatingPanel = New System.Windows.Forms.Panel()
        CType(Me.picMagSig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOffSig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TemplatingPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Batch ID"
        '
        'lblAgencyLabel
        '
        Me.lblAgencyLabel.AutoSize = True
        Me.lblAgencyLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgencyLabel.Location = New System.Drawing.Point(46, 27)
        Me.lblAgencyLabel.Name = "lblAgencyLabel"
        Me.lblAgencyLabel.Size = New System.Drawing.Size(49, 13)
        Me.lblAgencyLabel.TabIndex = 1
        Me.lblAgencyLabel.Text = "Agency"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Create Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Sequence #"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(19, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Upload Date"
        '
        'lblBatchID
        '
        Me.lblBatchID.AutoSize = True
        Me.lblBatchID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatchID.Location = New System.Drawing.Point(113, 9)
        Me.lblBatchID.Name = "lblBatchID"
        Me.lblBatchID.Size = New System.Drawing.Size(0, 13)
        Me.lblBatchID.TabIndex = 6
        '
        'lblAgency
        '
        Me.lblAgency.AutoSize = True
        Me.lblAgency.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgency.Location = New System.Drawing.Point(113, 27)
        Me.lblAgency.Name = "lblAgency"
        Me.lblAgency.Size = New System.Drawing.Size(0, 13)
        Me.lblAgency.TabIndex = 7
        '
        'lblCreateDate
        '
        Me.lblCreateDate.AutoSize = True
        Me.lblCreateDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreateDate.Location = New System.Drawing.Point(113, 89)
        Me.lblCreateDate.Name = "lblCreateDate"
        Me.lblCreateDate.Size = New System.Drawing.Size(0, 13)
        Me.lblCreateDate.TabIndex = 8
        '
        'lblSequence
        '
        Me.lblSequence.AutoSize = True
        Me.lblSequence.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSequence.Location = New System.Drawing.Point(113, 108)
        Me.lblSequence.Name = "lblSequence"
        Me.lblSequence.Size = New System.Drawing.Size(0, 13)
        Me.lblSequence.TabIndex = 9
        '
        'lblScanCompleteDate
        '
        Me.lblScanCompleteDate.AutoSize = True
        Me.lblScanCompleteDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScanCompleteDate.Location = New System.Drawing.Point(113, 131)
        Me.lblScanCompleteDate.Name = "lblScanCompleteDate"
        Me.lblScanCompleteDate.Size = New System.Drawing.Size(0, 13)
        Me.lblScanCompleteDate.TabIndex = 10
        '
        'lblBranchLabel
        '
        Me.lblBranchLabel.AutoSize = True
        Me.lblBranchLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBranchLabel.Location = New System.Drawing.Point(49, 69)
        Me.lblBranchLabel.Name = "lblBranchLabel"
        Me.lblBranchLabel.Size = New System.Drawing.Size(46, 13)
        Me.lblBranchLabel.TabIndex = 11
        Me.lblBranchLabel.Text = "Branch"
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.Location = New System.Drawing.Point(113, 69)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(0, 13)
        Me.lblBranch.TabIndex = 12
        '
        'lblOfficer
        '
        Me.lblOfficer.AutoSize = True
        Me.lblOfficer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficer.Location = New System.Drawing.Point(113, 48)
        Me.lblOfficer.Name = "lblOfficer"
        Me.lblOfficer.Size = New System.Drawing.Size(0, 13)
        Me.lblOfficer.TabIndex = 14
        '
        'lblOfficerLabel
        '
        Me.lblOfficerLabel.AutoSize = True
        Me.lblOfficerLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOfficerLabel.Location = New System.Drawing.Point(46, 48)
        Me.lblOfficerLabel.Name = "lblOfficerLabel"
        Me.lblOfficerLabel.Size = New System.Drawing.Size(44, 13)
        Me.lblOfficerLabel.TabIndex = 13
        Me.lblOfficerLabel.Text = "Officer"
        '
        'btnMagSig
        '
        Me.btnMagSig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMagSig.Location = New System.Drawing.Point(14, 185)
        Me.btnMagSig.Name = "btnMagSig"
        Me.btnMagSig.Size = New System.Drawing.Size(150, 25)
        Me.btnMagSig.TabIndex = 15
        Me.btnMagSig.Text = "Magistrate Signature"
        Me.btnMagSig.UseVisualStyleBackColor = True
        '
        'btnGetOffSig
        '
        Me.btnGetOffSig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetOffSig.Location = New System.Drawing.Point(14, 154)
        Me.btnGetOffSig.Name = "btnGetOffSig"
        Me.btnGetOffSig.Size = New System.Drawing.Size(150, 25)
        Me.btnGetOffSig.TabIndex = 16
        Me.btnGetOffSig.Text = "Officer Signature"
        Me.btnGetOffSig.UseVisualStyleBackColor = True
        '
        'picMagSig
        '
        Me.picMagSig.Location = New System.Drawing.Point(181, 185)
        Me.picMagSig.Name = "picMagSig"
        Me.picMagSig.Size = New System.Drawing.Size(125, 25)
        Me.picMagSig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picMagSig.TabIndex = 17
        Me.picMagSig.TabStop = False
        '
        'picOffSig
        '
        Me.picOffSig.Location = New System.Drawing.Point(181, 154)
        Me.picOffSig.Name = "picOffSig"
        Me.picOffSig.Size = New System.Drawing.Size(125, 25)
        Me.picOffSig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picOffSig.TabIndex = 18
        Me.picOffSig.TabStop = False
        '
        'lblSwornOff
        '
        Me.lblSwornOff.AutoSize = True
        Me.lblSwornOff.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSwornOff.Location = New System.Drawing.Point(33, 160)
        Me.lblSwornOff.Name = "lblSwornOff"
        Me.lblSwornOff.Size = New System.Drawing.Size(126, 13)
        Me.lblSwornOff.TabIndex = 19
        Me.lblSwornOff.Text = "Sworn Officer Signature:"
        '
        'lblSwornMag
        '
        Me.lblSwornMag.AutoSize = True
        Me.lblSwornMag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSwornMag.Location = New System.Drawing.Point(17, 191)
        Me.lblSwornMag.Name = "lblSwornMag"
        Me.lblSwornMag.Size = New System.Drawing.Size(144, 13)
        Me.lblSwornMag.TabIndex = 20
        Me.lblSwornMag.Text = "Sworn Magistrate Signature:"
        '
        'lblECitationBatch
        '
        Me.lblECitationBatch.AutoSize = True
        Me.lblECitationBatch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblECitationBatch.ForeColor = System.Drawing.Color.Red
        Me.lblECitationBatch.Location = New System.Drawing.Point(189, 9)
        Me.lblECitationBatch.Name = "lblECitationBatch"
        Me.lblECitationBatch.Size = New System.Drawing.Size(95, 13)
        Me.lblECitationBatch.TabIndex = 21
        Me.lblECitationBatch.Text = "E Citation Batch"
        Me.lblECitationBatch.Visible = False
        '
        'lblIgnoreCheckDigit
        '
        Me.lblIgnoreCheckDigit.AutoSize = True
        Me.lblIgnoreCheckDigit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIgnoreCheckDigit.ForeColor = System.Drawing.Color.Red
        Me.lblIgnoreCheckDigit.Location = New System.Drawing.Point(189, 26)
        Me.lblIgnoreCheckDigit.Name = "lblIgnoreCheckDigit"
        Me.lblIgnoreCheckDigit.Size = New System.Drawing.Size(111, 13)
        Me.lblIgnoreCheckDigit.TabIndex = 22
        Me.lblIgnoreCheckDigit.Text = "Ignore Check Digit"
        Me.lblIgnoreCheckDigit.Visible = False
        '
        'TemplateComboBox
        '
        Me.TemplateComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TemplateComboBox.DisplayMember = "TemplateDescription"
        Me.TemplateComboBox.FormattingEnabled = True
        Me.TemplateComboBox.Location = New System.Drawing.Point(127, 6)
        Me.TemplateComboBox.Name = "TemplateComboBox"
        Me.TemplateComboBox.Size = New System.Drawing.Size(227, 21)
        Me.TemplateComboBox.TabIndex = 23
        Me.TemplateComboBox.ValueMember = "TemplateID"
        '
        'TemplateHighlightComboBox
        '
        Me.TemplateHighlightComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TemplateHighlightComboBox.DisplayMember = "HighlightDescription"
        Me.TemplateHighlightComboBox.FormattingEnabled = True
        Me.TemplateHighlightComboBox.Location = New System.Drawing.Point(127, 33)
        Me.TemplateHighlightComboBox.Name = "TemplateHighlightComboBox"
        Me.TemplateHighlightComboBox.Size = New System.Drawing.Size(227, 21)
        Me.TemplateHighlightComboBox.TabIndex = 24
        Me.TemplateHighlightComboBox.ValueMember = "TemplateHighlightID"
        '
        'TemplateLabel
        '
        Me.TemplateLabel.AutoSize = True
        Me.TemplateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLabel.Location = New System.Drawing.Point(8, 9)
        Me.TemplateLabel.Name = "TemplateLabel"
        Me.TemplateLabel.Size = New System.Drawing.Size(59, 13)
        Me.TemplateLabel.TabIndex = 25
        Me.TemplateLabel.Text = "Template"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Template Highlight"
        '
        'TemplatingPanel
        '
        Me.TemplatingPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TemplatingPanel.Controls.Add(Me.TemplateLabel)
        Me.TemplatingPanel.Controls.Add(Me.Label6)
        Me.TemplatingPanel.Controls.Add(Me.TemplateComboBox)
        Me.TemplatingPanel.Controls.Add(Me.TemplateHighlightComboBox)
        Me.TemplatingPanel.Location = New System.Drawing.Point(181, 48)
        Me.TemplatingPanel.Name = "TemplatingPanel"
        Me.TemplatingPanel.Size = New System.Drawing.Size(357, 64)
        Me.TemplatingPanel.TabIndex = 27
        Me.TemplatingPanel.Visible = False
        '
        'BatchInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.TemplatingPanel)
        Me.Controls.Add(Me.lblIgnoreCheckDigit)
        Me.Controls.Add(Me.lblECitationBatch)
        Me.Controls.Add(Me.picOffSig)
        Me.Controls.Add(Me.picMagSig)
        Me.Controls.Add(Me.btnGetOffSig)
        Me.Controls.Add(Me.btnMagSig)
        Me.Controls.Add(Me.lblOfficer)
        Me.Controls.Add(Me.lblOfficerLabel)
        Me.Controls.Add(Me.lblBranch)
        Me.Controls.Add(Me.lblBranchLabel)
        Me.Controls.Add(Me.lblScanCompleteDate)
        Me.Controls.Add(Me.lblSequence)
        Me.Controls.Add(Me.lblCreateDate)
        Me.Controls.Add(Me.lblAgency)
        Me.Controls.Add(Me.lblBatchID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblAgencyLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSwornOff)
        Me.Controls.Add(Me.lblSwornMag)
        Me.Name = "BatchInfo"
        Me.Size = New System.Drawing.Size(541, 219)
        CType(Me.picMagSig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOffSig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TemplatingPanel.ResumeLayout(False)
        Me.TemplatingPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAgencyLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblBatchID As System.Windows.Forms.Label
    Friend WithEvents lblAgency As System.Windows.Forms.Label
    Friend WithEvents lblCreateDate As System.Windows.Forms.Label
    Friend WithEvents lblSequence As System.Windows.Forms.Label
    Friend WithEvents lblScanCompleteDate As System.Windows.Forms.Label
    Friend WithEvents lblBranchLabel As System.Windows.Forms.Label
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents lblOfficer As System.Windows.Forms.Label
    Friend WithEvents lblOfficerLabel As System.Windows.Forms.Label
    Friend WithEvents btnMagSig As System.Windows.Forms.Button
    Friend WithEvents btnGetOffSig As System.Windows.Forms.Button
    Friend WithEvents picMagSig As System.Windows.Forms.PictureBox
    Friend WithEvents picOffSig As System.Windows.Forms.PictureBox
    Friend WithEvents lblSwornOff As System.Windows.Forms.Label
    Friend WithEvents lblSwornMag As System.Windows.Forms.Label
    Friend WithEvents lblECitationBatch As System.Windows.Forms.Label
    Friend WithEvents lblIgnoreCheckDigit As System.Windows.Forms.Label
    Friend WithEvents TemplateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TemplateHighlightComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TemplateLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TemplatingPanel As System.Windows.Forms.Panel

End Class
