<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseGeneralHeaderMuni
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
        pnlThumbnail = New Panel()
        pnlQACase3 = New Panel()
        Splitter2 = New Splitter()
        pnlQACase1 = New Panel()
        pnlQACase2 = New Panel()
        Splitter1 = New Splitter()
        picDefendant = New PictureBox()
        pnlThumbnail.SuspendLayout()
        CType(picDefendant, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' pnlThumbnail
        ' 
        pnlThumbnail.BackColor = Color.AliceBlue
        pnlThumbnail.Controls.Add(pnlQACase3)
        pnlThumbnail.Controls.Add(Splitter2)
        pnlThumbnail.Controls.Add(pnlQACase2)
        pnlThumbnail.Controls.Add(Splitter1)
        pnlThumbnail.Controls.Add(picDefendant)
        pnlThumbnail.Controls.Add(pnlQACase1)
        pnlThumbnail.Dock = DockStyle.Fill
        pnlThumbnail.Location = New Point(0, 0)
        pnlThumbnail.Name = "pnlThumbnail"
        pnlThumbnail.Size = New Size(1339, 134)
        pnlThumbnail.TabIndex = 1
        ' 
        ' pnlQACase3
        ' 
        pnlQACase3.BackColor = Color.AliceBlue
        pnlQACase3.Dock = DockStyle.Left
        pnlQACase3.Location = New Point(783, 0)
        pnlQACase3.Name = "pnlQACase3"
        pnlQACase3.Padding = New Padding(3)
        pnlQACase3.Size = New Size(363, 134)
        pnlQACase3.TabIndex = 3
        ' 
        ' Splitter2
        ' 
        Splitter2.Location = New Point(778, 0)
        Splitter2.Name = "Splitter2"
        Splitter2.Size = New Size(5, 134)
        Splitter2.TabIndex = 96
        Splitter2.TabStop = False
        ' 
        ' pnlQACase1
        ' 
        pnlQACase1.Dock = DockStyle.Left
        pnlQACase1.Location = New Point(0, 0)
        pnlQACase1.Name = "pnlQACase1"
        pnlQACase1.Padding = New Padding(3)
        pnlQACase1.Size = New Size(372, 134)
        pnlQACase1.TabIndex = 1
        ' 
        ' pnlQACase2
        ' 
        pnlQACase2.Dock = DockStyle.Left
        pnlQACase2.Location = New Point(377, 0)
        pnlQACase2.Name = "pnlQACase2"
        pnlQACase2.Padding = New Padding(3)
        pnlQACase2.Size = New Size(401, 134)
        pnlQACase2.TabIndex = 2
        ' 
        ' Splitter1
        ' 
        Splitter1.Location = New Point(372, 0)
        Splitter1.Name = "Splitter1"
        Splitter1.Size = New Size(5, 134)
        Splitter1.TabIndex = 95
        Splitter1.TabStop = False
        ' 
        ' picDefendant
        ' 
        picDefendant.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        picDefendant.Image = My.Resources.Resources.Defendant_Image_Default
        picDefendant.Location = New Point(1237, 3)
        picDefendant.Name = "picDefendant"
        picDefendant.Size = New Size(99, 107)
        picDefendant.SizeMode = PictureBoxSizeMode.StretchImage
        picDefendant.TabIndex = 88
        picDefendant.TabStop = False
        ' 
        ' ucCaseGeneralHeaderMuni
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.AliceBlue
        Controls.Add(pnlThumbnail)
        Name = "ucCaseGeneralHeaderMuni"
        Size = New Size(1339, 134)
        pnlThumbnail.ResumeLayout(False)
        CType(picDefendant, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub
    Friend WithEvents pnlThumbnail As System.Windows.Forms.Panel
    Friend WithEvents picDefendant As System.Windows.Forms.PictureBox
    Friend WithEvents pnlQACase3 As System.Windows.Forms.Panel
    Friend WithEvents pnlQACase1 As System.Windows.Forms.Panel
    Friend WithEvents pnlQACase2 As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter


End Class
