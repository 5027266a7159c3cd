<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucChangePartyType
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
        Dim appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.ugbParty = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboTargetPartyType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picWarning = New System.Windows.Forms.PictureBox()
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParty.SuspendLayout()
        CType(Me.picWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.ugbParty)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(439, 82)
        Me.pnlBase.TabIndex = 0
        '
        'ugbParty
        '
        Me.ugbParty.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.ugbParty.Controls.Add(Me.cboTargetPartyType)
        Me.ugbParty.Controls.Add(Me.picWarning)
        Me.ugbParty.Controls.Add(Me.Label1)
        Me.ugbParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbParty.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        appearance14.FontData.BoldAsString = "True"
        appearance14.FontData.SizeInPoints = 8.0!
        appearance14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        appearance14.ImageHAlign = Infragistics.Win.HAlign.Left
        appearance14.TextHAlignAsString = "Left"
        Me.ugbParty.HeaderAppearance = appearance14
        Me.ugbParty.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbParty.Location = New System.Drawing.Point(0, 0)
        Me.ugbParty.Name = "ugbParty"
        Me.ugbParty.Size = New System.Drawing.Size(439, 82)
        Me.ugbParty.TabIndex = 1
        Me.ugbParty.Text = "Change Party Type"
        '
        'cboTargetPartyType
        '
        Me.cboTargetPartyType.FormattingEnabled = True
        Me.cboTargetPartyType.Location = New System.Drawing.Point(127, 40)
        Me.cboTargetPartyType.Name = "cboTargetPartyType"
        Me.cboTargetPartyType.Size = New System.Drawing.Size(242, 21)
        Me.cboTargetPartyType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Target Party Type"
        '
        'picWarning
        '
        Me.picWarning.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Symbol_Warning_48
        Me.picWarning.Location = New System.Drawing.Point(381, 27)
        Me.picWarning.Name = "picWarning"
        Me.picWarning.Size = New System.Drawing.Size(48, 48)
        Me.picWarning.TabIndex = 2
        Me.picWarning.TabStop = False
        '
        'ucChangePartyType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucChangePartyType"
        Me.Size = New System.Drawing.Size(439, 82)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ugbParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParty.ResumeLayout(False)
        Me.ugbParty.PerformLayout()
        CType(Me.picWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents ugbParty As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboTargetPartyType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picWarning As System.Windows.Forms.PictureBox
End Class
