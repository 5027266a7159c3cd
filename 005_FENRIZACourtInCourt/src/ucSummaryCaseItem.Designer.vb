<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSummaryCaseItem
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
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlSummaryBase = New System.Windows.Forms.Panel()
        Me.pnlSummary = New System.Windows.Forms.Panel()
        Me.pnlFeesControls = New System.Windows.Forms.Panel()
        Me.pnlBonds = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.flpBondButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblAmountOutstanding = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pnlMinutesBase = New System.Windows.Forms.Panel()
        Me.pnlMinutes = New System.Windows.Forms.Panel()
        Me.PnlMinutesText = New System.Windows.Forms.Panel()
        Me.txtMinutes = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlChargesBase = New System.Windows.Forms.Panel()
        Me.pnlCharges = New System.Windows.Forms.Panel()
        Me.pnlChargeControls = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblNextEvent = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.pnlSummaryBase.SuspendLayout()
        Me.pnlSummary.SuspendLayout()
        Me.pnlFeesControls.SuspendLayout()
        Me.pnlBonds.SuspendLayout()
        Me.pnlMinutesBase.SuspendLayout()
        Me.pnlMinutes.SuspendLayout()
        Me.PnlMinutesText.SuspendLayout()
        Me.pnlChargesBase.SuspendLayout()
        Me.pnlCharges.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlBase.Controls.Add(Me.pnlSummaryBase)
        Me.pnlBase.Controls.Add(Me.pnlMinutesBase)
        Me.pnlBase.Controls.Add(Me.pnlChargesBase)
        Me.pnlBase.Controls.Add(Me.pnlHeader)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(6, 3)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(891, 326)
        Me.pnlBase.TabIndex = 0
        '
        'pnlSummaryBase
        '
        Me.pnlSummaryBase.BackColor = System.Drawing.Color.DarkGray
        Me.pnlSummaryBase.Controls.Add(Me.pnlSummary)
        Me.pnlSummaryBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSummaryBase.Location = New System.Drawing.Point(0, 216)
        Me.pnlSummaryBase.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.pnlSummaryBase.Name = "pnlSummaryBase"
        Me.pnlSummaryBase.Padding = New System.Windows.Forms.Padding(6, 3, 0, 3)
        Me.pnlSummaryBase.Size = New System.Drawing.Size(891, 110)
        Me.pnlSummaryBase.TabIndex = 4
        '
        'pnlSummary
        '
        Me.pnlSummary.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlSummary.Controls.Add(Me.pnlFeesControls)
        Me.pnlSummary.Controls.Add(Me.Label9)
        Me.pnlSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSummary.Location = New System.Drawing.Point(6, 3)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(885, 104)
        Me.pnlSummary.TabIndex = 0
        '
        'pnlFeesControls
        '
        Me.pnlFeesControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFeesControls.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlFeesControls.Controls.Add(Me.pnlBonds)
        Me.pnlFeesControls.Controls.Add(Me.lblAmountOutstanding)
        Me.pnlFeesControls.Controls.Add(Me.Label8)
        Me.pnlFeesControls.Location = New System.Drawing.Point(6, 20)
        Me.pnlFeesControls.Name = "pnlFeesControls"
        Me.pnlFeesControls.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlFeesControls.Size = New System.Drawing.Size(873, 78)
        Me.pnlFeesControls.TabIndex = 2
        '
        'pnlBonds
        '
        Me.pnlBonds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBonds.Controls.Add(Me.Label6)
        Me.pnlBonds.Controls.Add(Me.flpBondButtons)
        Me.pnlBonds.Location = New System.Drawing.Point(7, 5)
        Me.pnlBonds.Name = "pnlBonds"
        Me.pnlBonds.Size = New System.Drawing.Size(438, 68)
        Me.pnlBonds.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Bonds"
        '
        'flpBondButtons
        '
        Me.flpBondButtons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpBondButtons.Location = New System.Drawing.Point(0, 20)
        Me.flpBondButtons.Name = "flpBondButtons"
        Me.flpBondButtons.Size = New System.Drawing.Size(438, 48)
        Me.flpBondButtons.TabIndex = 4
        '
        'lblAmountOutstanding
        '
        Me.lblAmountOutstanding.AutoSize = True
        Me.lblAmountOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountOutstanding.Location = New System.Drawing.Point(758, 8)
        Me.lblAmountOutstanding.Name = "lblAmountOutstanding"
        Me.lblAmountOutstanding.Size = New System.Drawing.Size(54, 17)
        Me.lblAmountOutstanding.TabIndex = 7
        Me.lblAmountOutstanding.Text = "$ 0.00"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(588, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 17)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Amount Outstanding:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 17)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Summary"
        '
        'pnlMinutesBase
        '
        Me.pnlMinutesBase.BackColor = System.Drawing.Color.DarkGray
        Me.pnlMinutesBase.Controls.Add(Me.pnlMinutes)
        Me.pnlMinutesBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMinutesBase.Location = New System.Drawing.Point(0, 133)
        Me.pnlMinutesBase.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.pnlMinutesBase.Name = "pnlMinutesBase"
        Me.pnlMinutesBase.Padding = New System.Windows.Forms.Padding(6, 3, 0, 3)
        Me.pnlMinutesBase.Size = New System.Drawing.Size(891, 83)
        Me.pnlMinutesBase.TabIndex = 3
        '
        'pnlMinutes
        '
        Me.pnlMinutes.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlMinutes.Controls.Add(Me.PnlMinutesText)
        Me.pnlMinutes.Controls.Add(Me.Label3)
        Me.pnlMinutes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMinutes.Location = New System.Drawing.Point(6, 3)
        Me.pnlMinutes.Name = "pnlMinutes"
        Me.pnlMinutes.Size = New System.Drawing.Size(885, 77)
        Me.pnlMinutes.TabIndex = 0
        '
        'PnlMinutesText
        '
        Me.PnlMinutesText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlMinutesText.AutoScroll = True
        Me.PnlMinutesText.BackColor = System.Drawing.Color.Gainsboro
        Me.PnlMinutesText.Controls.Add(Me.txtMinutes)
        Me.PnlMinutesText.Location = New System.Drawing.Point(6, 20)
        Me.PnlMinutesText.Name = "PnlMinutesText"
        Me.PnlMinutesText.Padding = New System.Windows.Forms.Padding(3)
        Me.PnlMinutesText.Size = New System.Drawing.Size(873, 51)
        Me.PnlMinutesText.TabIndex = 2
        '
        'txtMinutes
        '
        Me.txtMinutes.BackColor = System.Drawing.Color.Gainsboro
        Me.txtMinutes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMinutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinutes.Location = New System.Drawing.Point(3, 3)
        Me.txtMinutes.Multiline = True
        Me.txtMinutes.Name = "txtMinutes"
        Me.txtMinutes.ReadOnly = True
        Me.txtMinutes.Size = New System.Drawing.Size(867, 45)
        Me.txtMinutes.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Minutes"
        '
        'pnlChargesBase
        '
        Me.pnlChargesBase.BackColor = System.Drawing.Color.DarkGray
        Me.pnlChargesBase.Controls.Add(Me.pnlCharges)
        Me.pnlChargesBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlChargesBase.Location = New System.Drawing.Point(0, 50)
        Me.pnlChargesBase.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.pnlChargesBase.Name = "pnlChargesBase"
        Me.pnlChargesBase.Padding = New System.Windows.Forms.Padding(6, 3, 0, 3)
        Me.pnlChargesBase.Size = New System.Drawing.Size(891, 83)
        Me.pnlChargesBase.TabIndex = 2
        '
        'pnlCharges
        '
        Me.pnlCharges.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCharges.Controls.Add(Me.pnlChargeControls)
        Me.pnlCharges.Controls.Add(Me.Label1)
        Me.pnlCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCharges.Location = New System.Drawing.Point(6, 3)
        Me.pnlCharges.Name = "pnlCharges"
        Me.pnlCharges.Size = New System.Drawing.Size(885, 77)
        Me.pnlCharges.TabIndex = 0
        '
        'pnlChargeControls
        '
        Me.pnlChargeControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlChargeControls.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlChargeControls.Location = New System.Drawing.Point(6, 20)
        Me.pnlChargeControls.Name = "pnlChargeControls"
        Me.pnlChargeControls.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlChargeControls.Size = New System.Drawing.Size(873, 51)
        Me.pnlChargeControls.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Charges"
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Gray
        Me.pnlHeader.Controls.Add(Me.lblNextEvent)
        Me.pnlHeader.Controls.Add(Me.Label2)
        Me.pnlHeader.Controls.Add(Me.lblCaseNumber)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(891, 50)
        Me.pnlHeader.TabIndex = 1
        '
        'lblNextEvent
        '
        Me.lblNextEvent.AutoSize = True
        Me.lblNextEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNextEvent.Location = New System.Drawing.Point(121, 24)
        Me.lblNextEvent.Name = "lblNextEvent"
        Me.lblNextEvent.Size = New System.Drawing.Size(48, 17)
        Me.lblNextEvent.TabIndex = 2
        Me.lblNextEvent.Text = "NONE"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Next Event:"
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.Location = New System.Drawing.Point(0, 0)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(65, 20)
        Me.lblCaseNumber.TabIndex = 0
        Me.lblCaseNumber.Text = "Case #"
        '
        'ucSummaryCaseItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucSummaryCaseItem"
        Me.Padding = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.Size = New System.Drawing.Size(900, 332)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlSummaryBase.ResumeLayout(False)
        Me.pnlSummary.ResumeLayout(False)
        Me.pnlSummary.PerformLayout()
        Me.pnlFeesControls.ResumeLayout(False)
        Me.pnlFeesControls.PerformLayout()
        Me.pnlBonds.ResumeLayout(False)
        Me.pnlBonds.PerformLayout()
        Me.pnlMinutesBase.ResumeLayout(False)
        Me.pnlMinutes.ResumeLayout(False)
        Me.pnlMinutes.PerformLayout()
        Me.PnlMinutesText.ResumeLayout(False)
        Me.PnlMinutesText.PerformLayout()
        Me.pnlChargesBase.ResumeLayout(False)
        Me.pnlCharges.ResumeLayout(False)
        Me.pnlCharges.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlChargesBase As System.Windows.Forms.Panel
    Friend WithEvents pnlCharges As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents lblNextEvent As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlMinutesBase As System.Windows.Forms.Panel
    Friend WithEvents pnlMinutes As System.Windows.Forms.Panel
    Friend WithEvents PnlMinutesText As System.Windows.Forms.Panel
    Friend WithEvents txtMinutes As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlChargeControls As System.Windows.Forms.Panel
    Friend WithEvents pnlSummaryBase As System.Windows.Forms.Panel
    Friend WithEvents pnlSummary As System.Windows.Forms.Panel
    Friend WithEvents pnlFeesControls As System.Windows.Forms.Panel
    Friend WithEvents pnlBonds As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents flpBondButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
