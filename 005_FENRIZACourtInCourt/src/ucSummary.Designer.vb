<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSummary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSummary))
        Me.DefendantLabel = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TotalAfterBondsAppliedLabel = New System.Windows.Forms.Label()
        Me.TotalAfterBondsAppliedDollarLabel = New System.Windows.Forms.Label()
        Me.DefendantTotalDollarLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.BondRefundDollarLabel = New System.Windows.Forms.Label()
        Me.DefendantTotalLabel = New System.Windows.Forms.Label()
        Me.ChargesPanel = New System.Windows.Forms.Panel()
        Me.btnPrintSummary = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnPrintAndEmail = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'DefendantLabel
        '
        Me.DefendantLabel.AutoSize = True
        Me.DefendantLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefendantLabel.Location = New System.Drawing.Point(3, 12)
        Me.DefendantLabel.Name = "DefendantLabel"
        Me.DefendantLabel.Size = New System.Drawing.Size(191, 22)
        Me.DefendantLabel.TabIndex = 1
        Me.DefendantLabel.Text = "DEFENDANT NAME"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DarkGray
        Me.Panel2.Controls.Add(Me.btnPrintAndEmail)
        Me.Panel2.Controls.Add(Me.btnPrintSummary)
        Me.Panel2.Controls.Add(Me.DefendantLabel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 48)
        Me.Panel2.TabIndex = 2
        '
        'TotalAfterBondsAppliedLabel
        '
        Me.TotalAfterBondsAppliedLabel.AutoSize = True
        Me.TotalAfterBondsAppliedLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalAfterBondsAppliedLabel.Location = New System.Drawing.Point(17, 32)
        Me.TotalAfterBondsAppliedLabel.Name = "TotalAfterBondsAppliedLabel"
        Me.TotalAfterBondsAppliedLabel.Size = New System.Drawing.Size(194, 13)
        Me.TotalAfterBondsAppliedLabel.TabIndex = 3
        Me.TotalAfterBondsAppliedLabel.Text = "TOTAL AFTER BONDS APPLIED"
        '
        'TotalAfterBondsAppliedDollarLabel
        '
        Me.TotalAfterBondsAppliedDollarLabel.AutoSize = True
        Me.TotalAfterBondsAppliedDollarLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalAfterBondsAppliedDollarLabel.Location = New System.Drawing.Point(237, 32)
        Me.TotalAfterBondsAppliedDollarLabel.Name = "TotalAfterBondsAppliedDollarLabel"
        Me.TotalAfterBondsAppliedDollarLabel.Size = New System.Drawing.Size(21, 13)
        Me.TotalAfterBondsAppliedDollarLabel.TabIndex = 4
        Me.TotalAfterBondsAppliedDollarLabel.Text = "$0"
        '
        'DefendantTotalDollarLabel
        '
        Me.DefendantTotalDollarLabel.AutoSize = True
        Me.DefendantTotalDollarLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefendantTotalDollarLabel.Location = New System.Drawing.Point(237, 12)
        Me.DefendantTotalDollarLabel.Name = "DefendantTotalDollarLabel"
        Me.DefendantTotalDollarLabel.Size = New System.Drawing.Size(21, 13)
        Me.DefendantTotalDollarLabel.TabIndex = 5
        Me.DefendantTotalDollarLabel.Text = "$0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(17, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "BOND REFUND"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 400)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(800, 85)
        Me.Panel3.TabIndex = 7
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.DarkGray
        Me.Panel5.Controls.Add(Me.TotalAfterBondsAppliedDollarLabel)
        Me.Panel5.Controls.Add(Me.DefendantTotalDollarLabel)
        Me.Panel5.Controls.Add(Me.BondRefundDollarLabel)
        Me.Panel5.Controls.Add(Me.DefendantTotalLabel)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.TotalAfterBondsAppliedLabel)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(800, 85)
        Me.Panel5.TabIndex = 10
        '
        'BondRefundDollarLabel
        '
        Me.BondRefundDollarLabel.AutoSize = True
        Me.BondRefundDollarLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BondRefundDollarLabel.Location = New System.Drawing.Point(237, 51)
        Me.BondRefundDollarLabel.Name = "BondRefundDollarLabel"
        Me.BondRefundDollarLabel.Size = New System.Drawing.Size(21, 13)
        Me.BondRefundDollarLabel.TabIndex = 8
        Me.BondRefundDollarLabel.Text = "$0"
        '
        'DefendantTotalLabel
        '
        Me.DefendantTotalLabel.AutoSize = True
        Me.DefendantTotalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefendantTotalLabel.Location = New System.Drawing.Point(17, 12)
        Me.DefendantTotalLabel.Name = "DefendantTotalLabel"
        Me.DefendantTotalLabel.Size = New System.Drawing.Size(126, 13)
        Me.DefendantTotalLabel.TabIndex = 7
        Me.DefendantTotalLabel.Text = "DEFENDANT TOTAL"
        '
        'ChargesPanel
        '
        Me.ChargesPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChargesPanel.Location = New System.Drawing.Point(0, 48)
        Me.ChargesPanel.Name = "ChargesPanel"
        Me.ChargesPanel.Size = New System.Drawing.Size(800, 352)
        Me.ChargesPanel.TabIndex = 8
        '
        'btnPrintSummary
        '
        Me.btnPrintSummary.AutoEllipsis = True
        Me.btnPrintSummary.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnPrintSummary.ComboItem = Nothing
        Me.btnPrintSummary.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrintSummary.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnPrintSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnPrintSummary.ForeColor = System.Drawing.Color.Black
        Me.btnPrintSummary.GlowColor = System.Drawing.Color.White
        Me.btnPrintSummary.ICP = False
        Me.btnPrintSummary.ICPComboCollectionName = ""
        Me.btnPrintSummary.ICPSelectionTitle = ""
        Me.btnPrintSummary.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Single
        Me.btnPrintSummary.Image = CType(resources.GetObject("btnPrintSummary.Image"), System.Drawing.Image)
        Me.btnPrintSummary.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrintSummary.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnPrintSummary.Location = New System.Drawing.Point(640, 5)
        Me.btnPrintSummary.Lookup = Nothing
        Me.btnPrintSummary.Name = "btnPrintSummary"
        Me.btnPrintSummary.Selected_Silent = False
        Me.btnPrintSummary.Size = New System.Drawing.Size(147, 35)
        Me.btnPrintSummary.TabIndex = 215
        Me.btnPrintSummary.Tag = "False"
        Me.btnPrintSummary.Text = "PRINT"
        '
        'btnPrintAndEmail
        '
        Me.btnPrintAndEmail.AutoEllipsis = True
        Me.btnPrintAndEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnPrintAndEmail.ComboItem = Nothing
        Me.btnPrintAndEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrintAndEmail.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnPrintAndEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnPrintAndEmail.ForeColor = System.Drawing.Color.Black
        Me.btnPrintAndEmail.GlowColor = System.Drawing.Color.White
        Me.btnPrintAndEmail.ICP = False
        Me.btnPrintAndEmail.ICPComboCollectionName = ""
        Me.btnPrintAndEmail.ICPSelectionTitle = ""
        Me.btnPrintAndEmail.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Single
        Me.btnPrintAndEmail.Image = CType(resources.GetObject("btnPrintAndEmail.Image"), System.Drawing.Image)
        Me.btnPrintAndEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrintAndEmail.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnPrintAndEmail.Location = New System.Drawing.Point(487, 5)
        Me.btnPrintAndEmail.Lookup = Nothing
        Me.btnPrintAndEmail.Name = "btnPrintAndEmail"
        Me.btnPrintAndEmail.Selected_Silent = False
        Me.btnPrintAndEmail.Size = New System.Drawing.Size(147, 35)
        Me.btnPrintAndEmail.TabIndex = 216
        Me.btnPrintAndEmail.Tag = "True"
        Me.btnPrintAndEmail.Text = "PRINT AND EMAIL"
        '
        'ucSummary
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ChargesPanel)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ucSummary"
        Me.Size = New System.Drawing.Size(800, 485)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DefendantLabel As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TotalAfterBondsAppliedLabel As System.Windows.Forms.Label
    Friend WithEvents TotalAfterBondsAppliedDollarLabel As System.Windows.Forms.Label
    Friend WithEvents DefendantTotalDollarLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DefendantTotalLabel As System.Windows.Forms.Label
    Friend WithEvents BondRefundDollarLabel As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Private WithEvents btnPrintSummary As CourtControls.Touch.LookupButton
    Friend WithEvents ChargesPanel As System.Windows.Forms.Panel
    Private WithEvents btnPrintAndEmail As CourtControls.Touch.LookupButton

End Class
