<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaseListPartyLocks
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
        Me.lvLocks = New System.Windows.Forms.ListView()
        Me.btnRelease = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvLocks
        '
        Me.lvLocks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvLocks.CheckBoxes = True
        Me.lvLocks.Columns.Add("Case Number", 150)
        Me.lvLocks.Columns.Add("In Use By", 150)
        Me.lvLocks.FullRowSelect = True
        Me.lvLocks.Location = New System.Drawing.Point(8, 8)
        Me.lvLocks.Name = "lvLocks"
        Me.lvLocks.Size = New System.Drawing.Size(330, 200)
        Me.lvLocks.TabIndex = 0
        Me.lvLocks.View = System.Windows.Forms.View.Details
        '
        'btnRelease
        '
        Me.btnRelease.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelease.Location = New System.Drawing.Point(157, 216)
        Me.btnRelease.Name = "btnRelease"
        Me.btnRelease.Size = New System.Drawing.Size(100, 23)
        Me.btnRelease.TabIndex = 1
        Me.btnRelease.Text = "Release Cases"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(263, 216)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        '
        'frmCaseListPartyLocks
        '
        Me.AcceptButton = Me.btnRelease
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(346, 248)
        Me.Controls.Add(Me.lvLocks)
        Me.Controls.Add(Me.btnRelease)
        Me.Controls.Add(Me.btnClose)
        Me.MinimizeBox = False
        Me.Name = "frmCaseListPartyLocks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Release Cases In Use"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lvLocks As System.Windows.Forms.ListView
    Friend WithEvents btnRelease As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
