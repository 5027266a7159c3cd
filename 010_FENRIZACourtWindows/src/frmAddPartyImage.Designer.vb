<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddPartyImage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddPartyImage))
        Me.btnSetImage1 = New System.Windows.Forms.Button
        Me.btnSetImage2 = New System.Windows.Forms.Button
        Me.btnSetImage3 = New System.Windows.Forms.Button
        Me.pic1 = New System.Windows.Forms.PictureBox
        Me.pic2 = New System.Windows.Forms.PictureBox
        Me.pic3 = New System.Windows.Forms.PictureBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSetImage1
        '
        Me.btnSetImage1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSetImage1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnSetImage1.FlatAppearance.BorderSize = 2
        Me.btnSetImage1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.AliceBlue
        Me.btnSetImage1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSetImage1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetImage1.ForeColor = System.Drawing.Color.White
        Me.btnSetImage1.Location = New System.Drawing.Point(15, 188)
        Me.btnSetImage1.Name = "btnSetImage1"
        Me.btnSetImage1.Size = New System.Drawing.Size(150, 25)
        Me.btnSetImage1.TabIndex = 2
        Me.btnSetImage1.Text = "Select Image"
        Me.btnSetImage1.UseVisualStyleBackColor = False
        '
        'btnSetImage2
        '
        Me.btnSetImage2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSetImage2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnSetImage2.FlatAppearance.BorderSize = 2
        Me.btnSetImage2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.AliceBlue
        Me.btnSetImage2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSetImage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetImage2.ForeColor = System.Drawing.Color.White
        Me.btnSetImage2.Location = New System.Drawing.Point(188, 188)
        Me.btnSetImage2.Name = "btnSetImage2"
        Me.btnSetImage2.Size = New System.Drawing.Size(150, 25)
        Me.btnSetImage2.TabIndex = 3
        Me.btnSetImage2.Text = "Select Image"
        Me.btnSetImage2.UseVisualStyleBackColor = False
        '
        'btnSetImage3
        '
        Me.btnSetImage3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSetImage3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.btnSetImage3.FlatAppearance.BorderSize = 2
        Me.btnSetImage3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.AliceBlue
        Me.btnSetImage3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSetImage3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetImage3.ForeColor = System.Drawing.Color.White
        Me.btnSetImage3.Location = New System.Drawing.Point(361, 188)
        Me.btnSetImage3.Name = "btnSetImage3"
        Me.btnSetImage3.Size = New System.Drawing.Size(150, 25)
        Me.btnSetImage3.TabIndex = 4
        Me.btnSetImage3.Text = "Select Image"
        Me.btnSetImage3.UseVisualStyleBackColor = False
        '
        'pic1
        '
        Me.pic1.Image = CType(resources.GetObject("pic1.Image"), System.Drawing.Image)
        Me.pic1.Location = New System.Drawing.Point(15, 32)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(150, 150)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic1.TabIndex = 5
        Me.pic1.TabStop = False
        '
        'pic2
        '
        Me.pic2.Image = CType(resources.GetObject("pic2.Image"), System.Drawing.Image)
        Me.pic2.Location = New System.Drawing.Point(188, 32)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(150, 150)
        Me.pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic2.TabIndex = 6
        Me.pic2.TabStop = False
        '
        'pic3
        '
        Me.pic3.Image = CType(resources.GetObject("pic3.Image"), System.Drawing.Image)
        Me.pic3.Location = New System.Drawing.Point(361, 32)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(150, 150)
        Me.pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic3.TabIndex = 7
        Me.pic3.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(356, 227)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(437, 227)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmAddPartyImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(524, 260)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.pic3)
        Me.Controls.Add(Me.pic2)
        Me.Controls.Add(Me.pic1)
        Me.Controls.Add(Me.btnSetImage3)
        Me.Controls.Add(Me.btnSetImage2)
        Me.Controls.Add(Me.btnSetImage1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddPartyImage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Party Image"
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSetImage1 As System.Windows.Forms.Button
    Friend WithEvents btnSetImage2 As System.Windows.Forms.Button
    Friend WithEvents btnSetImage3 As System.Windows.Forms.Button
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
