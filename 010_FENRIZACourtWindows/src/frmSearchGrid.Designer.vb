<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchGrid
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchGrid))
      Me.pnlButtons = New System.Windows.Forms.Panel
      Me.btnSearch = New System.Windows.Forms.Button
      Me.btnCancel = New System.Windows.Forms.Button
      Me.pnlBase2 = New System.Windows.Forms.Panel
      Me.fgQuestions = New C1.Win.C1FlexGrid.C1FlexGrid
      Me.pnlButtons.SuspendLayout()
      Me.pnlBase2.SuspendLayout()
      CType(Me.fgQuestions, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'pnlButtons
      '
      Me.pnlButtons.Controls.Add(Me.btnSearch)
      Me.pnlButtons.Controls.Add(Me.btnCancel)
      Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.pnlButtons.Location = New System.Drawing.Point(0, 365)
      Me.pnlButtons.Name = "pnlButtons"
      Me.pnlButtons.Size = New System.Drawing.Size(555, 38)
      Me.pnlButtons.TabIndex = 6
      '
      'btnSearch
      '
      Me.btnSearch.Location = New System.Drawing.Point(354, 6)
      Me.btnSearch.Name = "btnSearch"
      Me.btnSearch.Size = New System.Drawing.Size(108, 23)
      Me.btnSearch.TabIndex = 1
      Me.btnSearch.Text = "OK (Shift + Enter)"
      Me.btnSearch.UseVisualStyleBackColor = True
      '
      'btnCancel
      '
      Me.btnCancel.Location = New System.Drawing.Point(468, 6)
      Me.btnCancel.Name = "btnCancel"
      Me.btnCancel.Size = New System.Drawing.Size(75, 23)
      Me.btnCancel.TabIndex = 0
      Me.btnCancel.Text = "Cancel"
      Me.btnCancel.UseVisualStyleBackColor = True
      '
      'pnlBase2
      '
      Me.pnlBase2.Controls.Add(Me.fgQuestions)
      Me.pnlBase2.Controls.Add(Me.pnlButtons)
      Me.pnlBase2.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlBase2.Location = New System.Drawing.Point(0, 0)
      Me.pnlBase2.Name = "pnlBase2"
      Me.pnlBase2.Size = New System.Drawing.Size(555, 403)
      Me.pnlBase2.TabIndex = 7
      '
      'fgQuestions
      '
      Me.fgQuestions.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
      Me.fgQuestions.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
      Me.fgQuestions.AutoResize = True
      Me.fgQuestions.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
      Me.fgQuestions.ColumnInfo = resources.GetString("fgQuestions.ColumnInfo")
      Me.fgQuestions.Dock = System.Windows.Forms.DockStyle.Fill
      Me.fgQuestions.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
      Me.fgQuestions.ExtendLastCol = True
      Me.fgQuestions.Location = New System.Drawing.Point(0, 0)
      Me.fgQuestions.Name = "fgQuestions"
      Me.fgQuestions.Rows.Count = 2
      Me.fgQuestions.Rows.DefaultSize = 17
      Me.fgQuestions.Rows.MinSize = 21
      Me.fgQuestions.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
      Me.fgQuestions.Size = New System.Drawing.Size(555, 365)
      Me.fgQuestions.StyleInfo = resources.GetString("fgQuestions.StyleInfo")
      Me.fgQuestions.TabIndex = 7
      '
      'frmSearchGrid
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.AliceBlue
      Me.ClientSize = New System.Drawing.Size(555, 403)
      Me.Controls.Add(Me.pnlBase2)
      Me.Name = "frmSearchGrid"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.pnlButtons.ResumeLayout(False)
      Me.pnlBase2.ResumeLayout(False)
      CType(Me.fgQuestions, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlButtons As System.Windows.Forms.Panel
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnSearch As System.Windows.Forms.Button
  Friend WithEvents pnlBase2 As System.Windows.Forms.Panel
  Friend WithEvents fgQuestions As C1.Win.C1FlexGrid.C1FlexGrid

End Class
