<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePartiesDetail
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.ugbPartyImages = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.pnlucPartyImage = New System.Windows.Forms.Panel
        Me.PartyImageControl = New Global.FENRIZA.Court.Windows.ucPartyImage
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlGroups = New System.Windows.Forms.Panel
        Me.pnlMain.SuspendLayout()
        CType(Me.ugbPartyImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyImages.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        Me.pnlucPartyImage.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlGroups)
        Me.pnlMain.Controls.Add(Me.Splitter1)
        Me.pnlMain.Controls.Add(Me.ugbPartyImages)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(595, 481)
        Me.pnlMain.TabIndex = 0
        '
        'ugbPartyImages
        '
        Me.ugbPartyImages.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.ugbPartyImages.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugbPartyImages.ExpandedSize = New System.Drawing.Size(595, 424)
        Me.ugbPartyImages.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        appearance9.BackColor = System.Drawing.Color.AliceBlue
        appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        appearance9.FontData.BoldAsString = "True"
        appearance9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbPartyImages.HeaderAppearance = appearance9
        Me.ugbPartyImages.Location = New System.Drawing.Point(0, 0)
        Me.ugbPartyImages.Name = "ugbPartyImages"
        Me.ugbPartyImages.Size = New System.Drawing.Size(595, 424)
        Me.ugbPartyImages.TabIndex = 6
        Me.ugbPartyImages.Text = "PARTY IMAGES"
        Me.ugbPartyImages.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.pnlucPartyImage)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 20)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(589, 401)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'pnlucPartyImage
        '
        Me.pnlucPartyImage.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlucPartyImage.Controls.Add(Me.PartyImageControl)
        Me.pnlucPartyImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlucPartyImage.Location = New System.Drawing.Point(0, 0)
        Me.pnlucPartyImage.Name = "pnlucPartyImage"
        Me.pnlucPartyImage.Size = New System.Drawing.Size(589, 401)
        Me.pnlucPartyImage.TabIndex = 0
        '
        'PartyImageControl
        '
        Me.PartyImageControl.BackColor = System.Drawing.Color.AliceBlue
        Me.PartyImageControl.CurrentDoc = Nothing
        Me.PartyImageControl.CurrentPartyImage = Nothing
        Me.PartyImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartyImageControl.Location = New System.Drawing.Point(0, 0)
        Me.PartyImageControl.Name = "PartyImageControl"
        Me.PartyImageControl.Party = Nothing
        Me.PartyImageControl.ShowAddRemoveTools = False
        Me.PartyImageControl.Size = New System.Drawing.Size(589, 401)
        Me.PartyImageControl.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 424)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(595, 3)
        Me.Splitter1.TabIndex = 7
        Me.Splitter1.TabStop = False
        '
        'pnlGroups
        '
        Me.pnlGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGroups.Location = New System.Drawing.Point(0, 427)
        Me.pnlGroups.Name = "pnlGroups"
        Me.pnlGroups.Size = New System.Drawing.Size(595, 54)
        Me.pnlGroups.TabIndex = 8
        '
        'ucCasePartiesDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucCasePartiesDetail"
        Me.Size = New System.Drawing.Size(595, 481)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.ugbPartyImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyImages.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.pnlucPartyImage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlGroups As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ugbPartyImages As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents pnlucPartyImage As System.Windows.Forms.Panel
    Friend WithEvents PartyImageControl As FENRIZA.Court.Windows.ucPartyImage

End Class
