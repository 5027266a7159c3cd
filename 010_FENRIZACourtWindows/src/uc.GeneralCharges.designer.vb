<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGeneralCharges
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ugbCharges2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lstChargesThumb = New System.Windows.Forms.ListBox()
        CType(Me.ugbCharges2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCharges2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbCharges2
        '
        Me.ugbCharges2.Controls.Add(Me.Panel1)
        Me.ugbCharges2.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Appearance1.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Portfolio_16
        Me.ugbCharges2.HeaderAppearance = Appearance1
        Me.ugbCharges2.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbCharges2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopLeft
        Me.ugbCharges2.Location = New System.Drawing.Point(0, 0)
        Me.ugbCharges2.Name = "ugbCharges2"
        Me.ugbCharges2.Size = New System.Drawing.Size(428, 102)
        Me.ugbCharges2.TabIndex = 34
        Me.ugbCharges2.Text = "Charges"
        Me.ugbCharges2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstChargesThumb)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(422, 77)
        Me.Panel1.TabIndex = 0
        '
        'lstChargesThumb
        '
        Me.lstChargesThumb.BackColor = System.Drawing.Color.AliceBlue
        Me.lstChargesThumb.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstChargesThumb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstChargesThumb.FormattingEnabled = True
        Me.lstChargesThumb.Location = New System.Drawing.Point(0, 0)
        Me.lstChargesThumb.Name = "lstChargesThumb"
        Me.lstChargesThumb.Size = New System.Drawing.Size(422, 77)
        Me.lstChargesThumb.TabIndex = 1
        '
        'ucGeneralCharges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbCharges2)
        Me.Name = "ucGeneralCharges"
        Me.Size = New System.Drawing.Size(428, 102)
        CType(Me.ugbCharges2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCharges2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbCharges2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lstChargesThumb As System.Windows.Forms.ListBox

End Class
