<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSummaryItem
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
        Me.ChargeLabel = New System.Windows.Forms.Label
        Me.DispositionLabel = New System.Windows.Forms.Label
        Me.FeesLabel = New System.Windows.Forms.Label
        Me.CaseSubTotalLabel = New System.Windows.Forms.Label
        Me.FeesDollarLabel = New System.Windows.Forms.Label
        Me.CaseSubTotalDollarLabel = New System.Windows.Forms.Label
        Me.LeftPanel = New System.Windows.Forms.Panel
        Me.pnlDisposition = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.RightPanel = New System.Windows.Forms.Panel
        Me.AmountPaidDollarLabel = New System.Windows.Forms.Label
        Me.BondDepositorText = New System.Windows.Forms.Label
        Me.BondDipositorLabel = New System.Windows.Forms.Label
        Me.ReleaseBondButton = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.AmountPaidLabel = New System.Windows.Forms.Label
        Me.CaseNumberLabel = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LeftPanel.SuspendLayout()
        Me.pnlDisposition.SuspendLayout()
        Me.RightPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChargeLabel
        '
        Me.ChargeLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChargeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChargeLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ChargeLabel.Location = New System.Drawing.Point(0, 13)
        Me.ChargeLabel.Name = "ChargeLabel"
        Me.ChargeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChargeLabel.Size = New System.Drawing.Size(437, 38)
        Me.ChargeLabel.TabIndex = 0
        Me.ChargeLabel.Text = "CHARGE"
        '
        'DispositionLabel
        '
        Me.DispositionLabel.AutoSize = True
        Me.DispositionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DispositionLabel.Location = New System.Drawing.Point(92, 0)
        Me.DispositionLabel.Name = "DispositionLabel"
        Me.DispositionLabel.Size = New System.Drawing.Size(76, 13)
        Me.DispositionLabel.TabIndex = 1
        Me.DispositionLabel.Text = "DISPOSITION"
        '
        'FeesLabel
        '
        Me.FeesLabel.AutoSize = True
        Me.FeesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FeesLabel.Location = New System.Drawing.Point(221, 88)
        Me.FeesLabel.Name = "FeesLabel"
        Me.FeesLabel.Size = New System.Drawing.Size(82, 13)
        Me.FeesLabel.TabIndex = 2
        Me.FeesLabel.Text = "TOTAL FEES"
        Me.FeesLabel.Visible = False
        '
        'CaseSubTotalLabel
        '
        Me.CaseSubTotalLabel.AutoSize = True
        Me.CaseSubTotalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaseSubTotalLabel.Location = New System.Drawing.Point(45, 88)
        Me.CaseSubTotalLabel.Name = "CaseSubTotalLabel"
        Me.CaseSubTotalLabel.Size = New System.Drawing.Size(154, 13)
        Me.CaseSubTotalLabel.TabIndex = 3
        Me.CaseSubTotalLabel.Text = "AMOUNT OUTSTANDING"
        '
        'FeesDollarLabel
        '
        Me.FeesDollarLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FeesDollarLabel.AutoSize = True
        Me.FeesDollarLabel.Location = New System.Drawing.Point(390, 78)
        Me.FeesDollarLabel.Name = "FeesDollarLabel"
        Me.FeesDollarLabel.Size = New System.Drawing.Size(19, 13)
        Me.FeesDollarLabel.TabIndex = 4
        Me.FeesDollarLabel.Text = "$0"
        Me.FeesDollarLabel.Visible = False
        '
        'CaseSubTotalDollarLabel
        '
        Me.CaseSubTotalDollarLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CaseSubTotalDollarLabel.AutoSize = True
        Me.CaseSubTotalDollarLabel.Location = New System.Drawing.Point(212, 78)
        Me.CaseSubTotalDollarLabel.Name = "CaseSubTotalDollarLabel"
        Me.CaseSubTotalDollarLabel.Size = New System.Drawing.Size(19, 13)
        Me.CaseSubTotalDollarLabel.TabIndex = 5
        Me.CaseSubTotalDollarLabel.Text = "$0"
        '
        'LeftPanel
        '
        Me.LeftPanel.Controls.Add(Me.pnlDisposition)
        Me.LeftPanel.Controls.Add(Me.ChargeLabel)
        Me.LeftPanel.Controls.Add(Me.RightPanel)
        Me.LeftPanel.Controls.Add(Me.AmountPaidLabel)
        Me.LeftPanel.Controls.Add(Me.CaseNumberLabel)
        Me.LeftPanel.Controls.Add(Me.FeesLabel)
        Me.LeftPanel.Controls.Add(Me.CaseSubTotalLabel)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LeftPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Size = New System.Drawing.Size(437, 259)
        Me.LeftPanel.TabIndex = 217
        '
        'pnlDisposition
        '
        Me.pnlDisposition.Controls.Add(Me.DispositionLabel)
        Me.pnlDisposition.Controls.Add(Me.Label1)
        Me.pnlDisposition.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDisposition.Location = New System.Drawing.Point(0, 51)
        Me.pnlDisposition.Name = "pnlDisposition"
        Me.pnlDisposition.Size = New System.Drawing.Size(437, 58)
        Me.pnlDisposition.TabIndex = 220
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 219
        Me.Label1.Text = "DISPOSITION"
        '
        'RightPanel
        '
        Me.RightPanel.Controls.Add(Me.AmountPaidDollarLabel)
        Me.RightPanel.Controls.Add(Me.BondDepositorText)
        Me.RightPanel.Controls.Add(Me.BondDipositorLabel)
        Me.RightPanel.Controls.Add(Me.ReleaseBondButton)
        Me.RightPanel.Controls.Add(Me.FeesDollarLabel)
        Me.RightPanel.Controls.Add(Me.CaseSubTotalDollarLabel)
        Me.RightPanel.Location = New System.Drawing.Point(3, 162)
        Me.RightPanel.Name = "RightPanel"
        Me.RightPanel.Size = New System.Drawing.Size(434, 94)
        Me.RightPanel.TabIndex = 218
        '
        'AmountPaidDollarLabel
        '
        Me.AmountPaidDollarLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AmountPaidDollarLabel.AutoSize = True
        Me.AmountPaidDollarLabel.Location = New System.Drawing.Point(365, 78)
        Me.AmountPaidDollarLabel.Name = "AmountPaidDollarLabel"
        Me.AmountPaidDollarLabel.Size = New System.Drawing.Size(19, 13)
        Me.AmountPaidDollarLabel.TabIndex = 217
        Me.AmountPaidDollarLabel.Text = "$0"
        Me.AmountPaidDollarLabel.Visible = False
        '
        'BondDepositorText
        '
        Me.BondDepositorText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BondDepositorText.Location = New System.Drawing.Point(97, 50)
        Me.BondDepositorText.Name = "BondDepositorText"
        Me.BondDepositorText.Size = New System.Drawing.Size(79, 13)
        Me.BondDepositorText.TabIndex = 8
        Me.BondDepositorText.Text = "DEPOSITOR"
        '
        'BondDipositorLabel
        '
        Me.BondDipositorLabel.AutoSize = True
        Me.BondDipositorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BondDipositorLabel.Location = New System.Drawing.Point(8, 50)
        Me.BondDipositorLabel.Name = "BondDipositorLabel"
        Me.BondDipositorLabel.Size = New System.Drawing.Size(83, 13)
        Me.BondDipositorLabel.TabIndex = 7
        Me.BondDipositorLabel.Text = "DEPOSITOR:"
        '
        'ReleaseBondButton
        '
        Me.ReleaseBondButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReleaseBondButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ReleaseBondButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ReleaseBondButton.ForeColor = System.Drawing.Color.Black
        Me.ReleaseBondButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.ReleaseBondButton.Location = New System.Drawing.Point(11, 3)
        Me.ReleaseBondButton.Name = "ReleaseBondButton"
        Me.ReleaseBondButton.Size = New System.Drawing.Size(146, 44)
        Me.ReleaseBondButton.TabIndex = 216
        Me.ReleaseBondButton.Tag = "False"
        Me.ReleaseBondButton.Text = "BOND #" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$"
        '
        'AmountPaidLabel
        '
        Me.AmountPaidLabel.AutoSize = True
        Me.AmountPaidLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountPaidLabel.Location = New System.Drawing.Point(309, 88)
        Me.AmountPaidLabel.Name = "AmountPaidLabel"
        Me.AmountPaidLabel.Size = New System.Drawing.Size(93, 13)
        Me.AmountPaidLabel.TabIndex = 6
        Me.AmountPaidLabel.Text = "AMOUNT PAID"
        Me.AmountPaidLabel.Visible = False
        '
        'CaseNumberLabel
        '
        Me.CaseNumberLabel.AutoSize = True
        Me.CaseNumberLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CaseNumberLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaseNumberLabel.Location = New System.Drawing.Point(0, 0)
        Me.CaseNumberLabel.Name = "CaseNumberLabel"
        Me.CaseNumberLabel.Size = New System.Drawing.Size(92, 13)
        Me.CaseNumberLabel.TabIndex = 4
        Me.CaseNumberLabel.Text = "CASENUMBER"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LeftPanel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(437, 259)
        Me.Panel1.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 257)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(437, 2)
        Me.Panel2.TabIndex = 7
        '
        'ucSummaryItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ucSummaryItem"
        Me.Size = New System.Drawing.Size(437, 259)
        Me.LeftPanel.ResumeLayout(False)
        Me.LeftPanel.PerformLayout()
        Me.pnlDisposition.ResumeLayout(False)
        Me.pnlDisposition.PerformLayout()
        Me.RightPanel.ResumeLayout(False)
        Me.RightPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChargeLabel As System.Windows.Forms.Label
    Friend WithEvents DispositionLabel As System.Windows.Forms.Label
    Friend WithEvents FeesLabel As System.Windows.Forms.Label
    Friend WithEvents CaseSubTotalLabel As System.Windows.Forms.Label
    Friend WithEvents FeesDollarLabel As System.Windows.Forms.Label
    Friend WithEvents CaseSubTotalDollarLabel As System.Windows.Forms.Label
    Private WithEvents ReleaseBondButton As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Friend WithEvents CaseNumberLabel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents AmountPaidLabel As System.Windows.Forms.Label
    Friend WithEvents AmountPaidDollarLabel As System.Windows.Forms.Label
    Friend WithEvents BondDepositorText As System.Windows.Forms.Label
    Friend WithEvents BondDipositorLabel As System.Windows.Forms.Label
    Friend WithEvents pnlDisposition As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
