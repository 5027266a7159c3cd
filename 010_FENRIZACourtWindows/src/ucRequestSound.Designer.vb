<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRequestSound
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboSoundName = New System.Windows.Forms.ComboBox()
        Me.txtFrequency = New System.Windows.Forms.TextBox()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout
        Me.SuspendLayout
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.btnPlay)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.cboSoundName)
        Me.pnlBase.Controls.Add(Me.txtFrequency)
        Me.pnlBase.Controls.Add(Me.lblCode)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(530, 38)
        Me.pnlBase.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(469, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "(seconds)"
        '
        'cboSoundName
        '
        Me.cboSoundName.FormattingEnabled = true
        Me.cboSoundName.Items.AddRange(New Object() {"none", "Asterik", "Beep", "Exclamation", "Hand", "Question"})
        Me.cboSoundName.Location = New System.Drawing.Point(162, 8)
        Me.cboSoundName.Name = "cboSoundName"
        Me.cboSoundName.Size = New System.Drawing.Size(148, 21)
        Me.cboSoundName.TabIndex = 2
        '
        'txtFrequency
        '
        Me.txtFrequency.Location = New System.Drawing.Point(399, 10)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.Size = New System.Drawing.Size(64, 20)
        Me.txtFrequency.TabIndex = 1
        '
        'lblCode
        '
        Me.lblCode.AutoSize = true
        Me.lblCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21,Byte),Integer), CType(CType(66,Byte),Integer), CType(CType(139,Byte),Integer))
        Me.lblCode.Location = New System.Drawing.Point(18, 11)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(99, 16)
        Me.lblCode.TabIndex = 0
        Me.lblCode.Text = "Priority Level"
        '
        'btnPlay
        '
        Me.btnPlay.Location = New System.Drawing.Point(316, 6)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(77, 23)
        Me.btnPlay.TabIndex = 4
        Me.btnPlay.Text = "preview"
        Me.btnPlay.UseVisualStyleBackColor = true
        '
        'ucRequestSound
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165,Byte),Integer), CType(CType(194,Byte),Integer), CType(CType(246,Byte),Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucRequestSound"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(532, 40)
        Me.pnlBase.ResumeLayout(false)
        Me.pnlBase.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents cboSoundName As System.Windows.Forms.ComboBox
    Friend WithEvents txtFrequency As System.Windows.Forms.TextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPlay As System.Windows.Forms.Button

End Class
