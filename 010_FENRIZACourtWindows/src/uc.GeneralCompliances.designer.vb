<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGeneralCompliances
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            _case = Nothing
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
        Me.ugbCompliances = New Infragistics.Win.Misc.UltraGroupBox()
        CType(Me.ugbCompliances, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbCompliances
        '
        Me.ugbCompliances.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Appearance1.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.compliances_16
        Me.ugbCompliances.HeaderAppearance = Appearance1
        Me.ugbCompliances.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbCompliances.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopLeft
        Me.ugbCompliances.Location = New System.Drawing.Point(0, 0)
        Me.ugbCompliances.Name = "ugbCompliances"
        Me.ugbCompliances.Size = New System.Drawing.Size(461, 225)
        Me.ugbCompliances.TabIndex = 28
        Me.ugbCompliances.Text = "Compliances"
        Me.ugbCompliances.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'ucGeneralCompliances
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbCompliances)
        Me.Name = "ucGeneralCompliances"
        Me.Size = New System.Drawing.Size(461, 225)
        CType(Me.ugbCompliances, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbCompliances As Infragistics.Win.Misc.UltraGroupBox

End Class
