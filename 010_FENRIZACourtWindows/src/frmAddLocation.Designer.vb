<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddLocation
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlpFields = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.chkAcceptsContainers = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tlpFields.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpFields
        '
        Me.tlpFields.ColumnCount = 2
        Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "Description:", .AutoSize = True}, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtDescription, 1, 0)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "Address 1:", .AutoSize = True}, 0, 1)
        Me.tlpFields.Controls.Add(Me.txtAddress1, 1, 1)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "Address 2:", .AutoSize = True}, 0, 2)
        Me.tlpFields.Controls.Add(Me.txtAddress2, 1, 2)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "City:", .AutoSize = True}, 0, 3)
        Me.tlpFields.Controls.Add(Me.txtCity, 1, 3)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "State:", .AutoSize = True}, 0, 4)
        Me.tlpFields.Controls.Add(Me.txtState, 1, 4)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "Zip:", .AutoSize = True}, 0, 5)
        Me.tlpFields.Controls.Add(Me.txtZip, 1, 5)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "How many:", .AutoSize = True}, 0, 6)
        Me.tlpFields.Controls.Add(Me.txtCount, 1, 6)
        Me.tlpFields.Controls.Add(Me.chkAcceptsContainers, 1, 7)
        Me.tlpFields.Location = New System.Drawing.Point(8, 8)
        Me.tlpFields.Name = "tlpFields"
        Me.tlpFields.RowCount = 8
        Me.tlpFields.Size = New System.Drawing.Size(330, 216)
        Me.tlpFields.TabIndex = 0
        Me.txtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescription.MaxLength = 255
        Me.txtAddress1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtState.Width = 40
        Me.txtState.MaxLength = 2
        Me.txtZip.Width = 90
        Me.txtCount.Width = 40
        Me.txtCount.Text = "1"
        Me.chkAcceptsContainers.AutoSize = True
        Me.chkAcceptsContainers.Text = "Accepts containers"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(182, 232)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(263, 232)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'frmAddLocation
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(346, 264)
        Me.Controls.Add(Me.tlpFields)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddLocation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Storage Location"
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents chkAcceptsContainers As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
