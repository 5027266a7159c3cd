<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddContainer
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
        Me.cboContainerType = New System.Windows.Forms.ComboBox()
        Me.txtMaxNumber = New System.Windows.Forms.TextBox()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.chkAcceptsStorageItems = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tlpFields.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpFields
        '
        Me.tlpFields.ColumnCount = 2
        Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "Description:", .AutoSize = True}, 0, 0)
        Me.tlpFields.Controls.Add(Me.txtDescription, 1, 0)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "Type:", .AutoSize = True}, 0, 1)
        Me.tlpFields.Controls.Add(Me.cboContainerType, 1, 1)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "Max items (0 = any):", .AutoSize = True}, 0, 2)
        Me.tlpFields.Controls.Add(Me.txtMaxNumber, 1, 2)
        Me.tlpFields.Controls.Add(New System.Windows.Forms.Label With {.Text = "How many:", .AutoSize = True}, 0, 3)
        Me.tlpFields.Controls.Add(Me.txtCount, 1, 3)
        Me.tlpFields.Controls.Add(Me.chkAcceptsStorageItems, 1, 4)
        Me.tlpFields.Location = New System.Drawing.Point(8, 8)
        Me.tlpFields.Name = "tlpFields"
        Me.tlpFields.RowCount = 5
        Me.tlpFields.Size = New System.Drawing.Size(330, 140)
        Me.tlpFields.TabIndex = 0
        Me.txtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescription.MaxLength = 255
        Me.cboContainerType.Items.AddRange(New Object() {"Box", "Bag", "Bin", "Envelope", "Shelf", "Cabinet", "Drawer"})
        Me.cboContainerType.Text = "Box"
        Me.txtMaxNumber.Width = 60
        Me.txtMaxNumber.Text = "0"
        Me.txtCount.Width = 40
        Me.txtCount.Text = "1"
        Me.chkAcceptsStorageItems.AutoSize = True
        Me.chkAcceptsStorageItems.Checked = True
        Me.chkAcceptsStorageItems.Text = "Accepts storage items"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(182, 156)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(263, 156)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'frmAddContainer
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(346, 188)
        Me.Controls.Add(Me.tlpFields)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddContainer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Storage Container"
        Me.tlpFields.ResumeLayout(False)
        Me.tlpFields.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlpFields As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cboContainerType As System.Windows.Forms.ComboBox
    Friend WithEvents txtMaxNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents chkAcceptsStorageItems As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
