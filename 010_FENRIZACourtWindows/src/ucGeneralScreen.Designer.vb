<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ucGeneralScreen
    Inherits DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ManualDispose()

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
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.scMainBottom = New System.Windows.Forms.SplitContainer()
        Me.splitCivilParties = New System.Windows.Forms.Splitter()
        Me.pnlCivilParties = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.scMainBottom.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.scMainBottom)
        Me.scMain.Panel2.Controls.Add(Me.splitCivilParties)
        Me.scMain.Panel2.Controls.Add(Me.pnlCivilParties)
        Me.scMain.Size = New System.Drawing.Size(1012, 534)
        Me.scMain.SplitterDistance = 128
        Me.scMain.SplitterWidth = 2
        Me.scMain.TabIndex = 0
        '
        'scMainBottom
        '
        Me.scMainBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainBottom.Location = New System.Drawing.Point(0, 99)
        Me.scMainBottom.Name = "scMainBottom"
        Me.scMainBottom.Size = New System.Drawing.Size(1012, 305)
        Me.scMainBottom.SplitterDistance = 506
        Me.scMainBottom.SplitterWidth = 2
        Me.scMainBottom.TabIndex = 2
        '
        'scMainBottom.Panel1
        '
        Me.scMainBottom.Panel1.AutoScroll = True
        '
        'scMainBottom.Panel2
        '
        Me.scMainBottom.Panel2.AutoScroll = True
        '
        'splitCivilParties
        '
        Me.splitCivilParties.Dock = System.Windows.Forms.DockStyle.Top
        Me.splitCivilParties.Location = New System.Drawing.Point(0, 97)
        Me.splitCivilParties.Name = "splitCivilParties"
        Me.splitCivilParties.Size = New System.Drawing.Size(1012, 2)
        Me.splitCivilParties.TabIndex = 1
        Me.splitCivilParties.TabStop = False
        Me.splitCivilParties.Visible = False
        '
        'pnlCivilParties
        '
        Me.pnlCivilParties.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCivilParties.Location = New System.Drawing.Point(0, 0)
        Me.pnlCivilParties.Name = "pnlCivilParties"
        Me.pnlCivilParties.Size = New System.Drawing.Size(1012, 97)
        Me.pnlCivilParties.TabIndex = 0
        Me.pnlCivilParties.Visible = False
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.scMain)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1012, 534)
        Me.pnlMain.TabIndex = 1
        '
        'ucGeneralScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucGeneralScreen"
        Me.Size = New System.Drawing.Size(1012, 534)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.scMainBottom.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents scMainBottom As System.Windows.Forms.SplitContainer
    Friend WithEvents splitCivilParties As System.Windows.Forms.Splitter
    Friend WithEvents pnlCivilParties As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel

End Class
