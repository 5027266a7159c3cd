<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSignature
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        Try
            If disposing AndAlso components IsNot Nothing Then
                Me.SigPlusNET1 = Nothing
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.pnlSignature = New System.Windows.Forms.Panel
        Me.btnClear = New System.Windows.Forms.Button
        Me.lblExpectedSignature = New System.Windows.Forms.Label
        Me.chkApplyToAll = New System.Windows.Forms.CheckBox
        Me.btnNotNecessary = New System.Windows.Forms.Button
        Me.SurfaceInk = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(446, 166)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOk.Location = New System.Drawing.Point(352, 166)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'pnlSignature
        '
        Me.pnlSignature.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlSignature.Location = New System.Drawing.Point(11, 12)
        Me.pnlSignature.Name = "pnlSignature"
        Me.pnlSignature.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlSignature.Size = New System.Drawing.Size(511, 116)
        Me.pnlSignature.TabIndex = 9
        '
        'btnClear
        '
        Me.btnClear.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClear.Location = New System.Drawing.Point(11, 166)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 12
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblExpectedSignature
        '
        Me.lblExpectedSignature.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpectedSignature.Location = New System.Drawing.Point(12, 131)
        Me.lblExpectedSignature.Name = "lblExpectedSignature"
        Me.lblExpectedSignature.Size = New System.Drawing.Size(509, 27)
        Me.lblExpectedSignature.TabIndex = 13
        Me.lblExpectedSignature.Text = "Harvey Wallbanger"
        Me.lblExpectedSignature.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkApplyToAll
        '
        Me.chkApplyToAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkApplyToAll.AutoSize = True
        Me.chkApplyToAll.Checked = True
        Me.chkApplyToAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplyToAll.Location = New System.Drawing.Point(250, 166)
        Me.chkApplyToAll.Name = "chkApplyToAll"
        Me.chkApplyToAll.Size = New System.Drawing.Size(82, 17)
        Me.chkApplyToAll.TabIndex = 14
        Me.chkApplyToAll.Text = "Apply To All"
        Me.chkApplyToAll.UseVisualStyleBackColor = True
        Me.chkApplyToAll.Visible = False
        '
        'btnNotNecessary
        '
        Me.btnNotNecessary.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnNotNecessary.Location = New System.Drawing.Point(105, 166)
        Me.btnNotNecessary.Name = "btnNotNecessary"
        Me.btnNotNecessary.Size = New System.Drawing.Size(92, 23)
        Me.btnNotNecessary.TabIndex = 15
        Me.btnNotNecessary.Text = "Not Necessary"
        Me.btnNotNecessary.UseVisualStyleBackColor = True
        '
        'SurfaceInk
        '
        Me.SurfaceInk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.SurfaceInk.Location = New System.Drawing.Point(203, 165)
        Me.SurfaceInk.Name = "SurfaceInk"
        Me.SurfaceInk.Size = New System.Drawing.Size(42, 23)
        Me.SurfaceInk.TabIndex = 19
        '
        'frmSignature
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(533, 200)
        Me.ControlBox = False
        Me.Controls.Add(Me.SurfaceInk)
        Me.Controls.Add(Me.btnNotNecessary)
        Me.Controls.Add(Me.chkApplyToAll)
        Me.Controls.Add(Me.lblExpectedSignature)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.pnlSignature)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSignature"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Signature"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents btnOk As System.Windows.Forms.Button
    Private WithEvents btnClear As System.Windows.Forms.Button
    Private WithEvents pnlSignature As System.Windows.Forms.Panel
    Friend WithEvents lblExpectedSignature As System.Windows.Forms.Label
    Friend WithEvents chkApplyToAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnNotNecessary As System.Windows.Forms.Button
    Friend WithEvents SurfaceInk As System.Windows.Forms.Panel
End Class
