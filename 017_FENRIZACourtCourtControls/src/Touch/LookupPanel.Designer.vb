Namespace Touch
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookupPanel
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
    Me.pnlMain = New System.Windows.Forms.Panel
    Me.pnlButtons = New System.Windows.Forms.Panel
    Me.lstItems = New System.Windows.Forms.ListBox
    Me.cmdOther = New FENRIZA.Court.CourtControls.Touch.GlassButton
    Me.lblTitle = New System.Windows.Forms.Label
    Me.pnlMain.SuspendLayout()
    Me.pnlButtons.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlMain
    '
    Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
    Me.pnlMain.Controls.Add(Me.pnlButtons)
    Me.pnlMain.Controls.Add(Me.lblTitle)
    Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlMain.Location = New System.Drawing.Point(1, 1)
    Me.pnlMain.Name = "pnlMain"
    Me.pnlMain.Size = New System.Drawing.Size(135, 157)
    Me.pnlMain.TabIndex = 0
    '
    'pnlButtons
    '
    Me.pnlButtons.Controls.Add(Me.lstItems)
    Me.pnlButtons.Controls.Add(Me.cmdOther)
    Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlButtons.Location = New System.Drawing.Point(0, 19)
    Me.pnlButtons.Name = "pnlButtons"
    Me.pnlButtons.Size = New System.Drawing.Size(135, 138)
    Me.pnlButtons.TabIndex = 1
    '
    'lstItems
    '
    Me.lstItems.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lstItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lstItems.FormattingEnabled = True
    Me.lstItems.ItemHeight = 16
    Me.lstItems.Location = New System.Drawing.Point(6, 5)
    Me.lstItems.Name = "lstItems"
    Me.lstItems.Size = New System.Drawing.Size(123, 116)
    Me.lstItems.TabIndex = 206
    Me.lstItems.Visible = False
    '
    'cmdOther
    '
    Me.cmdOther.Anchor = System.Windows.Forms.AnchorStyles.Bottom
    Me.cmdOther.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
    Me.cmdOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdOther.ForeColor = System.Drawing.Color.Black
    Me.cmdOther.Image = My.Resources.Resources.blank_16
    Me.cmdOther.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.cmdOther.InnerBorderColor = System.Drawing.Color.DarkSlateGray
    Me.cmdOther.Location = New System.Drawing.Point(5, 73)
    Me.cmdOther.Name = "cmdOther"
    Me.cmdOther.Size = New System.Drawing.Size(125, 55)
    Me.cmdOther.TabIndex = 205
    Me.cmdOther.Text = "OTHER"
    '
    'lblTitle
    '
    Me.lblTitle.AutoEllipsis = True
    Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblTitle.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
    Me.lblTitle.ForeColor = System.Drawing.Color.Black
    Me.lblTitle.Location = New System.Drawing.Point(0, 0)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(135, 19)
    Me.lblTitle.TabIndex = 0
    Me.lblTitle.Text = "Title"
    Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LookupPanel
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
    Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Controls.Add(Me.pnlMain)
    Me.Name = "LookupPanel"
    Me.Padding = New System.Windows.Forms.Padding(1)
    Me.Size = New System.Drawing.Size(137, 159)
    Me.pnlMain.ResumeLayout(False)
    Me.pnlButtons.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Private WithEvents lblTitle As System.Windows.Forms.Label
  Friend WithEvents cmdOther As FENRIZA.Court.CourtControls.Touch.GlassButton
  Friend WithEvents pnlMain As System.Windows.Forms.Panel
  Friend WithEvents pnlButtons As System.Windows.Forms.Panel
  Friend WithEvents lstItems As System.Windows.Forms.ListBox

End Class
End Namespace
