<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCitations
	Inherits DradaNo.FENRIZABaseCollectionUC

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Control Designer
	Private components As System.ComponentModel.IContainer

	' NOTE: The following procedure is required by the Component Designer
	' It can be modified using the Component Designer.  Do not modify it
	' using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.txtPosition = New System.Windows.Forms.TextBox()
		Me.ucCitations_Fill_Panel = New System.Windows.Forms.Panel()
		Me.pnlCitations = New System.Windows.Forms.Panel()
		Me.FenrizaClassAssigner1 = New DradaNo.FENRIZAClassAssigner()
		Me.ucCitations_Fill_Panel.SuspendLayout
		Me.SuspendLayout
		'
		'txtPosition
		'
		Me.txtPosition.Location = New System.Drawing.Point(154, 34)
		Me.txtPosition.Name = "txtPosition"
		Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtPosition, "")
		Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtPosition, "")
		Me.txtPosition.Size = New System.Drawing.Size(100, 20)
		Me.txtPosition.TabIndex = 2
		'
		'ucCitations_Fill_Panel
		'
		Me.ucCitations_Fill_Panel.Controls.Add(Me.pnlCitations)
		Me.ucCitations_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
		Me.ucCitations_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ucCitations_Fill_Panel.Location = New System.Drawing.Point(0, 0)
		Me.ucCitations_Fill_Panel.Name = "ucCitations_Fill_Panel"
		Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ucCitations_Fill_Panel, "")
		Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ucCitations_Fill_Panel, "")
		Me.ucCitations_Fill_Panel.Size = New System.Drawing.Size(350, 574)
		Me.ucCitations_Fill_Panel.TabIndex = 0
		'
		'pnlCitations
		'
		Me.pnlCitations.AutoScroll = true
		Me.pnlCitations.AutoScrollMinSize = New System.Drawing.Size(20, 20)
		Me.pnlCitations.AutoSize = true
		Me.pnlCitations.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlCitations.Location = New System.Drawing.Point(0, 0)
		Me.pnlCitations.Name = "pnlCitations"
		Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCitations, "")
		Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCitations, "")
		Me.pnlCitations.Size = New System.Drawing.Size(350, 574)
		Me.pnlCitations.TabIndex = 1
		'
		'FenrizaClassAssigner1
		'
		Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
		Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
		'
		'ucCitations
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.AliceBlue
		Me.ClassType = GetType(FENRIZA.Court.Business.cCitations)
		Me.Controls.Add(Me.ucCitations_Fill_Panel)
		Me.Name = "ucCitations"
		Me.Size = New System.Drawing.Size(350, 574)
		Me.ucCitations_Fill_Panel.ResumeLayout(false)
		Me.ucCitations_Fill_Panel.PerformLayout
		Me.ResumeLayout(false)

End Sub
	Friend WithEvents ucCitations_Fill_Panel As System.Windows.Forms.Panel
	Friend WithEvents pnlCitations As System.Windows.Forms.Panel
	Friend WithEvents FenrizaClassAssigner1 As DradaNo.FENRIZAClassAssigner
	Friend WithEvents txtPosition As System.Windows.Forms.TextBox

End Class
