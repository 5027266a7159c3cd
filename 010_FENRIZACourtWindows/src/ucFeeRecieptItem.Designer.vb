<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFeeRecieptItem
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Me.lblDesc = New System.Windows.Forms.Label
        Me.lblFeeAmount = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.txtBaseAmount = New System.Windows.Forms.TextBox
        Me.btnRemoveFee = New System.Windows.Forms.PictureBox
        CType(Me.btnRemoveFee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDesc
        '
        Me.lblDesc.AutoEllipsis = True
        Me.lblDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDesc.Location = New System.Drawing.Point(27, 4)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(143, 16)
        Me.lblDesc.TabIndex = 8
        Me.lblDesc.Text = "Description"
        '
        'lblFeeAmount
        '
        Me.lblFeeAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFeeAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblFeeAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFeeAmount.Location = New System.Drawing.Point(284, 4)
        Me.lblFeeAmount.Name = "lblFeeAmount"
        Me.lblFeeAmount.Size = New System.Drawing.Size(73, 16)
        Me.lblFeeAmount.TabIndex = 7
        Me.lblFeeAmount.Text = "0.00"
        Me.lblFeeAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQty
        '
        Me.txtQty.AcceptsTab = True
        Me.txtQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQty.Location = New System.Drawing.Point(174, 2)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(50, 20)
        Me.txtQty.TabIndex = 9
        Me.txtQty.Text = "1"
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBaseAmount
        '
        Me.txtBaseAmount.AcceptsTab = True
        Me.txtBaseAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBaseAmount.Location = New System.Drawing.Point(230, 2)
        Me.txtBaseAmount.Name = "txtBaseAmount"
        Me.txtBaseAmount.Size = New System.Drawing.Size(50, 20)
        Me.txtBaseAmount.TabIndex = 10
        Me.txtBaseAmount.Text = "0.00"
        Me.txtBaseAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRemoveFee
        '
        Me.btnRemoveFee.BackColor = System.Drawing.Color.AliceBlue
        Me.btnRemoveFee.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRemoveFee.Image = My.Resources.Resources.Delete_16
        Me.btnRemoveFee.Location = New System.Drawing.Point(5, 3)
        Me.btnRemoveFee.Name = "btnRemoveFee"
        Me.btnRemoveFee.Size = New System.Drawing.Size(16, 16)
        Me.btnRemoveFee.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.btnRemoveFee.TabIndex = 11
        Me.btnRemoveFee.TabStop = False
        '
        'ucFeeRecieptItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.lblFeeAmount)
        Me.Controls.Add(Me.btnRemoveFee)
        Me.Controls.Add(Me.txtBaseAmount)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(Me.lblDesc)
        Me.Name = "ucFeeRecieptItem"
        Me.Size = New System.Drawing.Size(369, 24)
        CType(Me.btnRemoveFee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblDesc As System.Windows.Forms.Label
    Private WithEvents lblFeeAmount As System.Windows.Forms.Label
    Private WithEvents txtQty As System.Windows.Forms.TextBox
    Private WithEvents txtBaseAmount As System.Windows.Forms.TextBox
    Private WithEvents btnRemoveFee As System.Windows.Forms.PictureBox

End Class
