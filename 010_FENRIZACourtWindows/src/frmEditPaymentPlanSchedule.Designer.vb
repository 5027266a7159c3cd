<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditPaymentPlanSchedule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditPaymentPlanSchedule))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.CalculatedTotalTxt = New System.Windows.Forms.Label()
        Me.CalculatedTotalLabel = New System.Windows.Forms.Label()
        Me.TotalAmountTxt = New System.Windows.Forms.Label()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ugbPaymentInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.radEditPayments = New System.Windows.Forms.RadioButton()
        Me.txtPaymentAmount = New System.Windows.Forms.TextBox()
        Me.radPaymentAmount = New System.Windows.Forms.RadioButton()
        Me.radNumberMonths = New System.Windows.Forms.RadioButton()
        Me.txtMonths = New System.Windows.Forms.TextBox()
        Me.ugbStartdate = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pdbStartDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.DeletePaymentButton = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.ugbPaymentInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPaymentInfo.SuspendLayout()
        CType(Me.ugbStartdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbStartdate.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.fg)
        Me.pnlBase.Controls.Add(Me.pnlTop)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(465, 413)
        Me.pnlBase.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.AutoGenerateColumns = False
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 138)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 5
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange
        Me.fg.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg.Size = New System.Drawing.Size(465, 233)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 12
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.CalculatedTotalTxt)
        Me.pnlTop.Controls.Add(Me.CalculatedTotalLabel)
        Me.pnlTop.Controls.Add(Me.TotalAmountTxt)
        Me.pnlTop.Controls.Add(Me.TotalAmountLabel)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.ugbPaymentInfo)
        Me.pnlTop.Controls.Add(Me.ugbStartdate)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(465, 138)
        Me.pnlTop.TabIndex = 11
        '
        'CalculatedTotalTxt
        '
        Me.CalculatedTotalTxt.AutoSize = True
        Me.CalculatedTotalTxt.Location = New System.Drawing.Point(375, 121)
        Me.CalculatedTotalTxt.Name = "CalculatedTotalTxt"
        Me.CalculatedTotalTxt.Size = New System.Drawing.Size(19, 13)
        Me.CalculatedTotalTxt.TabIndex = 14
        Me.CalculatedTotalTxt.Text = "$0"
        '
        'CalculatedTotalLabel
        '
        Me.CalculatedTotalLabel.AutoSize = True
        Me.CalculatedTotalLabel.Location = New System.Drawing.Point(285, 121)
        Me.CalculatedTotalLabel.Name = "CalculatedTotalLabel"
        Me.CalculatedTotalLabel.Size = New System.Drawing.Size(84, 13)
        Me.CalculatedTotalLabel.TabIndex = 13
        Me.CalculatedTotalLabel.Text = "CalculatedTotal:"
        '
        'TotalAmountTxt
        '
        Me.TotalAmountTxt.AutoSize = True
        Me.TotalAmountTxt.Location = New System.Drawing.Point(212, 122)
        Me.TotalAmountTxt.Name = "TotalAmountTxt"
        Me.TotalAmountTxt.Size = New System.Drawing.Size(19, 13)
        Me.TotalAmountTxt.TabIndex = 12
        Me.TotalAmountTxt.Text = "$0"
        '
        'TotalAmountLabel
        '
        Me.TotalAmountLabel.AutoSize = True
        Me.TotalAmountLabel.Location = New System.Drawing.Point(136, 122)
        Me.TotalAmountLabel.Name = "TotalAmountLabel"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(70, 13)
        Me.TotalAmountLabel.TabIndex = 11
        Me.TotalAmountLabel.Text = "TotalAmount:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Payment Forecast"
        '
        'ugbPaymentInfo
        '
        Me.ugbPaymentInfo.Controls.Add(Me.radEditPayments)
        Me.ugbPaymentInfo.Controls.Add(Me.txtPaymentAmount)
        Me.ugbPaymentInfo.Controls.Add(Me.radPaymentAmount)
        Me.ugbPaymentInfo.Controls.Add(Me.radNumberMonths)
        Me.ugbPaymentInfo.Controls.Add(Me.txtMonths)
        Me.ugbPaymentInfo.Location = New System.Drawing.Point(10, 12)
        Me.ugbPaymentInfo.Name = "ugbPaymentInfo"
        Me.ugbPaymentInfo.Size = New System.Drawing.Size(228, 99)
        Me.ugbPaymentInfo.TabIndex = 5
        Me.ugbPaymentInfo.Text = "Payment Determination"
        '
        'radEditPayments
        '
        Me.radEditPayments.AutoSize = True
        Me.radEditPayments.Location = New System.Drawing.Point(9, 68)
        Me.radEditPayments.Name = "radEditPayments"
        Me.radEditPayments.Size = New System.Drawing.Size(92, 17)
        Me.radEditPayments.TabIndex = 5
        Me.radEditPayments.TabStop = True
        Me.radEditPayments.Text = "Edit Payments"
        Me.radEditPayments.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radEditPayments.UseVisualStyleBackColor = True
        '
        'txtPaymentAmount
        '
        Me.txtPaymentAmount.Location = New System.Drawing.Point(129, 44)
        Me.txtPaymentAmount.Name = "txtPaymentAmount"
        Me.txtPaymentAmount.Size = New System.Drawing.Size(79, 20)
        Me.txtPaymentAmount.TabIndex = 4
        '
        'radPaymentAmount
        '
        Me.radPaymentAmount.AutoSize = True
        Me.radPaymentAmount.Location = New System.Drawing.Point(9, 45)
        Me.radPaymentAmount.Name = "radPaymentAmount"
        Me.radPaymentAmount.Size = New System.Drawing.Size(105, 17)
        Me.radPaymentAmount.TabIndex = 3
        Me.radPaymentAmount.TabStop = True
        Me.radPaymentAmount.Text = "Payment Amount"
        Me.radPaymentAmount.UseVisualStyleBackColor = True
        '
        'radNumberMonths
        '
        Me.radNumberMonths.AutoSize = True
        Me.radNumberMonths.Location = New System.Drawing.Point(9, 22)
        Me.radNumberMonths.Name = "radNumberMonths"
        Me.radNumberMonths.Size = New System.Drawing.Size(100, 17)
        Me.radNumberMonths.TabIndex = 1
        Me.radNumberMonths.TabStop = True
        Me.radNumberMonths.Text = "Number Months"
        Me.radNumberMonths.UseVisualStyleBackColor = True
        '
        'txtMonths
        '
        Me.txtMonths.Location = New System.Drawing.Point(129, 21)
        Me.txtMonths.Name = "txtMonths"
        Me.txtMonths.Size = New System.Drawing.Size(79, 20)
        Me.txtMonths.TabIndex = 2
        '
        'ugbStartdate
        '
        Me.ugbStartdate.Controls.Add(Me.pdbStartDate)
        Me.ugbStartdate.Location = New System.Drawing.Point(274, 12)
        Me.ugbStartdate.Name = "ugbStartdate"
        Me.ugbStartdate.Size = New System.Drawing.Size(157, 53)
        Me.ugbStartdate.TabIndex = 9
        Me.ugbStartdate.Text = "StartDate"
        '
        'pdbStartDate
        '
        Me.pdbStartDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbStartDate.IsInFrmScanBatch = False
        Me.pdbStartDate.Location = New System.Drawing.Point(18, 18)
        Me.pdbStartDate.LookupKeyCode = System.Windows.Forms.Keys.None
        Me.pdbStartDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbStartDate.MinDate = New Date(CType(0, Long))
        Me.pdbStartDate.Name = "pdbStartDate"
        Me.pdbStartDate.Size = New System.Drawing.Size(121, 21)
        Me.pdbStartDate.TabIndex = 7
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.DeletePaymentButton)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 371)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(465, 42)
        Me.pnlButtons.TabIndex = 10
        '
        'DeletePaymentButton
        '
        Me.DeletePaymentButton.Location = New System.Drawing.Point(10, 11)
        Me.DeletePaymentButton.Name = "DeletePaymentButton"
        Me.DeletePaymentButton.Size = New System.Drawing.Size(109, 23)
        Me.DeletePaymentButton.TabIndex = 15
        Me.DeletePaymentButton.Text = "Delete Payment"
        Me.DeletePaymentButton.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(300, 11)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(381, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmEditPaymentPlanSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(467, 415)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmEditPaymentPlanSchedule"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Edit Payment Plan Schedule"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.ugbPaymentInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPaymentInfo.ResumeLayout(False)
        Me.ugbPaymentInfo.PerformLayout()
        CType(Me.ugbStartdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbStartdate.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents ugbPaymentInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtPaymentAmount As System.Windows.Forms.TextBox
    Friend WithEvents radPaymentAmount As System.Windows.Forms.RadioButton
    Friend WithEvents radNumberMonths As System.Windows.Forms.RadioButton
    Friend WithEvents txtMonths As System.Windows.Forms.TextBox
    Friend WithEvents ugbStartdate As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radEditPayments As RadioButton
    Friend WithEvents pdbStartDate As GalsaLix.CourtDateBox
    Friend WithEvents CalculatedTotalTxt As Label
    Friend WithEvents CalculatedTotalLabel As Label
    Friend WithEvents TotalAmountTxt As Label
    Friend WithEvents TotalAmountLabel As Label
    Friend WithEvents DeletePaymentButton As Button
End Class
