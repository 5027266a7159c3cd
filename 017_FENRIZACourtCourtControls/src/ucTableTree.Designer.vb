<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucTableTree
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
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Me.uebTables = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        CType(Me.uebTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uebTables
        '
        Me.uebTables.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarGroup1.Key = "Admin"
        UltraExplorerBarGroup1.Text = "Admin Tables"
        UltraExplorerBarGroup1.ToolTipText = "Administrative / Global Tables"
        UltraExplorerBarGroup2.Key = "Main"
        UltraExplorerBarGroup2.Text = "Main Tables"
        UltraExplorerBarGroup2.ToolTipText = "Regular/Main Tables"
        Me.uebTables.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Me.uebTables.Location = New System.Drawing.Point(0, 0)
        Me.uebTables.Name = "uebTables"
        Me.uebTables.Size = New System.Drawing.Size(349, 420)
        Me.uebTables.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Toolbox
        Me.uebTables.TabIndex = 0
        '
        'ucTableTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.uebTables)
        Me.Name = "ucTableTree"
        Me.Size = New System.Drawing.Size(349, 420)
        CType(Me.uebTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uebTables As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar

End Class
