<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditAttorneyOtherInformation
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
        Me.lblAppointed = New System.Windows.Forms.Label()
        Me.dtAppointed = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblDeactivated = New System.Windows.Forms.Label()
        Me.dtDeactivated = New FENRIZA.GalsaLix.CourtDateBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblAppointed
        '
        Me.lblAppointed.AutoSize = True
        Me.lblAppointed.Location = New System.Drawing.Point(12, 15)
        Me.lblAppointed.Name = "lblAppointed"
        Me.lblAppointed.Text = "Appointed:"
        '
        'dtAppointed
        '
        Me.dtAppointed.Location = New System.Drawing.Point(110, 12)
        Me.dtAppointed.Name = "dtAppointed"
        Me.dtAppointed.Size = New System.Drawing.Size(130, 21)
        '
        'lblDeactivated
        '
        Me.lblDeactivated.AutoSize = True
        Me.lblDeactivated.Location = New System.Drawing.Point(12, 45)
        Me.lblDeactivated.Name = "lblDeactivated"
        Me.lblDeactivated.Text = "Deactivated:"
        '
        'dtDeactivated
        '
        Me.dtDeactivated.Location = New System.Drawing.Point(110, 42)
        Me.dtDeactivated.Name = "dtDeactivated"
        Me.dtDeactivated.Size = New System.Drawing.Size(130, 21)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(96, 80)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(177, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Text = "Cancel"
        '
        'frmEditAttorneyOtherInformation
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(264, 115)
        Me.Controls.Add(Me.lblAppointed)
        Me.Controls.Add(Me.dtAppointed)
        Me.Controls.Add(Me.lblDeactivated)
        Me.Controls.Add(Me.dtDeactivated)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditAttorneyOtherInformation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Attorney Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblAppointed As System.Windows.Forms.Label
    Friend WithEvents dtAppointed As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblDeactivated As System.Windows.Forms.Label
    Friend WithEvents dtDeactivated As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
