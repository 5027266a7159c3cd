<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEditCaseStyleText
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
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.ugbPartyType = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtEditCaseStyle = New System.Windows.Forms.TextBox
        Me.chkReset = New System.Windows.Forms.CheckBox
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyType.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.ugbPartyType)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(435, 244)
        Me.pnlBase.TabIndex = 0
        '
        'ugbPartyType
        '
        Me.ugbPartyType.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.ugbPartyType.Controls.Add(Me.chkReset)
        Me.ugbPartyType.Controls.Add(Me.txtEditCaseStyle)
        Me.ugbPartyType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbPartyType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.SizeInPoints = 12.0!
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance1.ImageHAlign = CType(1, Infragistics.Win.HAlign)
        Appearance1.TextHAlignAsString = "Left"
        Me.ugbPartyType.HeaderAppearance = Appearance1
        Me.ugbPartyType.HeaderBorderStyle = CType(4, Infragistics.Win.UIElementBorderStyle)
        Me.ugbPartyType.Location = New System.Drawing.Point(0, 0)
        Me.ugbPartyType.Name = "ugbPartyType"
        Me.ugbPartyType.Size = New System.Drawing.Size(435, 244)
        Me.ugbPartyType.TabIndex = 1
        Me.ugbPartyType.Text = "Edit Case Style"
        '
        'txtEditCaseStyle
        '
        Me.txtEditCaseStyle.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEditCaseStyle.Location = New System.Drawing.Point(18, 46)
        Me.txtEditCaseStyle.Multiline = True
        Me.txtEditCaseStyle.Name = "txtEditCaseStyle"
        Me.txtEditCaseStyle.Size = New System.Drawing.Size(399, 150)
        Me.txtEditCaseStyle.TabIndex = 0
        '
        'chkReset
        '
        Me.chkReset.AutoSize = True
        Me.chkReset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.chkReset.Location = New System.Drawing.Point(18, 212)
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Size = New System.Drawing.Size(108, 17)
        Me.chkReset.TabIndex = 1
        Me.chkReset.Text = "Reset Case Style"
        Me.chkReset.UseVisualStyleBackColor = True
        '
        'ucEditCaseStyleText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucEditCaseStyleText"
        Me.Size = New System.Drawing.Size(435, 244)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyType.ResumeLayout(False)
        Me.ugbPartyType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents ugbPartyType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtEditCaseStyle As System.Windows.Forms.TextBox
    Friend WithEvents chkReset As System.Windows.Forms.CheckBox

End Class
