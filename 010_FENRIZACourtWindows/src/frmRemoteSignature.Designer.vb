<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemoteSignature
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemoteSignature))
        Me.chkApplyToAll = New System.Windows.Forms.CheckBox
        Me.lblExpectedSignature = New System.Windows.Forms.Label
        Me.btnClear = New System.Windows.Forms.Button
        Me.picSignature = New System.Windows.Forms.PictureBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tmrCheckWS = New System.Windows.Forms.Timer(Me.components)
        Me.lblWaitingForSignature = New System.Windows.Forms.Label
        Me.lblCode = New System.Windows.Forms.Label
        CType(Me.picSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkApplyToAll
        '
        Me.chkApplyToAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkApplyToAll.AutoSize = True
        Me.chkApplyToAll.Checked = True
        Me.chkApplyToAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplyToAll.Location = New System.Drawing.Point(218, 194)
        Me.chkApplyToAll.Name = "chkApplyToAll"
        Me.chkApplyToAll.Size = New System.Drawing.Size(82, 17)
        Me.chkApplyToAll.TabIndex = 21
        Me.chkApplyToAll.Text = "Apply To All"
        Me.chkApplyToAll.UseVisualStyleBackColor = True
        Me.chkApplyToAll.Visible = False
        '
        'lblExpectedSignature
        '
        Me.lblExpectedSignature.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpectedSignature.Location = New System.Drawing.Point(12, 134)
        Me.lblExpectedSignature.Name = "lblExpectedSignature"
        Me.lblExpectedSignature.Size = New System.Drawing.Size(509, 27)
        Me.lblExpectedSignature.TabIndex = 20
        Me.lblExpectedSignature.Text = "Harvey Wallbanger"
        Me.lblExpectedSignature.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Location = New System.Drawing.Point(52, 190)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 19
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'picSignature
        '
        Me.picSignature.BackColor = System.Drawing.Color.White
        Me.picSignature.Location = New System.Drawing.Point(16, 12)
        Me.picSignature.Name = "picSignature"
        Me.picSignature.Size = New System.Drawing.Size(505, 114)
        Me.picSignature.TabIndex = 24
        Me.picSignature.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(354, 190)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 17
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(447, 190)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tmrCheckWS
        '
        Me.tmrCheckWS.Interval = 1000
        '
        'lblWaitingForSignature
        '
        Me.lblWaitingForSignature.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblWaitingForSignature.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaitingForSignature.Location = New System.Drawing.Point(12, 157)
        Me.lblWaitingForSignature.Name = "lblWaitingForSignature"
        Me.lblWaitingForSignature.Size = New System.Drawing.Size(336, 27)
        Me.lblWaitingForSignature.TabIndex = 23
        Me.lblWaitingForSignature.Text = "Waiting For Signature..."
        Me.lblWaitingForSignature.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCode
        '
        Me.lblCode.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCode.Location = New System.Drawing.Point(354, 157)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(167, 27)
        Me.lblCode.TabIndex = 25
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRemoteSignature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(534, 227)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.picSignature)
        Me.Controls.Add(Me.lblWaitingForSignature)
        Me.Controls.Add(Me.chkApplyToAll)
        Me.Controls.Add(Me.lblExpectedSignature)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRemoteSignature"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Remote Signature"
        CType(Me.picSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkApplyToAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblExpectedSignature As System.Windows.Forms.Label
    Public WithEvents btnClear As System.Windows.Forms.Button
    Public WithEvents btnOk As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tmrCheckWS As System.Windows.Forms.Timer
    Friend WithEvents picSignature As System.Windows.Forms.PictureBox
    Friend WithEvents lblWaitingForSignature As System.Windows.Forms.Label
    Friend WithEvents lblCode As System.Windows.Forms.Label
End Class
