<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DoubleLabel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.FirstLine = New System.Windows.Forms.Label()
        Me.SecondLine = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'FirstLine
        '
        Me.FirstLine.AutoSize = True
        Me.FirstLine.Location = New System.Drawing.Point(0, 0)
        Me.FirstLine.Name = "FirstLine"
        Me.FirstLine.Size = New System.Drawing.Size(35, 13)
        Me.FirstLine.TabIndex = 0
        Me.FirstLine.Text = "label1"
        '
        'SecondLine
        '
        Me.SecondLine.AutoSize = True
        Me.SecondLine.Location = New System.Drawing.Point(0, 22)
        Me.SecondLine.Name = "SecondLine"
        Me.SecondLine.Size = New System.Drawing.Size(35, 13)
        Me.SecondLine.TabIndex = 1
        Me.SecondLine.Text = "label2"
        '
        'DoubleLabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.SecondLine)
        Me.Controls.Add(Me.FirstLine)
        Me.Name = "DoubleLabel"
        Me.Size = New System.Drawing.Size(264, 44)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents FirstLine As System.Windows.Forms.Label
    Public WithEvents SecondLine As System.Windows.Forms.Label

End Class
