<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditPartyPasswordSecurity
    Inherits System.Windows.Forms.Form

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
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbtYesDigitRequired = New System.Windows.Forms.RadioButton
        Me.rbtNoDigitRequired = New System.Windows.Forms.RadioButton
        Me.rbtNoLetterRequired = New System.Windows.Forms.RadioButton
        Me.rbtYesLetterRequired = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.rbtNoSpecialCharRequired = New System.Windows.Forms.RadioButton
        Me.rbtYesSpecialCharRequired = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.mtxPasswordExpiredDays = New System.Windows.Forms.MaskedTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.mtxPasswordDuplicateCount = New System.Windows.Forms.MaskedTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.mtxMinimumLength = New System.Windows.Forms.MaskedTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.mtxMaximumLength = New System.Windows.Forms.MaskedTextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(64, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Is digit required?"
        '
        'rbtYesDigitRequired
        '
        Me.rbtYesDigitRequired.AutoSize = True
        Me.rbtYesDigitRequired.Location = New System.Drawing.Point(9, 6)
        Me.rbtYesDigitRequired.Name = "rbtYesDigitRequired"
        Me.rbtYesDigitRequired.Size = New System.Drawing.Size(43, 17)
        Me.rbtYesDigitRequired.TabIndex = 1
        Me.rbtYesDigitRequired.TabStop = True
        Me.rbtYesDigitRequired.Text = "Yes"
        Me.rbtYesDigitRequired.UseVisualStyleBackColor = True
        '
        'rbtNoDigitRequired
        '
        Me.rbtNoDigitRequired.AutoSize = True
        Me.rbtNoDigitRequired.Location = New System.Drawing.Point(58, 7)
        Me.rbtNoDigitRequired.Name = "rbtNoDigitRequired"
        Me.rbtNoDigitRequired.Size = New System.Drawing.Size(39, 17)
        Me.rbtNoDigitRequired.TabIndex = 2
        Me.rbtNoDigitRequired.TabStop = True
        Me.rbtNoDigitRequired.Text = "No"
        Me.rbtNoDigitRequired.UseVisualStyleBackColor = True
        '
        'rbtNoLetterRequired
        '
        Me.rbtNoLetterRequired.AutoSize = True
        Me.rbtNoLetterRequired.Location = New System.Drawing.Point(58, 4)
        Me.rbtNoLetterRequired.Name = "rbtNoLetterRequired"
        Me.rbtNoLetterRequired.Size = New System.Drawing.Size(39, 17)
        Me.rbtNoLetterRequired.TabIndex = 4
        Me.rbtNoLetterRequired.TabStop = True
        Me.rbtNoLetterRequired.Text = "No"
        Me.rbtNoLetterRequired.UseVisualStyleBackColor = True
        '
        'rbtYesLetterRequired
        '
        Me.rbtYesLetterRequired.AutoSize = True
        Me.rbtYesLetterRequired.Location = New System.Drawing.Point(7, 4)
        Me.rbtYesLetterRequired.Name = "rbtYesLetterRequired"
        Me.rbtYesLetterRequired.Size = New System.Drawing.Size(43, 17)
        Me.rbtYesLetterRequired.TabIndex = 3
        Me.rbtYesLetterRequired.TabStop = True
        Me.rbtYesLetterRequired.Text = "Yes"
        Me.rbtYesLetterRequired.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Is letter required?"
        '
        'rbtNoSpecialCharRequired
        '
        Me.rbtNoSpecialCharRequired.AutoSize = True
        Me.rbtNoSpecialCharRequired.Location = New System.Drawing.Point(59, 1)
        Me.rbtNoSpecialCharRequired.Name = "rbtNoSpecialCharRequired"
        Me.rbtNoSpecialCharRequired.Size = New System.Drawing.Size(39, 17)
        Me.rbtNoSpecialCharRequired.TabIndex = 6
        Me.rbtNoSpecialCharRequired.TabStop = True
        Me.rbtNoSpecialCharRequired.Text = "No"
        Me.rbtNoSpecialCharRequired.UseVisualStyleBackColor = True
        '
        'rbtYesSpecialCharRequired
        '
        Me.rbtYesSpecialCharRequired.AutoSize = True
        Me.rbtYesSpecialCharRequired.Location = New System.Drawing.Point(7, 1)
        Me.rbtYesSpecialCharRequired.Name = "rbtYesSpecialCharRequired"
        Me.rbtYesSpecialCharRequired.Size = New System.Drawing.Size(43, 17)
        Me.rbtYesSpecialCharRequired.TabIndex = 5
        Me.rbtYesSpecialCharRequired.TabStop = True
        Me.rbtYesSpecialCharRequired.Text = "Yes"
        Me.rbtYesSpecialCharRequired.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Is special character required?"
        '
        'mtxPasswordExpiredDays
        '
        Me.mtxPasswordExpiredDays.Location = New System.Drawing.Point(154, 156)
        Me.mtxPasswordExpiredDays.Name = "mtxPasswordExpiredDays"
        Me.mtxPasswordExpiredDays.Size = New System.Drawing.Size(43, 20)
        Me.mtxPasswordExpiredDays.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(96, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Expires in"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(203, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "days."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(203, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "used passwords."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(56, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Cannot match last"
        '
        'mtxPasswordDuplicateCount
        '
        Me.mtxPasswordDuplicateCount.Location = New System.Drawing.Point(154, 181)
        Me.mtxPasswordDuplicateCount.Name = "mtxPasswordDuplicateCount"
        Me.mtxPasswordDuplicateCount.Size = New System.Drawing.Size(43, 20)
        Me.mtxPasswordDuplicateCount.TabIndex = 10
        Me.mtxPasswordDuplicateCount.ValidatingType = GetType(Integer)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 210)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(306, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Enter zero above if you would like to bypass security"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(149, 237)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "Ok"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(233, 237)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(25, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Minimum # of characters"
        '
        'mtxMinimumLength
        '
        Me.mtxMinimumLength.Location = New System.Drawing.Point(154, 106)
        Me.mtxMinimumLength.Name = "mtxMinimumLength"
        Me.mtxMinimumLength.Size = New System.Drawing.Size(43, 20)
        Me.mtxMinimumLength.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Maximum # of characters"
        '
        'mtxMaximumLength
        '
        Me.mtxMaximumLength.Location = New System.Drawing.Point(154, 131)
        Me.mtxMaximumLength.Name = "mtxMaximumLength"
        Me.mtxMaximumLength.Size = New System.Drawing.Size(43, 20)
        Me.mtxMaximumLength.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbtYesDigitRequired)
        Me.Panel1.Controls.Add(Me.rbtNoDigitRequired)
        Me.Panel1.Location = New System.Drawing.Point(147, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(112, 29)
        Me.Panel1.TabIndex = 23
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbtYesLetterRequired)
        Me.Panel2.Controls.Add(Me.rbtNoLetterRequired)
        Me.Panel2.Location = New System.Drawing.Point(147, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(113, 25)
        Me.Panel2.TabIndex = 24
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rbtYesSpecialCharRequired)
        Me.Panel3.Controls.Add(Me.rbtNoSpecialCharRequired)
        Me.Panel3.Location = New System.Drawing.Point(147, 75)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(113, 25)
        Me.Panel3.TabIndex = 25
        '
        'frmEditPartyPasswordSecurity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(324, 269)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.mtxMaximumLength)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.mtxMinimumLength)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.mtxPasswordDuplicateCount)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mtxPasswordExpiredDays)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmEditPartyPasswordSecurity"
        Me.Text = "Edit Party Password Security"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbtYesDigitRequired As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNoDigitRequired As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNoLetterRequired As System.Windows.Forms.RadioButton
    Friend WithEvents rbtYesLetterRequired As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbtNoSpecialCharRequired As System.Windows.Forms.RadioButton
    Friend WithEvents rbtYesSpecialCharRequired As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mtxPasswordExpiredDays As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mtxPasswordDuplicateCount As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents mtxMinimumLength As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents mtxMaximumLength As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
