<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucPrintWeaponsLicense
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dgvWeaponLicenseApplicationData = New System.Windows.Forms.DataGridView()
        Me.pbAppSignature = New System.Windows.Forms.PictureBox()
        Me.pbAppImage = New System.Windows.Forms.PictureBox()
        Me.lblAppImage = New System.Windows.Forms.Label()
        Me.lblAppSig = New System.Windows.Forms.Label()
        CType(Me.dgvWeaponLicenseApplicationData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvWeaponLicenseApplicationData
        '
        Me.dgvWeaponLicenseApplicationData.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.dgvWeaponLicenseApplicationData.CausesValidation = False
        Me.dgvWeaponLicenseApplicationData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWeaponLicenseApplicationData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWeaponLicenseApplicationData.Location = New System.Drawing.Point(5, 5)
        Me.dgvWeaponLicenseApplicationData.Name = "dgvWeaponLicenseApplicationData"
        Me.dgvWeaponLicenseApplicationData.Size = New System.Drawing.Size(468, 474)
        Me.dgvWeaponLicenseApplicationData.TabIndex = 0
        '
        'pbAppSignature
        '
        Me.pbAppSignature.BackColor = System.Drawing.Color.AliceBlue
        Me.pbAppSignature.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbAppSignature.Location = New System.Drawing.Point(5, 332)
        Me.pbAppSignature.Name = "pbAppSignature"
        Me.pbAppSignature.Size = New System.Drawing.Size(468, 68)
        Me.pbAppSignature.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbAppSignature.TabIndex = 14
        Me.pbAppSignature.TabStop = False
        '
        'pbAppImage
        '
        Me.pbAppImage.BackColor = System.Drawing.Color.AliceBlue
        Me.pbAppImage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbAppImage.Location = New System.Drawing.Point(5, 415)
        Me.pbAppImage.Name = "pbAppImage"
        Me.pbAppImage.Size = New System.Drawing.Size(468, 64)
        Me.pbAppImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbAppImage.TabIndex = 0
        Me.pbAppImage.TabStop = False
        '
        'lblAppImage
        '
        Me.lblAppImage.AutoSize = True
        Me.lblAppImage.BackColor = System.Drawing.Color.AliceBlue
        Me.lblAppImage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAppImage.Location = New System.Drawing.Point(5, 400)
        Me.lblAppImage.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lblAppImage.Name = "lblAppImage"
        Me.lblAppImage.Padding = New System.Windows.Forms.Padding(10, 0, 0, 2)
        Me.lblAppImage.Size = New System.Drawing.Size(45, 15)
        Me.lblAppImage.TabIndex = 15
        Me.lblAppImage.Text = "Photo"
        '
        'lblAppSig
        '
        Me.lblAppSig.AutoSize = True
        Me.lblAppSig.BackColor = System.Drawing.Color.AliceBlue
        Me.lblAppSig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAppSig.Location = New System.Drawing.Point(5, 317)
        Me.lblAppSig.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lblAppSig.Name = "lblAppSig"
        Me.lblAppSig.Padding = New System.Windows.Forms.Padding(10, 0, 0, 2)
        Me.lblAppSig.Size = New System.Drawing.Size(62, 15)
        Me.lblAppSig.TabIndex = 16
        Me.lblAppSig.Text = "Signature"
        '
        'ucPrintWeaponsLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblAppSig)
        Me.Controls.Add(Me.pbAppSignature)
        Me.Controls.Add(Me.lblAppImage)
        Me.Controls.Add(Me.pbAppImage)
        Me.Controls.Add(Me.dgvWeaponLicenseApplicationData)
        Me.Name = "ucPrintWeaponsLicense"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(478, 484)
        CType(Me.dgvWeaponLicenseApplicationData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppSignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvWeaponLicenseApplicationData As DataGridView
    Friend WithEvents pbAppSignature As PictureBox
    Friend WithEvents pbAppImage As PictureBox
    Friend WithEvents lblAppImage As Label
    Friend WithEvents lblAppSig As Label
End Class
