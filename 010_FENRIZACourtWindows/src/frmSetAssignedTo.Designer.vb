<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetAssignedTo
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.btnClearAssignedTo = New System.Windows.Forms.Button()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.btnEditAssignedToParty = New System.Windows.Forms.Button()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.txtAssignedToZip = New System.Windows.Forms.TextBox()
        Me.lblCityStateZip = New System.Windows.Forms.Label()
        Me.txtAssignedToState = New System.Windows.Forms.TextBox()
        Me.btnSearchAssignedToParty = New System.Windows.Forms.Button()
        Me.txtAssignedToCity = New System.Windows.Forms.TextBox()
        Me.txtAssignedToName = New System.Windows.Forms.TextBox()
        Me.txtAssignedToAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAssignedToAddress1 = New System.Windows.Forms.TextBox()
        Me.pnlOKCancel = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlOKCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(3, 7)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 27
        Me.lblName.Text = "Name"
        '
        'btnClearAssignedTo
        '
        Me.btnClearAssignedTo.Location = New System.Drawing.Point(405, 65)
        Me.btnClearAssignedTo.Name = "btnClearAssignedTo"
        Me.btnClearAssignedTo.Size = New System.Drawing.Size(75, 23)
        Me.btnClearAssignedTo.TabIndex = 39
        Me.btnClearAssignedTo.TabStop = False
        Me.btnClearAssignedTo.Text = "Clear"
        Me.btnClearAssignedTo.UseVisualStyleBackColor = True
        '
        'lblAddress1
        '
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.Location = New System.Drawing.Point(3, 30)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(51, 13)
        Me.lblAddress1.TabIndex = 28
        Me.lblAddress1.Text = "Address1"
        '
        'btnEditAssignedToParty
        '
        Me.btnEditAssignedToParty.Location = New System.Drawing.Point(405, 36)
        Me.btnEditAssignedToParty.Name = "btnEditAssignedToParty"
        Me.btnEditAssignedToParty.Size = New System.Drawing.Size(75, 23)
        Me.btnEditAssignedToParty.TabIndex = 37
        Me.btnEditAssignedToParty.TabStop = False
        Me.btnEditAssignedToParty.Text = "Edit Party"
        Me.btnEditAssignedToParty.UseVisualStyleBackColor = True
        '
        'lblAddress2
        '
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.Location = New System.Drawing.Point(3, 53)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(51, 13)
        Me.lblAddress2.TabIndex = 31
        Me.lblAddress2.Text = "Address2"
        '
        'txtAssignedToZip
        '
        Me.txtAssignedToZip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssignedToZip.Location = New System.Drawing.Point(295, 72)
        Me.txtAssignedToZip.Name = "txtAssignedToZip"
        Me.txtAssignedToZip.ReadOnly = True
        Me.txtAssignedToZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedToZip.Size = New System.Drawing.Size(100, 20)
        Me.txtAssignedToZip.TabIndex = 36
        '
        'lblCityStateZip
        '
        Me.lblCityStateZip.AutoSize = True
        Me.lblCityStateZip.Location = New System.Drawing.Point(3, 76)
        Me.lblCityStateZip.Name = "lblCityStateZip"
        Me.lblCityStateZip.Size = New System.Drawing.Size(59, 13)
        Me.lblCityStateZip.TabIndex = 33
        Me.lblCityStateZip.Text = "City/St/Zip"
        '
        'txtAssignedToState
        '
        Me.txtAssignedToState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssignedToState.Location = New System.Drawing.Point(250, 72)
        Me.txtAssignedToState.Name = "txtAssignedToState"
        Me.txtAssignedToState.ReadOnly = True
        Me.txtAssignedToState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedToState.Size = New System.Drawing.Size(40, 20)
        Me.txtAssignedToState.TabIndex = 35
        '
        'btnSearchAssignedToParty
        '
        Me.btnSearchAssignedToParty.Location = New System.Drawing.Point(405, 7)
        Me.btnSearchAssignedToParty.Name = "btnSearchAssignedToParty"
        Me.btnSearchAssignedToParty.Size = New System.Drawing.Size(75, 23)
        Me.btnSearchAssignedToParty.TabIndex = 38
        Me.btnSearchAssignedToParty.TabStop = False
        Me.btnSearchAssignedToParty.Text = "Search"
        Me.btnSearchAssignedToParty.UseVisualStyleBackColor = True
        '
        'txtAssignedToCity
        '
        Me.txtAssignedToCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssignedToCity.Location = New System.Drawing.Point(70, 72)
        Me.txtAssignedToCity.Name = "txtAssignedToCity"
        Me.txtAssignedToCity.ReadOnly = True
        Me.txtAssignedToCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedToCity.Size = New System.Drawing.Size(175, 20)
        Me.txtAssignedToCity.TabIndex = 34
        '
        'txtAssignedToName
        '
        Me.txtAssignedToName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssignedToName.Location = New System.Drawing.Point(70, 3)
        Me.txtAssignedToName.Name = "txtAssignedToName"
        Me.txtAssignedToName.ReadOnly = True
        Me.txtAssignedToName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedToName.Size = New System.Drawing.Size(325, 20)
        Me.txtAssignedToName.TabIndex = 29
        '
        'txtAssignedToAddress2
        '
        Me.txtAssignedToAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssignedToAddress2.Location = New System.Drawing.Point(70, 49)
        Me.txtAssignedToAddress2.Name = "txtAssignedToAddress2"
        Me.txtAssignedToAddress2.ReadOnly = True
        Me.txtAssignedToAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedToAddress2.Size = New System.Drawing.Size(325, 20)
        Me.txtAssignedToAddress2.TabIndex = 32
        '
        'txtAssignedToAddress1
        '
        Me.txtAssignedToAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssignedToAddress1.Location = New System.Drawing.Point(70, 26)
        Me.txtAssignedToAddress1.Name = "txtAssignedToAddress1"
        Me.txtAssignedToAddress1.ReadOnly = True
        Me.txtAssignedToAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedToAddress1.Size = New System.Drawing.Size(325, 20)
        Me.txtAssignedToAddress1.TabIndex = 30
        '
        'pnlOKCancel
        '
        Me.pnlOKCancel.Controls.Add(Me.btnCancel)
        Me.pnlOKCancel.Controls.Add(Me.btnOK)
        Me.pnlOKCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOKCancel.Location = New System.Drawing.Point(0, 94)
        Me.pnlOKCancel.Name = "pnlOKCancel"
        Me.pnlOKCancel.Size = New System.Drawing.Size(492, 36)
        Me.pnlOKCancel.TabIndex = 40
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(405, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 41
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(324, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 40
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmSetAssignedTo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(492, 130)
        Me.Controls.Add(Me.pnlOKCancel)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.btnClearAssignedTo)
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.btnEditAssignedToParty)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.txtAssignedToZip)
        Me.Controls.Add(Me.lblCityStateZip)
        Me.Controls.Add(Me.txtAssignedToState)
        Me.Controls.Add(Me.btnSearchAssignedToParty)
        Me.Controls.Add(Me.txtAssignedToCity)
        Me.Controls.Add(Me.txtAssignedToName)
        Me.Controls.Add(Me.txtAssignedToAddress2)
        Me.Controls.Add(Me.txtAssignedToAddress1)
        Me.Name = "frmSetAssignedTo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bond Assigned To"
        Me.pnlOKCancel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnClearAssignedTo As System.Windows.Forms.Button
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents btnEditAssignedToParty As System.Windows.Forms.Button
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtAssignedToZip As System.Windows.Forms.TextBox
    Friend WithEvents lblCityStateZip As System.Windows.Forms.Label
    Friend WithEvents txtAssignedToState As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchAssignedToParty As System.Windows.Forms.Button
    Friend WithEvents txtAssignedToCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAssignedToName As System.Windows.Forms.TextBox
    Friend WithEvents txtAssignedToAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAssignedToAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
