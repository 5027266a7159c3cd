<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditCaseNumber
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkShowCaseTypeDescription = New System.Windows.Forms.CheckBox
        Me.btnUnlockAllFields = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblCaseType = New System.Windows.Forms.Label
        Me.cboCaseType = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCourtType = New System.Windows.Forms.ComboBox
        Me.lblCaseNumber = New System.Windows.Forms.Label
        Me.lblBranchLocation = New System.Windows.Forms.Label
        Me.cboBranchLocation = New System.Windows.Forms.ComboBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.txtSequenceNumber = New System.Windows.Forms.TextBox
        Me.lblSequenceNumber = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboDefendantIdentifier = New System.Windows.Forms.ComboBox
        Me.cboDefendantIdentifier2 = New System.Windows.Forms.ComboBox
        Me.cbFreeTextCaseNumber = New System.Windows.Forms.CheckBox
        Me.txtFreeTextCaseNumber = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkShowCaseTypeDescription)
        Me.Panel1.Controls.Add(Me.btnUnlockAllFields)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 141)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(482, 33)
        Me.Panel1.TabIndex = 6
        '
        'chkShowCaseTypeDescription
        '
        Me.chkShowCaseTypeDescription.AutoSize = True
        Me.chkShowCaseTypeDescription.Location = New System.Drawing.Point(135, 8)
        Me.chkShowCaseTypeDescription.Name = "chkShowCaseTypeDescription"
        Me.chkShowCaseTypeDescription.Size = New System.Drawing.Size(163, 17)
        Me.chkShowCaseTypeDescription.TabIndex = 9
        Me.chkShowCaseTypeDescription.Text = "Show Case Type Description"
        Me.chkShowCaseTypeDescription.UseVisualStyleBackColor = True
        '
        'btnUnlockAllFields
        '
        Me.btnUnlockAllFields.Image = My.Resources.Resources.Folder_Security_16
        Me.btnUnlockAllFields.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUnlockAllFields.Location = New System.Drawing.Point(6, 5)
        Me.btnUnlockAllFields.Name = "btnUnlockAllFields"
        Me.btnUnlockAllFields.Size = New System.Drawing.Size(110, 23)
        Me.btnUnlockAllFields.TabIndex = 8
        Me.btnUnlockAllFields.TabStop = False
        Me.btnUnlockAllFields.Text = "Unlock All Fields"
        Me.btnUnlockAllFields.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUnlockAllFields.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(401, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(320, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblCaseType
        '
        Me.lblCaseType.AutoSize = True
        Me.lblCaseType.Location = New System.Drawing.Point(233, 44)
        Me.lblCaseType.Name = "lblCaseType"
        Me.lblCaseType.Size = New System.Drawing.Size(61, 13)
        Me.lblCaseType.TabIndex = 42
        Me.lblCaseType.Text = "Case Type:"
        '
        'cboCaseType
        '
        Me.cboCaseType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCaseType.FormattingEnabled = True
        Me.cboCaseType.Location = New System.Drawing.Point(236, 60)
        Me.cboCaseType.Name = "cboCaseType"
        Me.cboCaseType.Size = New System.Drawing.Size(66, 21)
        Me.cboCaseType.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(158, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Court Type:"
        '
        'cboCourtType
        '
        Me.cboCourtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCourtType.FormattingEnabled = True
        Me.cboCourtType.Location = New System.Drawing.Point(161, 60)
        Me.cboCourtType.Name = "cboCourtType"
        Me.cboCourtType.Size = New System.Drawing.Size(69, 21)
        Me.cboCourtType.TabIndex = 2
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.Location = New System.Drawing.Point(13, 13)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(147, 25)
        Me.lblCaseNumber.TabIndex = 43
        Me.lblCaseNumber.Text = "CaseNumber"
        '
        'lblBranchLocation
        '
        Me.lblBranchLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBranchLocation.AutoSize = True
        Me.lblBranchLocation.Location = New System.Drawing.Point(388, 44)
        Me.lblBranchLocation.Name = "lblBranchLocation"
        Me.lblBranchLocation.Size = New System.Drawing.Size(88, 13)
        Me.lblBranchLocation.TabIndex = 45
        Me.lblBranchLocation.Text = "Branch Location:"
        '
        'cboBranchLocation
        '
        Me.cboBranchLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboBranchLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranchLocation.FormattingEnabled = True
        Me.cboBranchLocation.Location = New System.Drawing.Point(391, 60)
        Me.cboBranchLocation.Name = "cboBranchLocation"
        Me.cboBranchLocation.Size = New System.Drawing.Size(72, 21)
        Me.cboBranchLocation.TabIndex = 5
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Location = New System.Drawing.Point(10, 44)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(32, 13)
        Me.lblYear.TabIndex = 46
        Me.lblYear.Text = "Year:"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(13, 60)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(56, 20)
        Me.txtYear.TabIndex = 0
        '
        'txtSequenceNumber
        '
        Me.txtSequenceNumber.Location = New System.Drawing.Point(75, 60)
        Me.txtSequenceNumber.Name = "txtSequenceNumber"
        Me.txtSequenceNumber.Size = New System.Drawing.Size(80, 20)
        Me.txtSequenceNumber.TabIndex = 1
        '
        'lblSequenceNumber
        '
        Me.lblSequenceNumber.AutoSize = True
        Me.lblSequenceNumber.Location = New System.Drawing.Point(72, 44)
        Me.lblSequenceNumber.Name = "lblSequenceNumber"
        Me.lblSequenceNumber.Size = New System.Drawing.Size(59, 13)
        Me.lblSequenceNumber.TabIndex = 48
        Me.lblSequenceNumber.Text = "Sequence:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(305, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Defendant:"
        '
        'cboDefendantIdentifier
        '
        Me.cboDefendantIdentifier.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDefendantIdentifier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefendantIdentifier.FormattingEnabled = True
        Me.cboDefendantIdentifier.Location = New System.Drawing.Point(308, 60)
        Me.cboDefendantIdentifier.Name = "cboDefendantIdentifier"
        Me.cboDefendantIdentifier.Size = New System.Drawing.Size(36, 21)
        Me.cboDefendantIdentifier.TabIndex = 4
        '
        'cboDefendantIdentifier2
        '
        Me.cboDefendantIdentifier2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDefendantIdentifier2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefendantIdentifier2.FormattingEnabled = True
        Me.cboDefendantIdentifier2.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cboDefendantIdentifier2.Location = New System.Drawing.Point(348, 60)
        Me.cboDefendantIdentifier2.Name = "cboDefendantIdentifier2"
        Me.cboDefendantIdentifier2.Size = New System.Drawing.Size(36, 21)
        Me.cboDefendantIdentifier2.TabIndex = 51
        '
        'cbFreeTextCaseNumber
        '
        Me.cbFreeTextCaseNumber.AutoSize = True
        Me.cbFreeTextCaseNumber.Location = New System.Drawing.Point(13, 117)
        Me.cbFreeTextCaseNumber.Name = "cbFreeTextCaseNumber"
        Me.cbFreeTextCaseNumber.Size = New System.Drawing.Size(138, 17)
        Me.cbFreeTextCaseNumber.TabIndex = 52
        Me.cbFreeTextCaseNumber.Text = "Free Text Case Number"
        Me.cbFreeTextCaseNumber.UseVisualStyleBackColor = True
        '
        'txtFreeTextCaseNumber
        '
        Me.txtFreeTextCaseNumber.Location = New System.Drawing.Point(161, 114)
        Me.txtFreeTextCaseNumber.Name = "txtFreeTextCaseNumber"
        Me.txtFreeTextCaseNumber.Size = New System.Drawing.Size(302, 20)
        Me.txtFreeTextCaseNumber.TabIndex = 53
        '
        'frmEditCaseNumber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(482, 174)
        Me.Controls.Add(Me.txtFreeTextCaseNumber)
        Me.Controls.Add(Me.cbFreeTextCaseNumber)
        Me.Controls.Add(Me.cboDefendantIdentifier2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboDefendantIdentifier)
        Me.Controls.Add(Me.txtSequenceNumber)
        Me.Controls.Add(Me.lblSequenceNumber)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.lblBranchLocation)
        Me.Controls.Add(Me.cboBranchLocation)
        Me.Controls.Add(Me.lblCaseNumber)
        Me.Controls.Add(Me.lblCaseType)
        Me.Controls.Add(Me.cboCaseType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboCourtType)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmEditCaseNumber"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Case Number"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblCaseType As System.Windows.Forms.Label
    Friend WithEvents cboCaseType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCourtType As System.Windows.Forms.ComboBox
    Friend WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents lblBranchLocation As System.Windows.Forms.Label
    Friend WithEvents cboBranchLocation As System.Windows.Forms.ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtSequenceNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblSequenceNumber As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboDefendantIdentifier As System.Windows.Forms.ComboBox
    Friend WithEvents btnUnlockAllFields As System.Windows.Forms.Button
    Friend WithEvents cboDefendantIdentifier2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkShowCaseTypeDescription As System.Windows.Forms.CheckBox
    Friend WithEvents cbFreeTextCaseNumber As System.Windows.Forms.CheckBox
    Friend WithEvents txtFreeTextCaseNumber As System.Windows.Forms.TextBox
End Class
