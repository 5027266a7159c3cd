<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMyNotifications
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
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.sc = New System.Windows.Forms.SplitContainer
    Me.sc.SuspendLayout()
    Me.SuspendLayout()
    '
    'sc
    '
    Me.sc.BackColor = System.Drawing.Color.AliceBlue
    Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
    Me.sc.Location = New System.Drawing.Point(0, 0)
    Me.sc.Name = "sc"
    Me.sc.Orientation = System.Windows.Forms.Orientation.Horizontal
    '
    'sc.Panel1
    '
    Me.sc.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
    Me.sc.Panel1.Padding = New System.Windows.Forms.Padding(1)
    '
    'sc.Panel2
    '
    Me.sc.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
    Me.sc.Panel2.Padding = New System.Windows.Forms.Padding(1)
    Me.sc.Size = New System.Drawing.Size(512, 348)
    Me.sc.SplitterDistance = 111
    Me.sc.TabIndex = 0
    '
    'ucMyNotifications
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.sc)
    Me.Name = "ucMyNotifications"
    Me.Size = New System.Drawing.Size(512, 348)
    Me.sc.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents sc As System.Windows.Forms.SplitContainer

End Class
