<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FENRIZABusyIndicator
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.BusyIndicatorTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BusyIndicatorLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BusyIndicatorTimer
        '
        Me.BusyIndicatorTimer.Interval = 500
        '
        'BusyIndicatorLabel
        '
        Me.BusyIndicatorLabel.AutoSize = True
        Me.BusyIndicatorLabel.BackColor = System.Drawing.Color.Transparent
        Me.BusyIndicatorLabel.Font = New System.Drawing.Font("Stencil", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusyIndicatorLabel.ForeColor = System.Drawing.Color.Gray
        Me.BusyIndicatorLabel.Location = New System.Drawing.Point(46, 65)
        Me.BusyIndicatorLabel.Name = "BusyIndicatorLabel"
        Me.BusyIndicatorLabel.Size = New System.Drawing.Size(120, 29)
        Me.BusyIndicatorLabel.TabIndex = 0
        Me.BusyIndicatorLabel.Text = "Loading"
        Me.BusyIndicatorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BusyIndicatorLabel.Visible = False
        '
        'FENRIZABusyIndicator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.BusyIndicatorLabel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "FENRIZABusyIndicator"
        Me.Size = New System.Drawing.Size(214, 162)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BusyIndicatorTimer As System.Windows.Forms.Timer
    Friend WithEvents BusyIndicatorLabel As System.Windows.Forms.Label
End Class
