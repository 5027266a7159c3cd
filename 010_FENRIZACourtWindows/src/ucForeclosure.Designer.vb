<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucForeclosure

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAttorneyFileNumber = New System.Windows.Forms.Label()
        Me.txtAttorneyFileNumber = New System.Windows.Forms.TextBox()
        Me.lblLoanNumber = New System.Windows.Forms.Label()
        Me.txtLoanNumber = New System.Windows.Forms.TextBox()
        Me.lblLoanType = New System.Windows.Forms.Label()
        Me.txtLoanType = New System.Windows.Forms.TextBox()
        Me.lblBreachDescription = New System.Windows.Forms.Label()
        Me.txtBreachDescription = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblAttorneyFileNumber
        '
        Me.lblAttorneyFileNumber.AutoSize = True
        Me.lblAttorneyFileNumber.Location = New System.Drawing.Point(12, 15)
        Me.lblAttorneyFileNumber.Name = "lblAttorneyFileNumber"
        Me.lblAttorneyFileNumber.Text = "Attorney File Number:"
        '
        'txtAttorneyFileNumber
        '
        Me.txtAttorneyFileNumber.Location = New System.Drawing.Point(140, 12)
        Me.txtAttorneyFileNumber.Name = "txtAttorneyFileNumber"
        Me.txtAttorneyFileNumber.Size = New System.Drawing.Size(200, 20)
        Me.txtAttorneyFileNumber.TabIndex = 0
        '
        'lblLoanNumber
        '
        Me.lblLoanNumber.AutoSize = True
        Me.lblLoanNumber.Location = New System.Drawing.Point(12, 43)
        Me.lblLoanNumber.Name = "lblLoanNumber"
        Me.lblLoanNumber.Text = "Loan Number:"
        '
        'txtLoanNumber
        '
        Me.txtLoanNumber.Location = New System.Drawing.Point(140, 40)
        Me.txtLoanNumber.Name = "txtLoanNumber"
        Me.txtLoanNumber.Size = New System.Drawing.Size(200, 20)
        Me.txtLoanNumber.TabIndex = 1
        '
        'lblLoanType
        '
        Me.lblLoanType.AutoSize = True
        Me.lblLoanType.Location = New System.Drawing.Point(12, 71)
        Me.lblLoanType.Name = "lblLoanType"
        Me.lblLoanType.Text = "Loan Type:"
        '
        'txtLoanType
        '
        Me.txtLoanType.Location = New System.Drawing.Point(140, 68)
        Me.txtLoanType.Name = "txtLoanType"
        Me.txtLoanType.Size = New System.Drawing.Size(200, 20)
        Me.txtLoanType.TabIndex = 2
        '
        'lblBreachDescription
        '
        Me.lblBreachDescription.AutoSize = True
        Me.lblBreachDescription.Location = New System.Drawing.Point(12, 99)
        Me.lblBreachDescription.Name = "lblBreachDescription"
        Me.lblBreachDescription.Text = "Breach Description:"
        '
        'txtBreachDescription
        '
        Me.txtBreachDescription.Location = New System.Drawing.Point(140, 96)
        Me.txtBreachDescription.Name = "txtBreachDescription"
        Me.txtBreachDescription.Size = New System.Drawing.Size(400, 80)
        Me.txtBreachDescription.TabIndex = 3
        Me.txtBreachDescription.Multiline = True
        Me.txtBreachDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'ucForeclosure
        '
        Me.Controls.Add(Me.lblAttorneyFileNumber)
        Me.Controls.Add(Me.txtAttorneyFileNumber)
        Me.Controls.Add(Me.lblLoanNumber)
        Me.Controls.Add(Me.txtLoanNumber)
        Me.Controls.Add(Me.lblLoanType)
        Me.Controls.Add(Me.txtLoanType)
        Me.Controls.Add(Me.lblBreachDescription)
        Me.Controls.Add(Me.txtBreachDescription)
        Me.Name = "ucForeclosure"
        Me.Size = New System.Drawing.Size(560, 200)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblAttorneyFileNumber As System.Windows.Forms.Label
    Friend WithEvents txtAttorneyFileNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblLoanNumber As System.Windows.Forms.Label
    Friend WithEvents txtLoanNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblLoanType As System.Windows.Forms.Label
    Friend WithEvents txtLoanType As System.Windows.Forms.TextBox
    Friend WithEvents lblBreachDescription As System.Windows.Forms.Label
    Friend WithEvents txtBreachDescription As System.Windows.Forms.TextBox
End Class
