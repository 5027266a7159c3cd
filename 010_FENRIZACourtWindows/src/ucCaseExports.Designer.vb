<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseExports
	Inherits FENRIZA.DradaNo.FENRIZAUserControl

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			'instructing mine to clean up
			DisposeMyStuff()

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
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseExports))
		Me.pnlBase = New System.Windows.Forms.Panel
		Me.utcCaseExports = New Infragistics.Win.UltraWinTabControl.UltraTabControl
		Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
		Me.tsMain = New System.Windows.Forms.ToolStrip
		Me.btnAddRow = New System.Windows.Forms.ToolStripButton
		Me.btnDeleteRow = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton
		Me.pnlBase.SuspendLayout()
		CType(Me.utcCaseExports, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.utcCaseExports.SuspendLayout()
		Me.tsMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'pnlBase
		'
		Me.pnlBase.Controls.Add(Me.utcCaseExports)
		Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlBase.Location = New System.Drawing.Point(0, 25)
		Me.pnlBase.Name = "pnlBase"
		Me.pnlBase.Size = New System.Drawing.Size(150, 125)
		Me.pnlBase.TabIndex = 0
		'
		'utcCaseExports
		'
		Appearance1.BackColor = System.Drawing.Color.AliceBlue
		Me.utcCaseExports.ActiveTabAppearance = Appearance1
		Appearance2.BackColor = System.Drawing.Color.AliceBlue
		Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
		Appearance2.BackColorAlpha = Infragistics.Win.Alpha.Opaque
		Me.utcCaseExports.Appearance = Appearance2
		Me.utcCaseExports.Controls.Add(Me.UltraTabSharedControlsPage1)
		Me.utcCaseExports.Dock = System.Windows.Forms.DockStyle.Fill
		Me.utcCaseExports.Location = New System.Drawing.Point(0, 0)
		Me.utcCaseExports.Name = "utcCaseExports"
		Me.utcCaseExports.SharedControlsPage = Me.UltraTabSharedControlsPage1
		Me.utcCaseExports.Size = New System.Drawing.Size(150, 125)
		Me.utcCaseExports.TabIndex = 0
		Me.utcCaseExports.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2003
		'
		'UltraTabSharedControlsPage1
		'
		Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(2, 21)
		Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
		Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(146, 102)
		'
		'tsMain
		'
		Me.tsMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddRow, Me.btnDeleteRow, Me.ToolStripSeparator1, Me.btnPrint})
		Me.tsMain.Location = New System.Drawing.Point(0, 0)
		Me.tsMain.Name = "tsMain"
		Me.tsMain.Size = New System.Drawing.Size(150, 25)
		Me.tsMain.TabIndex = 1
		Me.tsMain.Text = "ToolStrip1"
		'
		'btnAddRow
		'
		Me.btnAddRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnAddRow.Image = My.Resources.Resources.Add_16
		Me.btnAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnAddRow.Name = "btnAddRow"
		Me.btnAddRow.Size = New System.Drawing.Size(23, 22)
		Me.btnAddRow.Text = "Add Export Record"
		'
		'btnDeleteRow
		'
		Me.btnDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btnDeleteRow.Image = My.Resources.Resources.Delete_16
		Me.btnDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnDeleteRow.Name = "btnDeleteRow"
		Me.btnDeleteRow.Size = New System.Drawing.Size(23, 22)
		Me.btnDeleteRow.Text = "Delete Export Record"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
		'
		'btnPrint
		'
		Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.btnPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
		Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
		Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btnPrint.Name = "btnPrint"
		Me.btnPrint.Size = New System.Drawing.Size(45, 22)
		Me.btnPrint.Text = "Print"
		'
		'ucCaseExports
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.pnlBase)
		Me.Controls.Add(Me.tsMain)
		Me.Name = "ucCaseExports"
		Me.pnlBase.ResumeLayout(False)
		CType(Me.utcCaseExports, System.ComponentModel.ISupportInitialize).EndInit()
		Me.utcCaseExports.ResumeLayout(False)
		Me.tsMain.ResumeLayout(False)
		Me.tsMain.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents pnlBase As System.Windows.Forms.Panel
	Friend WithEvents utcCaseExports As Infragistics.Win.UltraWinTabControl.UltraTabControl
	Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
	Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
	Friend WithEvents btnAddRow As System.Windows.Forms.ToolStripButton
	Friend WithEvents btnDeleteRow As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton

End Class
