<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBusyProgress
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
        Me.lblBusy = New System.Windows.Forms.Label()
        Me.pbBusy = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblBusy
        '
        Me.lblBusy.Location = New System.Drawing.Point(12, 12)
        Me.lblBusy.Name = "lblBusy"
        Me.lblBusy.Size = New System.Drawing.Size(296, 20)
        Me.lblBusy.Text = "Please wait..."
        '
        'pbBusy
        '
        Me.pbBusy.Location = New System.Drawing.Point(12, 38)
        Me.pbBusy.MarqueeAnimationSpeed = 30
        Me.pbBusy.Name = "pbBusy"
        Me.pbBusy.Size = New System.Drawing.Size(296, 20)
        Me.pbBusy.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'frmBusyProgress
        '
        Me.ClientSize = New System.Drawing.Size(320, 72)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblBusy)
        Me.Controls.Add(Me.pbBusy)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmBusyProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Working"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblBusy As System.Windows.Forms.Label
    Friend WithEvents pbBusy As System.Windows.Forms.ProgressBar
End Class
