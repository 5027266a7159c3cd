<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestitutionVictim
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRestitutionVictim))
        Me.cboVictimTypes = New System.Windows.Forms.ComboBox()
        Me.cboVictims = New System.Windows.Forms.ComboBox()
        Me.lblVictimType = New System.Windows.Forms.Label()
        Me.lblVictim = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblVicitimAddress = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboVictimTypes
        '
        Me.cboVictimTypes.DisplayMember = "Description"
        Me.cboVictimTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVictimTypes.FormattingEnabled = True
        Me.cboVictimTypes.Location = New System.Drawing.Point(85, 16)
        Me.cboVictimTypes.Name = "cboVictimTypes"
        Me.cboVictimTypes.Size = New System.Drawing.Size(194, 21)
        Me.cboVictimTypes.TabIndex = 0
        Me.cboVictimTypes.ValueMember = "Code"
        '
        'cboVictims
        '
        Me.cboVictims.DisplayMember = "DisplayName"
        Me.cboVictims.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVictims.FormattingEnabled = True
        Me.cboVictims.Location = New System.Drawing.Point(85, 53)
        Me.cboVictims.Name = "cboVictims"
        Me.cboVictims.Size = New System.Drawing.Size(194, 21)
        Me.cboVictims.TabIndex = 1
        Me.cboVictims.ValueMember = "PartyID"
        '
        'lblVictimType
        '
        Me.lblVictimType.AutoSize = True
        Me.lblVictimType.Location = New System.Drawing.Point(17, 19)
        Me.lblVictimType.Name = "lblVictimType"
        Me.lblVictimType.Size = New System.Drawing.Size(62, 13)
        Me.lblVictimType.TabIndex = 2
        Me.lblVictimType.Text = "Victim Type"
        '
        'lblVictim
        '
        Me.lblVictim.AutoSize = True
        Me.lblVictim.Location = New System.Drawing.Point(44, 56)
        Me.lblVictim.Name = "lblVictim"
        Me.lblVictim.Size = New System.Drawing.Size(35, 13)
        Me.lblVictim.TabIndex = 3
        Me.lblVictim.Text = "Victim"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(122, 234)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(203, 234)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(34, 87)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(45, 13)
        Me.lblAddress.TabIndex = 7
        Me.lblAddress.Text = "Address"
        '
        'lblVicitimAddress
        '
        Me.lblVicitimAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblVicitimAddress.Location = New System.Drawing.Point(85, 87)
        Me.lblVicitimAddress.Name = "lblVicitimAddress"
        Me.lblVicitimAddress.Size = New System.Drawing.Size(194, 79)
        Me.lblVicitimAddress.TabIndex = 8
        Me.lblVicitimAddress.Text = "NO ADDRESS"
        '
        'frmRestitutionVictim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(290, 269)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblVicitimAddress)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblVictim)
        Me.Controls.Add(Me.lblVictimType)
        Me.Controls.Add(Me.cboVictims)
        Me.Controls.Add(Me.cboVictimTypes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRestitutionVictim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Restitution Victim"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboVictimTypes As System.Windows.Forms.ComboBox
    Friend WithEvents cboVictims As System.Windows.Forms.ComboBox
    Friend WithEvents lblVictimType As System.Windows.Forms.Label
    Friend WithEvents lblVictim As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblVicitimAddress As System.Windows.Forms.Label

End Class
