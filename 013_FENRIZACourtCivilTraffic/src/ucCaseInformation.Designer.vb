<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseInformation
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.lblPartyName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCharge = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLabelAmountOutstanding = New System.Windows.Forms.Label()
        Me.lblAmountOutstanding = New System.Windows.Forms.Label()
        Me.pnlCaseEvent = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCaseEvent = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCaseEvent.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Case #"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = Global.FENRIZA.Court.CivilTraffic.My.Resources.Resources.blue_line
        Me.PictureBox2.Location = New System.Drawing.Point(7, 18)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 79
        Me.PictureBox2.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(4, 2)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 13)
        Me.Label15.TabIndex = 78
        Me.Label15.Text = "Case Summary"
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseNumber.Location = New System.Drawing.Point(67, 35)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(108, 13)
        Me.lblCaseNumber.TabIndex = 80
        Me.lblCaseNumber.Text = "080100038MMMA"
        '
        'lblPartyName
        '
        Me.lblPartyName.AutoSize = True
        Me.lblPartyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartyName.Location = New System.Drawing.Point(67, 60)
        Me.lblPartyName.Name = "lblPartyName"
        Me.lblPartyName.Size = New System.Drawing.Size(119, 13)
        Me.lblPartyName.TabIndex = 82
        Me.lblPartyName.Text = "JOHN Q. SAMPLE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "Defendant"
        '
        'lblCharge
        '
        Me.lblCharge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCharge.AutoEllipsis = True
        Me.lblCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharge.Location = New System.Drawing.Point(67, 85)
        Me.lblCharge.Name = "lblCharge"
        Me.lblCharge.Size = New System.Drawing.Size(311, 13)
        Me.lblCharge.TabIndex = 84
        Me.lblCharge.Text = "316217.0 A - DRIVING ON SUSPENDED LICENSE"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 83
        Me.Label5.Text = "Charge"
        '
        'lblLabelAmountOutstanding
        '
        Me.lblLabelAmountOutstanding.AutoSize = True
        Me.lblLabelAmountOutstanding.Location = New System.Drawing.Point(7, 111)
        Me.lblLabelAmountOutstanding.Name = "lblLabelAmountOutstanding"
        Me.lblLabelAmountOutstanding.Size = New System.Drawing.Size(54, 13)
        Me.lblLabelAmountOutstanding.TabIndex = 85
        Me.lblLabelAmountOutstanding.Text = "Total Fine"
        '
        'lblAmountOutstanding
        '
        Me.lblAmountOutstanding.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAmountOutstanding.AutoEllipsis = True
        Me.lblAmountOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountOutstanding.Location = New System.Drawing.Point(67, 111)
        Me.lblAmountOutstanding.Name = "lblAmountOutstanding"
        Me.lblAmountOutstanding.Size = New System.Drawing.Size(311, 13)
        Me.lblAmountOutstanding.TabIndex = 86
        Me.lblAmountOutstanding.Text = "316217.0 A - DRIVING ON SUSPENDED LICENSE"
        '
        'pnlCaseEvent
        '
        Me.pnlCaseEvent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCaseEvent.Controls.Add(Me.lblCaseEvent)
        Me.pnlCaseEvent.Controls.Add(Me.Label2)
        Me.pnlCaseEvent.Location = New System.Drawing.Point(0, 140)
        Me.pnlCaseEvent.Name = "pnlCaseEvent"
        Me.pnlCaseEvent.Size = New System.Drawing.Size(382, 114)
        Me.pnlCaseEvent.TabIndex = 87
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "Next Event"
        '
        'lblCaseEvent
        '
        Me.lblCaseEvent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCaseEvent.AutoEllipsis = True
        Me.lblCaseEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseEvent.Location = New System.Drawing.Point(64, 9)
        Me.lblCaseEvent.Name = "lblCaseEvent"
        Me.lblCaseEvent.Size = New System.Drawing.Size(311, 42)
        Me.lblCaseEvent.TabIndex = 87
        Me.lblCaseEvent.Text = "CASE EVENT STRING"
        '
        'ucCaseInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlCaseEvent)
        Me.Controls.Add(Me.lblAmountOutstanding)
        Me.Controls.Add(Me.lblLabelAmountOutstanding)
        Me.Controls.Add(Me.lblCharge)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblPartyName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCaseNumber)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ucCaseInformation"
        Me.Size = New System.Drawing.Size(382, 413)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCaseEvent.ResumeLayout(False)
        Me.pnlCaseEvent.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents lblPartyName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCharge As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblLabelAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents lblAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents pnlCaseEvent As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCaseEvent As System.Windows.Forms.Label

End Class
