<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditReopens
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
        Me.lvReopens = New System.Windows.Forms.ListView()
        Me.colReopenDate = New System.Windows.Forms.ColumnHeader()
        Me.colReason = New System.Windows.Forms.ColumnHeader()
        Me.colCloseDate = New System.Windows.Forms.ColumnHeader()
        Me.lblReason = New System.Windows.Forms.Label()
        Me.luReason = New FENRIZA.Court.CourtControls.LookupComboBox()
        Me.lblReopen = New System.Windows.Forms.Label()
        Me.dtReopen = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblClose = New System.Windows.Forms.Label()
        Me.dtClose = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvReopens
        '
        Me.lvReopens.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colReopenDate, Me.colReason, Me.colCloseDate})
        Me.lvReopens.FullRowSelect = True
        Me.lvReopens.HideSelection = False
        Me.lvReopens.Location = New System.Drawing.Point(12, 12)
        Me.lvReopens.MultiSelect = False
        Me.lvReopens.Name = "lvReopens"
        Me.lvReopens.Size = New System.Drawing.Size(420, 130)
        Me.lvReopens.View = System.Windows.Forms.View.Details
        '
        'colReopenDate
        '
        Me.colReopenDate.Text = "Re-Opened"
        Me.colReopenDate.Width = 100
        '
        'colReason
        '
        Me.colReason.Text = "Reason"
        Me.colReason.Width = 200
        '
        'colCloseDate
        '
        Me.colCloseDate.Text = "Closed"
        Me.colCloseDate.Width = 100
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(12, 155)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Text = "Reason:"
        '
        'luReason
        '
        Me.luReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.CodeDescription
        Me.luReason.Location = New System.Drawing.Point(100, 152)
        Me.luReason.LookupGroup = "ReopenReason"
        Me.luReason.Name = "luReason"
        Me.luReason.Size = New System.Drawing.Size(332, 21)
        '
        'lblReopen
        '
        Me.lblReopen.AutoSize = True
        Me.lblReopen.Location = New System.Drawing.Point(12, 185)
        Me.lblReopen.Name = "lblReopen"
        Me.lblReopen.Text = "Re-Open Date:"
        '
        'dtReopen
        '
        Me.dtReopen.Location = New System.Drawing.Point(100, 182)
        Me.dtReopen.Name = "dtReopen"
        Me.dtReopen.Size = New System.Drawing.Size(130, 21)
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.Location = New System.Drawing.Point(12, 215)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Text = "Close Date:"
        '
        'dtClose
        '
        Me.dtClose.Location = New System.Drawing.Point(100, 212)
        Me.dtClose.Name = "dtClose"
        Me.dtClose.Size = New System.Drawing.Size(130, 21)
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(12, 245)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Text = "Comment:"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(100, 242)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(332, 60)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(276, 312)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(357, 312)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        '
        'frmEditReopens
        '
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(444, 347)
        Me.Controls.Add(Me.lvReopens)
        Me.Controls.Add(Me.lblReason)
        Me.Controls.Add(Me.luReason)
        Me.Controls.Add(Me.lblReopen)
        Me.Controls.Add(Me.dtReopen)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.dtClose)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditReopens"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Re-Opens"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lvReopens As System.Windows.Forms.ListView
    Friend WithEvents colReopenDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReason As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCloseDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents luReason As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents lblReopen As System.Windows.Forms.Label
    Friend WithEvents dtReopen As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents dtClose As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
