<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProbationParentCaseInfo
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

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
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.ugbCharges = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlCharges = New System.Windows.Forms.Panel
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.ugbFees = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlFees = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlCompliances = New System.Windows.Forms.Panel
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCharges.SuspendLayout()
        CType(Me.ugbFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbFees.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.ugbCharges)
        Me.pnlBase.Controls.Add(Me.Splitter2)
        Me.pnlBase.Controls.Add(Me.ugbFees)
        Me.pnlBase.Controls.Add(Me.Splitter1)
        Me.pnlBase.Controls.Add(Me.pnlCompliances)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1119, 703)
        Me.pnlBase.TabIndex = 0
        '
        'ugbCharges
        '
        Me.ugbCharges.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2007
        Me.ugbCharges.Controls.Add(Me.pnlCharges)
        Me.ugbCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance1.TextHAlignAsString = "Center"
        Me.ugbCharges.HeaderAppearance = Appearance1
        Me.ugbCharges.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbCharges.Location = New System.Drawing.Point(0, 500)
        Me.ugbCharges.Name = "ugbCharges"
        Me.ugbCharges.Size = New System.Drawing.Size(1119, 203)
        Me.ugbCharges.TabIndex = 8
        Me.ugbCharges.Text = "Charges"
        Me.ugbCharges.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlCharges
        '
        Me.pnlCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCharges.Location = New System.Drawing.Point(0, 19)
        Me.pnlCharges.Name = "pnlCharges"
        Me.pnlCharges.Size = New System.Drawing.Size(1119, 184)
        Me.pnlCharges.TabIndex = 4
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 497)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(1119, 3)
        Me.Splitter2.TabIndex = 7
        Me.Splitter2.TabStop = False
        '
        'ugbFees
        '
        Me.ugbFees.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2007
        Me.ugbFees.Controls.Add(Me.pnlFees)
        Me.ugbFees.Dock = System.Windows.Forms.DockStyle.Top
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance3.TextHAlignAsString = "Center"
        Me.ugbFees.HeaderAppearance = Appearance3
        Me.ugbFees.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbFees.Location = New System.Drawing.Point(0, 293)
        Me.ugbFees.Name = "ugbFees"
        Me.ugbFees.Size = New System.Drawing.Size(1119, 204)
        Me.ugbFees.TabIndex = 6
        Me.ugbFees.Text = "Fees"
        Me.ugbFees.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlFees
        '
        Me.pnlFees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFees.Location = New System.Drawing.Point(0, 19)
        Me.pnlFees.Name = "pnlFees"
        Me.pnlFees.Size = New System.Drawing.Size(1119, 185)
        Me.pnlFees.TabIndex = 2
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 290)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1119, 3)
        Me.Splitter1.TabIndex = 5
        Me.Splitter1.TabStop = False
        '
        'pnlCompliances
        '
        Me.pnlCompliances.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompliances.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCompliances.Location = New System.Drawing.Point(0, 0)
        Me.pnlCompliances.Name = "pnlCompliances"
        Me.pnlCompliances.Size = New System.Drawing.Size(1119, 290)
        Me.pnlCompliances.TabIndex = 9
        '
        'ucProbationParentCaseInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucProbationParentCaseInfo"
        Me.Size = New System.Drawing.Size(1119, 703)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ugbCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCharges.ResumeLayout(False)
        CType(Me.ugbFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbFees.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlCharges As System.Windows.Forms.Panel
    Friend WithEvents pnlFees As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Public WithEvents ugbCharges As Infragistics.Win.Misc.UltraGroupBox
    Public WithEvents ugbFees As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlCompliances As System.Windows.Forms.Panel

End Class
