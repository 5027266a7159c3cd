<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateFees
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvFees = New System.Windows.Forms.DataGridView()
        Me.colFee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAssessed = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWaived = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOutstanding = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDueDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.dgvFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvFees
        '
        Me.dgvFees.AllowUserToAddRows = False
        Me.dgvFees.AllowUserToDeleteRows = False
        Me.dgvFees.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFees.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFee, Me.colAssessed, Me.colTotal, Me.colPaid, Me.colWaived, Me.colOutstanding, Me.colDueDate})
        Me.dgvFees.Location = New System.Drawing.Point(12, 12)
        Me.dgvFees.Name = "dgvFees"
        Me.dgvFees.RowHeadersVisible = False
        Me.dgvFees.Size = New System.Drawing.Size(760, 300)
        '
        'colFee
        '
        Me.colFee.HeaderText = "Fee"
        Me.colFee.ReadOnly = True
        Me.colFee.Width = 250
        '
        'colAssessed
        '
        Me.colAssessed.HeaderText = "Assessed"
        Me.colAssessed.Width = 65
        '
        'colTotal
        '
        Me.colTotal.HeaderText = "Total"
        Me.colTotal.Width = 80
        '
        'colPaid
        '
        Me.colPaid.HeaderText = "Paid"
        Me.colPaid.ReadOnly = True
        Me.colPaid.Width = 80
        '
        'colWaived
        '
        Me.colWaived.HeaderText = "Waived"
        Me.colWaived.ReadOnly = True
        Me.colWaived.Width = 80
        '
        'colOutstanding
        '
        Me.colOutstanding.HeaderText = "Outstanding"
        Me.colOutstanding.ReadOnly = True
        Me.colOutstanding.Width = 85
        '
        'colDueDate
        '
        Me.colDueDate.HeaderText = "Due Date"
        Me.colDueDate.Width = 90
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(616, 322)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(697, 322)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        '
        'frmUpdateFees
        '
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(784, 357)
        Me.Controls.Add(Me.dgvFees)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.MinimizeBox = False
        Me.Name = "frmUpdateFees"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Update Fees"
        CType(Me.dgvFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dgvFees As System.Windows.Forms.DataGridView
    Friend WithEvents colFee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAssessed As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWaived As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOutstanding As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDueDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
