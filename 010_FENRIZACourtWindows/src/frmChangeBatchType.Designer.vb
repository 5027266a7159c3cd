<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangeBatchType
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
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ugbQueue = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboQueue = New System.Windows.Forms.ComboBox()
        Me.ugbType = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbQueue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbQueue.SuspendLayout()
        CType(Me.ugbType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbType.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.ugbQueue)
        Me.pnlBase.Controls.Add(Me.ugbType)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(424, 128)
        Me.pnlBase.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(258, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Please select new batch type and then which queue."
        '
        'ugbQueue
        '
        Me.ugbQueue.Controls.Add(Me.cboQueue)
        Me.ugbQueue.Location = New System.Drawing.Point(216, 24)
        Me.ugbQueue.Name = "ugbQueue"
        Me.ugbQueue.Size = New System.Drawing.Size(200, 61)
        Me.ugbQueue.TabIndex = 2
        Me.ugbQueue.Text = "Queue"
        '
        'cboQueue
        '
        Me.cboQueue.FormattingEnabled = True
        Me.cboQueue.Location = New System.Drawing.Point(10, 25)
        Me.cboQueue.Name = "cboQueue"
        Me.cboQueue.Size = New System.Drawing.Size(181, 21)
        Me.cboQueue.TabIndex = 1
        '
        'ugbType
        '
        Me.ugbType.Controls.Add(Me.cboType)
        Me.ugbType.Location = New System.Drawing.Point(10, 24)
        Me.ugbType.Name = "ugbType"
        Me.ugbType.Size = New System.Drawing.Size(200, 61)
        Me.ugbType.TabIndex = 1
        Me.ugbType.Text = "Type"
        '
        'cboType
        '
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(9, 25)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(181, 21)
        Me.cboType.TabIndex = 0
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 96)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(424, 32)
        Me.pnlButtons.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(261, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(342, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmChangeBatchType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(426, 130)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmChangeBatchType"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Edit Batch Type"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.ugbQueue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbQueue.ResumeLayout(False)
        CType(Me.ugbType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbType.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents ugbType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ugbQueue As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboQueue As System.Windows.Forms.ComboBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
End Class
