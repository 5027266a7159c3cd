<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCitationAdditionalParties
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ugbAdditionalParties = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlAdditionalParties = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.pnlParties = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.ugbAdditionalParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAdditionalParties.SuspendLayout()
        Me.pnlAdditionalParties.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbAdditionalParties
        '
        Me.ugbAdditionalParties.Controls.Add(Me.pnlAdditionalParties)
        Me.ugbAdditionalParties.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbAdditionalParties.HeaderAppearance = Appearance1
        Me.ugbAdditionalParties.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbAdditionalParties.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbAdditionalParties.Location = New System.Drawing.Point(0, 0)
        Me.ugbAdditionalParties.Name = "ugbAdditionalParties"
        Me.ugbAdditionalParties.Size = New System.Drawing.Size(350, 540)
        Me.ugbAdditionalParties.TabIndex = 4
        Me.ugbAdditionalParties.Text = "Additional Party Information"
        Me.ugbAdditionalParties.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'pnlAdditionalParties
        '
        Me.pnlAdditionalParties.AutoScroll = True
        Me.pnlAdditionalParties.Controls.Add(Me.Label2)
        Me.pnlAdditionalParties.Controls.Add(Me.Label1)
        Me.pnlAdditionalParties.Controls.Add(Me.pnlParties)
        Me.pnlAdditionalParties.Controls.Add(Me.btnAdd)
        Me.pnlAdditionalParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAdditionalParties.Location = New System.Drawing.Point(3, 21)
        Me.pnlAdditionalParties.Name = "pnlAdditionalParties"
        Me.pnlAdditionalParties.Padding = New System.Windows.Forms.Padding(0, 5, 5, 0)
        Me.pnlAdditionalParties.Size = New System.Drawing.Size(344, 516)
        Me.pnlAdditionalParties.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(15, 29)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "AddParty"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'pnlParties
        '
        Me.pnlParties.AutoScroll = True
        Me.pnlParties.Location = New System.Drawing.Point(10, 78)
        Me.pnlParties.Name = "pnlParties"
        Me.pnlParties.Size = New System.Drawing.Size(323, 421)
        Me.pnlParties.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(80, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(260, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "PartyType"
        '
        'ucCitationAdditionalParties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbAdditionalParties)
        Me.Name = "ucCitationAdditionalParties"
        Me.Size = New System.Drawing.Size(350, 540)
        CType(Me.ugbAdditionalParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAdditionalParties.ResumeLayout(False)
        Me.pnlAdditionalParties.ResumeLayout(False)
        Me.pnlAdditionalParties.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ugbAdditionalParties As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlAdditionalParties As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents pnlParties As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
