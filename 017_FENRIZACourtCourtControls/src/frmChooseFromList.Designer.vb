<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChooseFromList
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
        Me.lblListViewCaption = New System.Windows.Forms.Label()
        Me.ListViewChoices = New System.Windows.Forms.ListView()
        Me.Column00 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Column01 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblListViewCaption
        '
        Me.lblListViewCaption.AutoSize = True
        Me.lblListViewCaption.Location = New System.Drawing.Point(13, 22)
        Me.lblListViewCaption.Name = "lblListViewCaption"
        Me.lblListViewCaption.Size = New System.Drawing.Size(92, 13)
        Me.lblListViewCaption.TabIndex = 2
        Me.lblListViewCaption.Text = "lblListViewCaption"
        '
        'ListViewChoices
        '
        Me.ListViewChoices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Column00, Me.Column01})
        Me.ListViewChoices.FullRowSelect = True
        Me.ListViewChoices.GridLines = True
        Me.ListViewChoices.HideSelection = False
        Me.ListViewChoices.Location = New System.Drawing.Point(16, 38)
        Me.ListViewChoices.MultiSelect = False
        Me.ListViewChoices.Name = "ListViewChoices"
        Me.ListViewChoices.Size = New System.Drawing.Size(490, 416)
        Me.ListViewChoices.TabIndex = 0
        Me.ListViewChoices.UseCompatibleStateImageBehavior = False
        Me.ListViewChoices.View = System.Windows.Forms.View.Details
        '
        'Column00
        '
        Me.Column00.Text = "Column00"
        Me.Column00.Width = 150
        '
        'Column01
        '
        Me.Column01.Text = "Column02"
        Me.Column01.Width = 335
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(431, 460)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmChoseFromList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(531, 491)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.ListViewChoices)
        Me.Controls.Add(Me.lblListViewCaption)
        Me.MinimizeBox = False
        Me.Name = "frmChoseFromList"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCourtCodeChooser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblListViewCaption As System.Windows.Forms.Label
    Friend WithEvents ListViewChoices As System.Windows.Forms.ListView
    Friend WithEvents Column00 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Column01 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
