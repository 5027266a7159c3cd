<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCitationVerificationCharge
    Inherits System.Windows.Forms.UserControl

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ugbeStatute = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.lblChargeDescription = New System.Windows.Forms.Label
        Me.lblEditCharge = New System.Windows.Forms.Label
        CType(Me.ugbeStatute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbeStatute.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbeStatute
        '
        Me.ugbeStatute.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.ManagedDefault
        Me.ugbeStatute.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.ugbeStatute.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugbeStatute.ExpandedSize = New System.Drawing.Size(0, 80)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.SizeInPoints = 8.25!
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance1.TextHAlignAsString = "Left"
        Me.ugbeStatute.HeaderAppearance = Appearance1
        Me.ugbeStatute.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbeStatute.Location = New System.Drawing.Point(0, 0)
        Me.ugbeStatute.Name = "ugbeStatute"
        Me.ugbeStatute.Size = New System.Drawing.Size(0, 80)
        Me.ugbeStatute.TabIndex = 7
        Me.ugbeStatute.Text = "Charge"
        Me.ugbeStatute.WrapText = False
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblChargeDescription)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblEditCharge)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(-1, 19)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(1, 61)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'lblChargeDescription
        '
        Me.lblChargeDescription.Location = New System.Drawing.Point(10, 26)
        Me.lblChargeDescription.Name = "lblChargeDescription"
        Me.lblChargeDescription.Size = New System.Drawing.Size(402, 32)
        Me.lblChargeDescription.TabIndex = 3
        Me.lblChargeDescription.Text = "Charge Description"
        '
        'lblEditCharge
        '
        Me.lblEditCharge.AutoSize = True
        Me.lblEditCharge.ForeColor = System.Drawing.Color.Blue
        Me.lblEditCharge.Location = New System.Drawing.Point(10, 7)
        Me.lblEditCharge.Name = "lblEditCharge"
        Me.lblEditCharge.Size = New System.Drawing.Size(25, 13)
        Me.lblEditCharge.TabIndex = 2
        Me.lblEditCharge.Text = "Edit"
        '
        'ucCitationVerificationCharge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbeStatute)
        Me.Name = "ucCitationVerificationCharge"
        Me.Size = New System.Drawing.Size(0, 80)
        CType(Me.ugbeStatute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbeStatute.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbeStatute As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents lblChargeDescription As System.Windows.Forms.Label
    Friend WithEvents lblEditCharge As System.Windows.Forms.Label

End Class
