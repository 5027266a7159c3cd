<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucCaseFee
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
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
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboFeeID = New FENRIZA.GalsaLix.CourtComboBox()
        Me.txtTotalFee = New System.Windows.Forms.TextBox()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.lblAmountPaid = New System.Windows.Forms.Label()
        Me.lblAmountOutstanding = New System.Windows.Forms.Label()
        Me.btnDeleteCaseFee = New System.Windows.Forms.Button()
        Me.txtBaseFineAmount = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'cboFeeID
        '
        Me.cboFeeID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFeeID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFeeID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFeeID.FormattingEnabled = True
        Me.cboFeeID.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboFeeID.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboFeeID.Location = New System.Drawing.Point(3, 1)
        Me.cboFeeID.Name = "cboFeeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboFeeID, "FeeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboFeeID, "CaseFee")
        Me.cboFeeID.FENRIZADisplayClass = "G.Fees"
        Me.cboFeeID.FENRIZADisplayMember = "FeeCode"
        Me.cboFeeID.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.AND_
        Me.cboFeeID.FENRIZAFilter.Field = Nothing
        Me.cboFeeID.FENRIZAFilter.Value = Nothing
        Me.cboFeeID.FENRIZAValueMember = "FeeID"
        Me.cboFeeID.Size = New System.Drawing.Size(77, 21)
        Me.cboFeeID.TabIndex = 0
        '
        'txtTotalFee
        '
        Me.txtTotalFee.Location = New System.Drawing.Point(192, 1)
        Me.txtTotalFee.Name = "txtTotalFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtTotalFee, "TotalFee")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtTotalFee, "CaseFee")
        Me.txtTotalFee.Size = New System.Drawing.Size(100, 20)
        Me.txtTotalFee.TabIndex = 2
        Me.txtTotalFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.F9
        '
        'lblAmountPaid
        '
        Me.lblAmountPaid.Location = New System.Drawing.Point(298, 4)
        Me.lblAmountPaid.Name = "lblAmountPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAmountPaid, "AmountPaid")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAmountPaid, "CaseFee")
        Me.lblAmountPaid.Size = New System.Drawing.Size(100, 17)
        Me.lblAmountPaid.TabIndex = 2
        Me.lblAmountPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAmountOutstanding
        '
        Me.lblAmountOutstanding.Location = New System.Drawing.Point(404, 4)
        Me.lblAmountOutstanding.Name = "lblAmountOutstanding"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAmountOutstanding, "AmountOutstanding")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAmountOutstanding, "CaseFee")
        Me.lblAmountOutstanding.Size = New System.Drawing.Size(100, 17)
        Me.lblAmountOutstanding.TabIndex = 3
        Me.lblAmountOutstanding.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnDeleteCaseFee
        '
        Me.btnDeleteCaseFee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteCaseFee.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnDeleteCaseFee.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnDeleteCaseFee.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.btnDeleteCaseFee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteCaseFee.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteCaseFee.Location = New System.Drawing.Point(532, 0)
        Me.btnDeleteCaseFee.Name = "btnDeleteCaseFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDeleteCaseFee, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDeleteCaseFee, "")
        Me.btnDeleteCaseFee.Size = New System.Drawing.Size(23, 20)
        Me.btnDeleteCaseFee.TabIndex = 5
        Me.btnDeleteCaseFee.TabStop = False
        Me.btnDeleteCaseFee.UseVisualStyleBackColor = True
        '
        'txtBaseFineAmount
        '
        Me.txtBaseFineAmount.Location = New System.Drawing.Point(86, 1)
        Me.txtBaseFineAmount.Name = "txtBaseFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBaseFineAmount, "BaseFineAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBaseFineAmount, "CaseFee")
        Me.txtBaseFineAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtBaseFineAmount.TabIndex = 1
        Me.txtBaseFineAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ucCaseFee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.txtBaseFineAmount)
        Me.Controls.Add(Me.btnDeleteCaseFee)
        Me.Controls.Add(Me.lblAmountOutstanding)
        Me.Controls.Add(Me.lblAmountPaid)
        Me.Controls.Add(Me.txtTotalFee)
        Me.Controls.Add(Me.cboFeeID)
        Me.Name = "ucCaseFee"
        Me.Size = New System.Drawing.Size(761, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboFeeID As FENRIZA.GalsaLix.CourtComboBox
    Friend WithEvents txtTotalFee As System.Windows.Forms.TextBox
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents lblAmountPaid As System.Windows.Forms.Label
    Friend WithEvents lblAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents btnDeleteCaseFee As System.Windows.Forms.Button
    Friend WithEvents txtBaseFineAmount As System.Windows.Forms.TextBox

End Class
