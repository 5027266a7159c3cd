<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMyCases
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMyCases))
    Me.pnlCases = New System.Windows.Forms.Panel()
    Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
    Me.pnlCases.SuspendLayout()
    CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'pnlCases
    '
    Me.pnlCases.AutoScroll = True
    Me.pnlCases.Controls.Add(Me.fg)
    Me.pnlCases.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlCases.Location = New System.Drawing.Point(2, 2)
    Me.pnlCases.Name = "pnlCases"
    Me.pnlCases.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
    Me.pnlCases.Size = New System.Drawing.Size(493, 271)
    Me.pnlCases.TabIndex = 1
    '
    'fg
    '
    Me.fg.BackColor = System.Drawing.Color.AliceBlue
    Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
    Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
    Me.fg.Cursor = System.Windows.Forms.Cursors.Hand
    Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
    Me.fg.ExtendLastCol = True
    Me.fg.Location = New System.Drawing.Point(0, 4)
    Me.fg.Name = "fg"
    Me.fg.Rows.Count = 10
    Me.fg.Rows.DefaultSize = 17
    Me.fg.Rows.Fixed = 0
    Me.fg.Rows.MinSize = 20
    Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
    Me.fg.Size = New System.Drawing.Size(493, 267)
    Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
    Me.fg.TabIndex = 0
    '
    'ucMyCases
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.Controls.Add(Me.pnlCases)
    Me.Name = "ucMyCases"
    Me.Padding = New System.Windows.Forms.Padding(2)
    Me.Size = New System.Drawing.Size(497, 275)
    Me.pnlCases.ResumeLayout(False)
    CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlCases As System.Windows.Forms.Panel
  Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid

End Class
