<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenBatch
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpenBatch))
		Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
		CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'fg
		'
		Me.fg.AllowEditing = False
		Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
		Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
		Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fg.ExtendLastCol = True
		Me.fg.Location = New System.Drawing.Point(0, 0)
		Me.fg.Name = "fg"
		Me.fg.Rows.Count = 5
		Me.fg.Rows.DefaultSize = 17
		Me.fg.Rows.MinSize = 18
		Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.fg.Size = New System.Drawing.Size(715, 266)
		Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
		Me.fg.TabIndex = 3
		'
		'frmOpenBatch
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(715, 266)
		Me.Controls.Add(Me.fg)
		Me.Name = "frmOpenBatch"
		Me.Text = "frmOpenBatch"
		CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
       Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
End Class
