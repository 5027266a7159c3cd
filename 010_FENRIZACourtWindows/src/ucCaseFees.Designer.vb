<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseFees
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Add Fee Group", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Add Fee", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[Default])
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnAddFeeGroup = New System.Windows.Forms.Button()
        Me.lblBaseFineAmount = New System.Windows.Forms.Label()
        Me.btnAddCaseFee = New System.Windows.Forms.Button()
        Me.lblAmountOutstanding = New System.Windows.Forms.Label()
        Me.lblAmountPaid = New System.Windows.Forms.Label()
        Me.lblTotalFee = New System.Windows.Forms.Label()
        Me.lblFeeType = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.lblTotalFineAmount = New System.Windows.Forms.Label()
        Me.lblTotalFees = New System.Windows.Forms.Label()
        Me.lblTotalAmountPaid = New System.Windows.Forms.Label()
        Me.lblTotalAmountOutstanding = New System.Windows.Forms.Label()
        Me.pnlCaseFees = New System.Windows.Forms.Panel()
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.btnAddFeeGroup)
        Me.pnlHeader.Controls.Add(Me.lblBaseFineAmount)
        Me.pnlHeader.Controls.Add(Me.btnAddCaseFee)
        Me.pnlHeader.Controls.Add(Me.lblAmountOutstanding)
        Me.pnlHeader.Controls.Add(Me.lblAmountPaid)
        Me.pnlHeader.Controls.Add(Me.lblTotalFee)
        Me.pnlHeader.Controls.Add(Me.lblFeeType)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(655, 23)
        Me.pnlHeader.TabIndex = 0
        '
        'btnAddFeeGroup
        '
        Me.btnAddFeeGroup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddFeeGroup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnAddFeeGroup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnAddFeeGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnAddFeeGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddFeeGroup.Image = My.Resources.Resources.Money_Order_Add_16
        Me.btnAddFeeGroup.Location = New System.Drawing.Point(561, 0)
        Me.btnAddFeeGroup.Name = "btnAddFeeGroup"
        Me.btnAddFeeGroup.Size = New System.Drawing.Size(23, 20)
        Me.btnAddFeeGroup.TabIndex = 6
        UltraToolTipInfo1.ToolTipText = "Add Fee Group"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.btnAddFeeGroup, UltraToolTipInfo1)
        Me.btnAddFeeGroup.UseVisualStyleBackColor = True
        '
        'lblBaseFineAmount
        '
        Me.lblBaseFineAmount.Location = New System.Drawing.Point(86, 1)
        Me.lblBaseFineAmount.Name = "lblBaseFineAmount"
        Me.lblBaseFineAmount.Size = New System.Drawing.Size(100, 16)
        Me.lblBaseFineAmount.TabIndex = 5
        Me.lblBaseFineAmount.Text = "Fine Amount"
        Me.lblBaseFineAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAddCaseFee
        '
        Me.btnAddCaseFee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddCaseFee.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnAddCaseFee.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnAddCaseFee.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnAddCaseFee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddCaseFee.Image = My.Resources.Resources.Add_16
        Me.btnAddCaseFee.Location = New System.Drawing.Point(532, 0)
        Me.btnAddCaseFee.Name = "btnAddCaseFee"
        Me.btnAddCaseFee.Size = New System.Drawing.Size(23, 20)
        Me.btnAddCaseFee.TabIndex = 4
        UltraToolTipInfo2.ToolTipText = "Add Fee"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.btnAddCaseFee, UltraToolTipInfo2)
        Me.btnAddCaseFee.UseVisualStyleBackColor = True
        '
        'lblAmountOutstanding
        '
        Me.lblAmountOutstanding.Location = New System.Drawing.Point(401, 1)
        Me.lblAmountOutstanding.Name = "lblAmountOutstanding"
        Me.lblAmountOutstanding.Size = New System.Drawing.Size(103, 16)
        Me.lblAmountOutstanding.TabIndex = 3
        Me.lblAmountOutstanding.Text = "Amount Outstanding"
        Me.lblAmountOutstanding.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAmountPaid
        '
        Me.lblAmountPaid.Location = New System.Drawing.Point(298, 1)
        Me.lblAmountPaid.Name = "lblAmountPaid"
        Me.lblAmountPaid.Size = New System.Drawing.Size(100, 16)
        Me.lblAmountPaid.TabIndex = 2
        Me.lblAmountPaid.Text = "Amount Paid"
        Me.lblAmountPaid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalFee
        '
        Me.lblTotalFee.Location = New System.Drawing.Point(192, 1)
        Me.lblTotalFee.Name = "lblTotalFee"
        Me.lblTotalFee.Size = New System.Drawing.Size(100, 16)
        Me.lblTotalFee.TabIndex = 1
        Me.lblTotalFee.Text = "Total Fee"
        Me.lblTotalFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFeeType
        '
        Me.lblFeeType.Location = New System.Drawing.Point(3, 1)
        Me.lblFeeType.Name = "lblFeeType"
        Me.lblFeeType.Size = New System.Drawing.Size(77, 16)
        Me.lblFeeType.TabIndex = 0
        Me.lblFeeType.Text = "Fee Type"
        Me.lblFeeType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.lblTotalFineAmount)
        Me.pnlFooter.Controls.Add(Me.lblTotalFees)
        Me.pnlFooter.Controls.Add(Me.lblTotalAmountPaid)
        Me.pnlFooter.Controls.Add(Me.lblTotalAmountOutstanding)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 371)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(655, 30)
        Me.pnlFooter.TabIndex = 2
        '
        'lblTotalFineAmount
        '
        Me.lblTotalFineAmount.Location = New System.Drawing.Point(83, 7)
        Me.lblTotalFineAmount.Name = "lblTotalFineAmount"
        Me.lblTotalFineAmount.Size = New System.Drawing.Size(103, 16)
        Me.lblTotalFineAmount.TabIndex = 8
        Me.lblTotalFineAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalFees
        '
        Me.lblTotalFees.Location = New System.Drawing.Point(189, 7)
        Me.lblTotalFees.Name = "lblTotalFees"
        Me.lblTotalFees.Size = New System.Drawing.Size(103, 16)
        Me.lblTotalFees.TabIndex = 7
        Me.lblTotalFees.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalAmountPaid
        '
        Me.lblTotalAmountPaid.Location = New System.Drawing.Point(295, 7)
        Me.lblTotalAmountPaid.Name = "lblTotalAmountPaid"
        Me.lblTotalAmountPaid.Size = New System.Drawing.Size(103, 16)
        Me.lblTotalAmountPaid.TabIndex = 6
        Me.lblTotalAmountPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalAmountOutstanding
        '
        Me.lblTotalAmountOutstanding.Location = New System.Drawing.Point(401, 7)
        Me.lblTotalAmountOutstanding.Name = "lblTotalAmountOutstanding"
        Me.lblTotalAmountOutstanding.Size = New System.Drawing.Size(103, 16)
        Me.lblTotalAmountOutstanding.TabIndex = 5
        Me.lblTotalAmountOutstanding.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlCaseFees
        '
        Me.pnlCaseFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseFees.Location = New System.Drawing.Point(0, 23)
        Me.pnlCaseFees.Name = "pnlCaseFees"
        Me.pnlCaseFees.Size = New System.Drawing.Size(655, 348)
        Me.pnlCaseFees.TabIndex = 1
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.ContainingControl = Me
        Me.UltraToolTipManager1.DisplayStyle = CType(3, Infragistics.Win.ToolTipDisplayStyle)
        '
        'ucCaseFees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlCaseFees)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "ucCaseFees"
        Me.Size = New System.Drawing.Size(655, 401)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblFeeType As System.Windows.Forms.Label
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents pnlCaseFees As System.Windows.Forms.Panel
    Friend WithEvents lblAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents lblAmountPaid As System.Windows.Forms.Label
    Friend WithEvents lblTotalFee As System.Windows.Forms.Label
    Friend WithEvents btnAddCaseFee As System.Windows.Forms.Button
    Friend WithEvents lblBaseFineAmount As System.Windows.Forms.Label
    Friend WithEvents btnAddFeeGroup As System.Windows.Forms.Button
    Friend WithEvents lblTotalAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents lblTotalFineAmount As System.Windows.Forms.Label
    Friend WithEvents lblTotalFees As System.Windows.Forms.Label
    Friend WithEvents lblTotalAmountPaid As System.Windows.Forms.Label
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
End Class
