<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowCalendar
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
    Me.ucCalendar = New CourtControls.ucCalendar
    Me.SuspendLayout()
    '
    'ucCalendar
    '
    Me.ucCalendar.BackColor = System.Drawing.Color.Gainsboro
    Me.ucCalendar.DayBackColor = System.Drawing.Color.Silver
    Me.ucCalendar.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ucCalendar.Location = New System.Drawing.Point(0, 0)
    Me.ucCalendar.Name = "ucCalendar"
    Me.ucCalendar.Size = New System.Drawing.Size(407, 535)
    Me.ucCalendar.TabIndex = 0
    Me.ucCalendar.Title = "Select Date"
    '
    'frmShowCalendar
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Gainsboro
    Me.ClientSize = New System.Drawing.Size(407, 535)
    Me.Controls.Add(Me.ucCalendar)
    Me.MaximizeBox = False
    Me.Name = "frmShowCalendar"
    Me.ShowIcon = False
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ucCalendar As CourtControls.ucCalendar
End Class
