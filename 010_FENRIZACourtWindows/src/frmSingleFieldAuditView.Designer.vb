<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSingleFieldAuditView
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSingleFieldAuditView))
        Me.pnlOKCancel = New System.Windows.Forms.Panel()
        Me.chkWithDescription = New System.Windows.Forms.CheckBox()
        Me.chkPerformID = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlAudit = New System.Windows.Forms.Panel()
        Me.pnlOKCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlOKCancel.Controls.Add(Me.chkWithDescription)
        Me.pnlOKCancel.Controls.Add(Me.chkPerformID)
        Me.pnlOKCancel.Controls.Add(Me.btnOK)
        Me.pnlOKCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOKCancel.Location = New System.Drawing.Point(0, 361)
        Me.pnlOKCancel.Name = "pnlOKCancel"
        Me.pnlOKCancel.Size = New System.Drawing.Size(604, 34)
        Me.pnlOKCancel.TabIndex = 3
        '
        'chkWithDescription
        '
        Me.chkWithDescription.AutoSize = True
        Me.chkWithDescription.Location = New System.Drawing.Point(147, 11)
        Me.chkWithDescription.Name = "chkWithDescription"
        Me.chkWithDescription.Size = New System.Drawing.Size(102, 17)
        Me.chkWithDescription.TabIndex = 2
        Me.chkWithDescription.Text = "With Description"
        Me.chkWithDescription.UseVisualStyleBackColor = True
        Me.chkWithDescription.Visible = False
        '
        'chkPerformID
        '
        Me.chkPerformID.AutoSize = True
        Me.chkPerformID.Checked = True
        Me.chkPerformID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPerformID.Location = New System.Drawing.Point(12, 11)
        Me.chkPerformID.Name = "chkPerformID"
        Me.chkPerformID.Size = New System.Drawing.Size(129, 17)
        Me.chkPerformID.TabIndex = 1
        Me.chkPerformID.Text = "Perform ID Tranlsation"
        Me.chkPerformID.UseVisualStyleBackColor = True
        Me.chkPerformID.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(526, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Ok"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'pnlAudit
        '
        Me.pnlAudit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAudit.Location = New System.Drawing.Point(0, 0)
        Me.pnlAudit.Name = "pnlAudit"
        Me.pnlAudit.Size = New System.Drawing.Size(604, 361)
        Me.pnlAudit.TabIndex = 4
        '
        'frmSingleFieldAuditView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 395)
        Me.Controls.Add(Me.pnlAudit)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSingleFieldAuditView"
        Me.Text = "Single Field Audit View"
        Me.pnlOKCancel.ResumeLayout(False)
        Me.pnlOKCancel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlAudit As System.Windows.Forms.Panel
    Friend WithEvents chkPerformID As System.Windows.Forms.CheckBox
    Friend WithEvents chkWithDescription As System.Windows.Forms.CheckBox
End Class
