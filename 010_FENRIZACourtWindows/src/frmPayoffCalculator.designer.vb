<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayoffCalculator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.cboInterestType = New System.Windows.Forms.ComboBox
        Me.lblInterestType = New System.Windows.Forms.Label
        Me.lblPayoff = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.txtInterestRate = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPrincipal = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPayoffDate = New System.Windows.Forms.Label
        Me.dtpPayoffDate = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblPerDiem = New System.Windows.Forms.Label
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.lblPerDiem)
        Me.pnlBase.Controls.Add(Me.Label5)
        Me.pnlBase.Controls.Add(Me.cboInterestType)
        Me.pnlBase.Controls.Add(Me.lblInterestType)
        Me.pnlBase.Controls.Add(Me.lblPayoff)
        Me.pnlBase.Controls.Add(Me.Label4)
        Me.pnlBase.Controls.Add(Me.btnCalculate)
        Me.pnlBase.Controls.Add(Me.txtInterestRate)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.txtPrincipal)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.dtpStartDate)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.lblPayoffDate)
        Me.pnlBase.Controls.Add(Me.dtpPayoffDate)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(229, 268)
        Me.pnlBase.TabIndex = 0
        '
        'cboInterestType
        '
        Me.cboInterestType.FormattingEnabled = True
        Me.cboInterestType.Location = New System.Drawing.Point(94, 72)
        Me.cboInterestType.Name = "cboInterestType"
        Me.cboInterestType.Size = New System.Drawing.Size(121, 21)
        Me.cboInterestType.TabIndex = 3
        '
        'lblInterestType
        '
        Me.lblInterestType.AutoSize = True
        Me.lblInterestType.Location = New System.Drawing.Point(9, 75)
        Me.lblInterestType.Name = "lblInterestType"
        Me.lblInterestType.Size = New System.Drawing.Size(69, 13)
        Me.lblInterestType.TabIndex = 17
        Me.lblInterestType.Text = "Interest Type"
        '
        'lblPayoff
        '
        Me.lblPayoff.Location = New System.Drawing.Point(84, 228)
        Me.lblPayoff.Name = "lblPayoff"
        Me.lblPayoff.Size = New System.Drawing.Size(127, 23)
        Me.lblPayoff.TabIndex = 16
        Me.lblPayoff.Text = "0.00"
        Me.lblPayoff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Payoff"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(77, 193)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnCalculate.TabIndex = 6
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'txtInterestRate
        '
        Me.txtInterestRate.Location = New System.Drawing.Point(94, 45)
        Me.txtInterestRate.Name = "txtInterestRate"
        Me.txtInterestRate.Size = New System.Drawing.Size(121, 20)
        Me.txtInterestRate.TabIndex = 2
        Me.txtInterestRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Interest Rate"
        '
        'txtPrincipal
        '
        Me.txtPrincipal.Location = New System.Drawing.Point(94, 18)
        Me.txtPrincipal.Name = "txtPrincipal"
        Me.txtPrincipal.Size = New System.Drawing.Size(121, 20)
        Me.txtPrincipal.TabIndex = 1
        Me.txtPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Principal"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(95, 124)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(120, 20)
        Me.dtpStartDate.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Start Date"
        '
        'lblPayoffDate
        '
        Me.lblPayoffDate.AutoSize = True
        Me.lblPayoffDate.Location = New System.Drawing.Point(9, 156)
        Me.lblPayoffDate.Name = "lblPayoffDate"
        Me.lblPayoffDate.Size = New System.Drawing.Size(63, 13)
        Me.lblPayoffDate.TabIndex = 7
        Me.lblPayoffDate.Text = "Payoff Date"
        '
        'dtpPayoffDate
        '
        Me.dtpPayoffDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPayoffDate.Location = New System.Drawing.Point(95, 152)
        Me.dtpPayoffDate.Name = "dtpPayoffDate"
        Me.dtpPayoffDate.Size = New System.Drawing.Size(120, 20)
        Me.dtpPayoffDate.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "PerDiem"
        '
        'lblPerDiem
        '
        Me.lblPerDiem.Location = New System.Drawing.Point(99, 97)
        Me.lblPerDiem.Name = "lblPerDiem"
        Me.lblPerDiem.Size = New System.Drawing.Size(116, 23)
        Me.lblPerDiem.TabIndex = 19
        Me.lblPerDiem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmPayoffCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(229, 268)
        Me.Controls.Add(Me.pnlBase)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "frmPayoffCalculator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payoff Calculator"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents txtInterestRate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPayoffDate As System.Windows.Forms.Label
    Friend WithEvents dtpPayoffDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPayoff As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents cboInterestType As System.Windows.Forms.ComboBox
    Friend WithEvents lblInterestType As System.Windows.Forms.Label
    Friend WithEvents lblPerDiem As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
