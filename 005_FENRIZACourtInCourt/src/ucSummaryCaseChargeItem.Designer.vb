<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSummaryCaseChargeItem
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
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlSentencingText = New System.Windows.Forms.Panel
        Me.txtSentencing = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPlea = New System.Windows.Forms.Label
        Me.lblCourtActionTaken = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblChargeSummary = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblFeeTotal = New System.Windows.Forms.Label
        Me.pnlMain.SuspendLayout()
        Me.pnlSentencingText.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlMain.Controls.Add(Me.lblFeeTotal)
        Me.pnlMain.Controls.Add(Me.Label5)
        Me.pnlMain.Controls.Add(Me.pnlSentencingText)
        Me.pnlMain.Controls.Add(Me.Label4)
        Me.pnlMain.Controls.Add(Me.lblPlea)
        Me.pnlMain.Controls.Add(Me.lblCourtActionTaken)
        Me.pnlMain.Controls.Add(Me.Label3)
        Me.pnlMain.Controls.Add(Me.Label2)
        Me.pnlMain.Controls.Add(Me.lblChargeSummary)
        Me.pnlMain.Controls.Add(Me.lblCount)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(864, 137)
        Me.pnlMain.TabIndex = 0
        '
        'pnlSentencingText
        '
        Me.pnlSentencingText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSentencingText.AutoScroll = True
        Me.pnlSentencingText.Controls.Add(Me.txtSentencing)
        Me.pnlSentencingText.Location = New System.Drawing.Point(424, 46)
        Me.pnlSentencingText.Name = "pnlSentencingText"
        Me.pnlSentencingText.Size = New System.Drawing.Size(429, 79)
        Me.pnlSentencingText.TabIndex = 9
        '
        'txtSentencing
        '
        Me.txtSentencing.BackColor = System.Drawing.Color.Gainsboro
        Me.txtSentencing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSentencing.Enabled = False
        Me.txtSentencing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSentencing.Location = New System.Drawing.Point(0, 0)
        Me.txtSentencing.Multiline = True
        Me.txtSentencing.Name = "txtSentencing"
        Me.txtSentencing.ReadOnly = True
        Me.txtSentencing.Size = New System.Drawing.Size(429, 79)
        Me.txtSentencing.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(570, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Sentence Info:"
        '
        'lblPlea
        '
        Me.lblPlea.AutoSize = True
        Me.lblPlea.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlea.Location = New System.Drawing.Point(174, 46)
        Me.lblPlea.Name = "lblPlea"
        Me.lblPlea.Size = New System.Drawing.Size(102, 17)
        Me.lblPlea.TabIndex = 6
        Me.lblPlea.Text = "NOT GUILTY"
        '
        'lblCourtActionTaken
        '
        Me.lblCourtActionTaken.AutoSize = True
        Me.lblCourtActionTaken.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCourtActionTaken.Location = New System.Drawing.Point(174, 72)
        Me.lblCourtActionTaken.Name = "lblCourtActionTaken"
        Me.lblCourtActionTaken.Size = New System.Drawing.Size(175, 17)
        Me.lblCourtActionTaken.TabIndex = 5
        Me.lblCourtActionTaken.Text = "ADJUDICATED GUILTY"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(61, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Plea:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(61, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Disposition:"
        '
        'lblChargeSummary
        '
        Me.lblChargeSummary.AutoSize = True
        Me.lblChargeSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChargeSummary.Location = New System.Drawing.Point(141, 3)
        Me.lblChargeSummary.Name = "lblChargeSummary"
        Me.lblChargeSummary.Size = New System.Drawing.Size(218, 17)
        Me.lblChargeSummary.TabIndex = 2
        Me.lblChargeSummary.Text = "Charge Summary Description"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(61, 3)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(17, 17)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Count:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(61, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Fee Total:"
        '
        'lblFeeTotal
        '
        Me.lblFeeTotal.AutoSize = True
        Me.lblFeeTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeeTotal.Location = New System.Drawing.Point(174, 99)
        Me.lblFeeTotal.Name = "lblFeeTotal"
        Me.lblFeeTotal.Size = New System.Drawing.Size(54, 17)
        Me.lblFeeTotal.TabIndex = 11
        Me.lblFeeTotal.Text = "$ 0.00"
        '
        'ucSummaryCaseChargeItem
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucSummaryCaseChargeItem"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(870, 143)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlSentencingText.ResumeLayout(False)
        Me.pnlSentencingText.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSentencing As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPlea As System.Windows.Forms.Label
    Friend WithEvents lblCourtActionTaken As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblChargeSummary As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents pnlSentencingText As System.Windows.Forms.Panel
    Friend WithEvents lblFeeTotal As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
