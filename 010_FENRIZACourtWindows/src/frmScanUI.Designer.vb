<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanUI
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMode = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboPageSize = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboDotsPerInch = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbBrightness = New System.Windows.Forms.TrackBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tbContrast = New System.Windows.Forms.TrackBar()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.lblBrightnessValue = New System.Windows.Forms.Label()
        Me.lblContrastValue = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboScanSide = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.tbBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbContrast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mode"
        '
        'cboMode
        '
        Me.cboMode.FormattingEnabled = True
        Me.cboMode.Items.AddRange(New Object() {"Black and White", "Grayscale"})
        Me.cboMode.Location = New System.Drawing.Point(157, 46)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(220, 21)
        Me.cboMode.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Page Size"
        '
        'cboPageSize
        '
        Me.cboPageSize.FormattingEnabled = True
        Me.cboPageSize.Items.AddRange(New Object() {"Letter", "Legal"})
        Me.cboPageSize.Location = New System.Drawing.Point(157, 73)
        Me.cboPageSize.Name = "cboPageSize"
        Me.cboPageSize.Size = New System.Drawing.Size(220, 21)
        Me.cboPageSize.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Dots per inch"
        '
        'cboDotsPerInch
        '
        Me.cboDotsPerInch.FormattingEnabled = True
        Me.cboDotsPerInch.Items.AddRange(New Object() {"200", "300"})
        Me.cboDotsPerInch.Location = New System.Drawing.Point(157, 100)
        Me.cboDotsPerInch.Name = "cboDotsPerInch"
        Me.cboDotsPerInch.Size = New System.Drawing.Size(220, 21)
        Me.cboDotsPerInch.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Brightness"
        '
        'tbBrightness
        '
        Me.tbBrightness.Location = New System.Drawing.Point(174, 157)
        Me.tbBrightness.Maximum = 256
        Me.tbBrightness.Minimum = 1
        Me.tbBrightness.Name = "tbBrightness"
        Me.tbBrightness.Size = New System.Drawing.Size(141, 34)
        Me.tbBrightness.TabIndex = 7
        Me.tbBrightness.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbBrightness.Value = 128
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(157, 157)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(11, 13)
        Me.Button1.TabIndex = 8
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(321, 157)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(11, 13)
        Me.Button2.TabIndex = 9
        Me.Button2.UseVisualStyleBackColor = False
        '
        'tbContrast
        '
        Me.tbContrast.Location = New System.Drawing.Point(174, 186)
        Me.tbContrast.Minimum = 1
        Me.tbContrast.Name = "tbContrast"
        Me.tbContrast.Size = New System.Drawing.Size(141, 34)
        Me.tbContrast.TabIndex = 10
        Me.tbContrast.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbContrast.Value = 4
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.LightSlateGray
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(157, 186)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(11, 13)
        Me.Button3.TabIndex = 11
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(321, 186)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(11, 6)
        Me.Button4.TabIndex = 12
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(321, 192)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(11, 7)
        Me.Button5.TabIndex = 13
        Me.Button5.UseVisualStyleBackColor = False
        '
        'lblBrightnessValue
        '
        Me.lblBrightnessValue.AutoSize = True
        Me.lblBrightnessValue.Location = New System.Drawing.Point(347, 157)
        Me.lblBrightnessValue.Name = "lblBrightnessValue"
        Me.lblBrightnessValue.Size = New System.Drawing.Size(25, 13)
        Me.lblBrightnessValue.TabIndex = 14
        Me.lblBrightnessValue.Text = "128"
        '
        'lblContrastValue
        '
        Me.lblContrastValue.AutoSize = True
        Me.lblContrastValue.Location = New System.Drawing.Point(346, 186)
        Me.lblContrastValue.Name = "lblContrastValue"
        Me.lblContrastValue.Size = New System.Drawing.Size(13, 13)
        Me.lblContrastValue.TabIndex = 15
        Me.lblContrastValue.Text = "4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Contrast"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 260)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Scanning Side"
        '
        'cboScanSide
        '
        Me.cboScanSide.FormattingEnabled = True
        Me.cboScanSide.Items.AddRange(New Object() {"Simplex", "Duplex"})
        Me.cboScanSide.Location = New System.Drawing.Point(157, 257)
        Me.cboScanSide.Name = "cboScanSide"
        Me.cboScanSide.Size = New System.Drawing.Size(220, 21)
        Me.cboScanSide.TabIndex = 18
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(201, 322)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 19
        Me.btnOK.Text = "Scan"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(302, 322)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmScanUI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(399, 357)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cboScanSide)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblContrastValue)
        Me.Controls.Add(Me.lblBrightnessValue)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.tbContrast)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tbBrightness)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboDotsPerInch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboPageSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMode)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmScanUI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Canon DR-3080cII"
        CType(Me.tbBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbContrast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboPageSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDotsPerInch As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbBrightness As System.Windows.Forms.TrackBar
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tbContrast As System.Windows.Forms.TrackBar
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents lblBrightnessValue As System.Windows.Forms.Label
    Friend WithEvents lblContrastValue As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboScanSide As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
