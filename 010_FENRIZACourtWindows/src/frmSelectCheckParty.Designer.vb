<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCheckParty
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
    Me.pnlBase = New System.Windows.Forms.Panel
    Me.btnOK = New System.Windows.Forms.Button
    Me.btnCancel = New System.Windows.Forms.Button
    Me.txtZip = New System.Windows.Forms.TextBox
    Me.Label7 = New System.Windows.Forms.Label
    Me.txtState = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.txtCity = New System.Windows.Forms.TextBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.txtAddress2 = New System.Windows.Forms.TextBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.txtAddress1 = New System.Windows.Forms.TextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.txtName = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.cboCaseParties = New System.Windows.Forms.ComboBox
    Me.btnSearch = New System.Windows.Forms.Button
    Me.Label1 = New System.Windows.Forms.Label
    Me.pnlBase.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlBase
    '
    Me.pnlBase.Controls.Add(Me.btnOK)
    Me.pnlBase.Controls.Add(Me.btnCancel)
    Me.pnlBase.Controls.Add(Me.txtZip)
    Me.pnlBase.Controls.Add(Me.Label7)
    Me.pnlBase.Controls.Add(Me.txtState)
    Me.pnlBase.Controls.Add(Me.Label6)
    Me.pnlBase.Controls.Add(Me.txtCity)
    Me.pnlBase.Controls.Add(Me.Label5)
    Me.pnlBase.Controls.Add(Me.txtAddress2)
    Me.pnlBase.Controls.Add(Me.Label4)
    Me.pnlBase.Controls.Add(Me.txtAddress1)
    Me.pnlBase.Controls.Add(Me.Label3)
    Me.pnlBase.Controls.Add(Me.txtName)
    Me.pnlBase.Controls.Add(Me.Label2)
    Me.pnlBase.Controls.Add(Me.cboCaseParties)
    Me.pnlBase.Controls.Add(Me.btnSearch)
    Me.pnlBase.Controls.Add(Me.Label1)
    Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlBase.Location = New System.Drawing.Point(0, 0)
    Me.pnlBase.Name = "pnlBase"
    Me.pnlBase.Size = New System.Drawing.Size(345, 287)
    Me.pnlBase.TabIndex = 0
    '
    'btnOK
    '
    Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnOK.Location = New System.Drawing.Point(158, 257)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 16
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnCancel.Location = New System.Drawing.Point(239, 257)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 15
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'txtZip
    '
    Me.txtZip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtZip.Location = New System.Drawing.Point(107, 229)
    Me.txtZip.Name = "txtZip"
    Me.txtZip.Size = New System.Drawing.Size(206, 20)
    Me.txtZip.TabIndex = 14
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(32, 232)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(22, 13)
    Me.Label7.TabIndex = 13
    Me.Label7.Text = "Zip"
    '
    'txtState
    '
    Me.txtState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtState.Location = New System.Drawing.Point(107, 203)
    Me.txtState.Name = "txtState"
    Me.txtState.Size = New System.Drawing.Size(206, 20)
    Me.txtState.TabIndex = 12
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(32, 206)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(32, 13)
    Me.Label6.TabIndex = 11
    Me.Label6.Text = "State"
    '
    'txtCity
    '
    Me.txtCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtCity.Location = New System.Drawing.Point(107, 177)
    Me.txtCity.Name = "txtCity"
    Me.txtCity.Size = New System.Drawing.Size(206, 20)
    Me.txtCity.TabIndex = 10
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(32, 180)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(24, 13)
    Me.Label5.TabIndex = 9
    Me.Label5.Text = "City"
    '
    'txtAddress2
    '
    Me.txtAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtAddress2.Location = New System.Drawing.Point(107, 151)
    Me.txtAddress2.Name = "txtAddress2"
    Me.txtAddress2.Size = New System.Drawing.Size(206, 20)
    Me.txtAddress2.TabIndex = 8
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(32, 154)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(51, 13)
    Me.Label4.TabIndex = 7
    Me.Label4.Text = "Address2"
    '
    'txtAddress1
    '
    Me.txtAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtAddress1.Location = New System.Drawing.Point(107, 125)
    Me.txtAddress1.Name = "txtAddress1"
    Me.txtAddress1.Size = New System.Drawing.Size(206, 20)
    Me.txtAddress1.TabIndex = 6
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(32, 128)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(51, 13)
    Me.Label3.TabIndex = 5
    Me.Label3.Text = "Address1"
    '
    'txtName
    '
    Me.txtName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtName.Location = New System.Drawing.Point(107, 100)
    Me.txtName.Name = "txtName"
    Me.txtName.Size = New System.Drawing.Size(206, 20)
    Me.txtName.TabIndex = 4
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(32, 103)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(69, 13)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "Check Name"
    '
    'cboCaseParties
    '
    Me.cboCaseParties.FormattingEnabled = True
    Me.cboCaseParties.Location = New System.Drawing.Point(35, 47)
    Me.cboCaseParties.Name = "cboCaseParties"
    Me.cboCaseParties.Size = New System.Drawing.Size(180, 21)
    Me.cboCaseParties.TabIndex = 2
    '
    'btnSearch
    '
    Me.btnSearch.Location = New System.Drawing.Point(238, 26)
    Me.btnSearch.Name = "btnSearch"
    Me.btnSearch.Size = New System.Drawing.Size(75, 60)
    Me.btnSearch.TabIndex = 1
    Me.btnSearch.Text = "Search All Parties"
    Me.btnSearch.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(32, 26)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(66, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Case Parties"
    '
    'frmSelectCheckParty
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.ClientSize = New System.Drawing.Size(345, 287)
    Me.Controls.Add(Me.pnlBase)
    Me.Name = "frmSelectCheckParty"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Select Party"
    Me.pnlBase.ResumeLayout(False)
    Me.pnlBase.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlBase As System.Windows.Forms.Panel
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents txtZip As System.Windows.Forms.TextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents txtState As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents txtCity As System.Windows.Forms.TextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtName As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents cboCaseParties As System.Windows.Forms.ComboBox
  Friend WithEvents btnSearch As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
