<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFENRIZAAppSettingsEditor
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFENRIZAAppSettingsEditor))
		Me.btnOk = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.btnInsertGenerator = New System.Windows.Forms.Button
		Me.CtlEditFENRIZAAppSettings1 = New FENRIZA.DradaNo.ctlEditFENRIZAAppSettings
		Me.SuspendLayout()
		'
		'btnOk
		'
		Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.btnOk.Location = New System.Drawing.Point(439, 423)
		Me.btnOk.Name = "btnOk"
		Me.btnOk.Size = New System.Drawing.Size(63, 23)
		Me.btnOk.TabIndex = 1
		Me.btnOk.Text = "OK"
		Me.btnOk.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(508, 423)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(65, 23)
		Me.btnCancel.TabIndex = 2
		Me.btnCancel.Text = "Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'btnInsertGenerator
		'
		Me.btnInsertGenerator.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnInsertGenerator.Location = New System.Drawing.Point(20, 423)
		Me.btnInsertGenerator.Name = "btnInsertGenerator"
		Me.btnInsertGenerator.Size = New System.Drawing.Size(96, 23)
		Me.btnInsertGenerator.TabIndex = 3
		Me.btnInsertGenerator.Text = "Insert Generator"
		Me.btnInsertGenerator.UseVisualStyleBackColor = True
		'
		'CtlEditFENRIZAAppSettings1
		'
		Me.CtlEditFENRIZAAppSettings1.Location = New System.Drawing.Point(7, 5)
		Me.CtlEditFENRIZAAppSettings1.Name = "CtlEditFENRIZAAppSettings1"
		Me.CtlEditFENRIZAAppSettings1.FenrizaAppSettingsClass = Nothing
		Me.CtlEditFENRIZAAppSettings1.Size = New System.Drawing.Size(572, 434)
		Me.CtlEditFENRIZAAppSettings1.TabIndex = 0
		'
		'frmFENRIZAAppSettingsEditor
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(585, 454)
		Me.Controls.Add(Me.btnInsertGenerator)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOk)
		Me.Controls.Add(Me.CtlEditFENRIZAAppSettings1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "frmFENRIZAAppSettingsEditor"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.Text = "Connection Settings Editor"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents CtlEditFENRIZAAppSettings1 As FENRIZA.DradaNo.ctlEditFENRIZAAppSettings
	Friend WithEvents btnOk As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnInsertGenerator As System.Windows.Forms.Button
End Class
