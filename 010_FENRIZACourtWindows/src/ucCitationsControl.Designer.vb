<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCitationsControl
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlucCitations = New System.Windows.Forms.Panel()
        Me.splMainVertical = New System.Windows.Forms.Splitter()
        Me.pnlImageControl = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'pnlucCitations
        '
        Me.pnlucCitations.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlucCitations.Location = New System.Drawing.Point(0, 0)
        Me.pnlucCitations.Name = "pnlucCitations"
        Me.pnlucCitations.Size = New System.Drawing.Size(350, 234)
        Me.pnlucCitations.TabIndex = 0
        '
        'splMainVertical
        '
        Me.splMainVertical.Location = New System.Drawing.Point(350, 0)
        Me.splMainVertical.Name = "splMainVertical"
        Me.splMainVertical.Size = New System.Drawing.Size(3, 234)
        Me.splMainVertical.TabIndex = 1
        Me.splMainVertical.TabStop = False
        '
        'pnlImageControl
        '
        Me.pnlImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImageControl.Location = New System.Drawing.Point(353, 0)
        Me.pnlImageControl.Name = "pnlImageControl"
        Me.pnlImageControl.Size = New System.Drawing.Size(359, 234)
        Me.pnlImageControl.TabIndex = 2
        '
        'ucCitationsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlImageControl)
        Me.Controls.Add(Me.splMainVertical)
        Me.Controls.Add(Me.pnlucCitations)
        Me.Name = "ucCitationsControl"
        Me.Size = New System.Drawing.Size(712, 234)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlucCitations As System.Windows.Forms.Panel
    Friend WithEvents splMainVertical As System.Windows.Forms.Splitter
    Friend WithEvents pnlImageControl As System.Windows.Forms.Panel
End Class
