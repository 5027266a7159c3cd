<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseReceiptItem
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            _FeeThumb = Nothing
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows.Forms Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows.Forms Form Designer
    'It can be modified using the Windows.Forms Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblOustanding = New System.Windows.Forms.Label()
        Me.lblApplied = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblPaid = New System.Windows.Forms.Label()
        Me.lblTotalFee = New System.Windows.Forms.Label()
        Me.txtAllocate = New System.Windows.Forms.TextBox()
        Me.lblInterestDue = New System.Windows.Forms.Label()
        Me.spcMain = New System.Windows.Forms.SplitContainer()
        Me.lblPaymentPlan = New System.Windows.Forms.Label()
        Me.lblAllocate = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblReplacePaymentPlanWithThisText = New System.Windows.Forms.Label()
        Me.spcMain.Panel1.SuspendLayout()
        Me.spcMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblOustanding
        '
        Me.lblOustanding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOustanding.BackColor = System.Drawing.Color.Transparent
        Me.lblOustanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblOustanding.Location = New System.Drawing.Point(364, 5)
        Me.lblOustanding.Name = "lblOustanding"
        Me.lblOustanding.Size = New System.Drawing.Size(60, 16)
        Me.lblOustanding.TabIndex = 3
        Me.lblOustanding.Text = "0.00"
        Me.lblOustanding.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblApplied
        '
        Me.lblApplied.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblApplied.BackColor = System.Drawing.Color.Transparent
        Me.lblApplied.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblApplied.Location = New System.Drawing.Point(424, 5)
        Me.lblApplied.Name = "lblApplied"
        Me.lblApplied.Size = New System.Drawing.Size(60, 16)
        Me.lblApplied.TabIndex = 4
        Me.lblApplied.Text = "0.00"
        Me.lblApplied.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBalance
        '
        Me.lblBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBalance.BackColor = System.Drawing.Color.Transparent
        Me.lblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblBalance.Location = New System.Drawing.Point(484, 5)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(60, 16)
        Me.lblBalance.TabIndex = 5
        Me.lblBalance.Text = "0.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDesc
        '
        Me.lblDesc.AutoEllipsis = True
        Me.lblDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDesc.Location = New System.Drawing.Point(0, 5)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(250, 16)
        Me.lblDesc.TabIndex = 6
        Me.lblDesc.Text = "Description"
        '
        'lblPaid
        '
        Me.lblPaid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaid.Location = New System.Drawing.Point(244, 5)
        Me.lblPaid.Name = "lblPaid"
        Me.lblPaid.Size = New System.Drawing.Size(60, 16)
        Me.lblPaid.TabIndex = 8
        Me.lblPaid.Text = "0.00"
        Me.lblPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalFee
        '
        Me.lblTotalFee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFee.Location = New System.Drawing.Point(184, 5)
        Me.lblTotalFee.Name = "lblTotalFee"
        Me.lblTotalFee.Size = New System.Drawing.Size(60, 16)
        Me.lblTotalFee.TabIndex = 9
        Me.lblTotalFee.Text = "0.00"
        Me.lblTotalFee.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAllocate
        '
        Me.txtAllocate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAllocate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllocate.Location = New System.Drawing.Point(549, 3)
        Me.txtAllocate.Name = "txtAllocate"
        Me.txtAllocate.Size = New System.Drawing.Size(50, 20)
        Me.txtAllocate.TabIndex = 10
        Me.txtAllocate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInterestDue
        '
        Me.lblInterestDue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInterestDue.BackColor = System.Drawing.Color.Transparent
        Me.lblInterestDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblInterestDue.Location = New System.Drawing.Point(304, 5)
        Me.lblInterestDue.Name = "lblInterestDue"
        Me.lblInterestDue.Size = New System.Drawing.Size(60, 16)
        Me.lblInterestDue.TabIndex = 11
        Me.lblInterestDue.Text = "0.00"
        Me.lblInterestDue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'spcMain
        '
        Me.spcMain.BackColor = System.Drawing.Color.Transparent
        Me.spcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcMain.Location = New System.Drawing.Point(0, 0)
        Me.spcMain.Name = "spcMain"
        Me.spcMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcMain.Panel1
        '
        Me.spcMain.Panel1.Controls.Add(Me.lblReplacePaymentPlanWithThisText)
        Me.spcMain.Panel1.Controls.Add(Me.lblDesc)
        Me.spcMain.Panel1.Controls.Add(Me.lblPaymentPlan)
        Me.spcMain.Panel1.Controls.Add(Me.lblAllocate)
        Me.spcMain.Panel1.Controls.Add(Me.lblInterestDue)
        Me.spcMain.Panel1.Controls.Add(Me.lblOustanding)
        Me.spcMain.Panel1.Controls.Add(Me.txtAllocate)
        Me.spcMain.Panel1.Controls.Add(Me.lblApplied)
        Me.spcMain.Panel1.Controls.Add(Me.lblTotalFee)
        Me.spcMain.Panel1.Controls.Add(Me.lblBalance)
        Me.spcMain.Panel1.Controls.Add(Me.lblPaid)
        Me.spcMain.Panel1MinSize = 22
        Me.spcMain.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.spcMain.Panel2Collapsed = True
        Me.spcMain.Panel2MinSize = 0
        Me.spcMain.Size = New System.Drawing.Size(603, 38)
        Me.spcMain.SplitterDistance = 24
        Me.spcMain.SplitterWidth = 1
        Me.spcMain.TabIndex = 12
        '
        'lblPaymentPlan
        '
        Me.lblPaymentPlan.AutoSize = True
        Me.lblPaymentPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentPlan.ForeColor = System.Drawing.Color.Red
        Me.lblPaymentPlan.Location = New System.Drawing.Point(45, 20)
        Me.lblPaymentPlan.Name = "lblPaymentPlan"
        Me.lblPaymentPlan.Size = New System.Drawing.Size(60, 13)
        Me.lblPaymentPlan.TabIndex = 13
        Me.lblPaymentPlan.Text = "PP 123456"
        '
        'lblAllocate
        '
        Me.lblAllocate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAllocate.BackColor = System.Drawing.Color.Transparent
        Me.lblAllocate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAllocate.Location = New System.Drawing.Point(542, 5)
        Me.lblAllocate.Name = "lblAllocate"
        Me.lblAllocate.Size = New System.Drawing.Size(58, 16)
        Me.lblAllocate.TabIndex = 12
        Me.lblAllocate.Text = "0.00"
        Me.lblAllocate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblReplacePaymentPlanWithThisText
        '
        Me.lblReplacePaymentPlanWithThisText.AutoSize = True
        Me.lblReplacePaymentPlanWithThisText.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReplacePaymentPlanWithThisText.ForeColor = System.Drawing.Color.Red
        Me.lblReplacePaymentPlanWithThisText.Location = New System.Drawing.Point(12, 20)
        Me.lblReplacePaymentPlanWithThisText.Name = "lblReplacePaymentPlanWithThisText"
        Me.lblReplacePaymentPlanWithThisText.Size = New System.Drawing.Size(21, 13)
        Me.lblReplacePaymentPlanWithThisText.TabIndex = 14
        Me.lblReplacePaymentPlanWithThisText.Text = "PP"
        Me.lblReplacePaymentPlanWithThisText.Visible = False
        '
        'ucCaseReceiptItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.spcMain)
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(500, 18)
        Me.Name = "ucCaseReceiptItem"
        Me.Size = New System.Drawing.Size(603, 38)
        Me.spcMain.Panel1.ResumeLayout(False)
        Me.spcMain.Panel1.PerformLayout()
        Me.spcMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblOustanding As System.Windows.Forms.Label
    Friend WithEvents lblApplied As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblPaid As System.Windows.Forms.Label
    Friend WithEvents lblTotalFee As System.Windows.Forms.Label
    Friend WithEvents txtAllocate As System.Windows.Forms.TextBox
    Friend WithEvents lblInterestDue As System.Windows.Forms.Label
    Friend WithEvents spcMain As System.Windows.Forms.SplitContainer
    Friend WithEvents lblAllocate As System.Windows.Forms.Label
    Friend WithEvents lblPaymentPlan As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblReplacePaymentPlanWithThisText As System.Windows.Forms.Label

End Class
