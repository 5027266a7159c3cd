<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRightsGrid
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Me.fgRights = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgRights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgRights
        '
        Me.fgRights.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.fgRights.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgRights.ExtendLastCol = True
        Me.fgRights.Location = New System.Drawing.Point(0, 0)
        Me.fgRights.Name = "fgRights"
        Me.fgRights.Rows.DefaultSize = 17
        Me.fgRights.Size = New System.Drawing.Size(420, 277)
        Me.fgRights.TabIndex = 0
        '
        'ucRightsGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fgRights)
        Me.Name = "ucRightsGrid"
        Me.Size = New System.Drawing.Size(420, 277)
        CType(Me.fgRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fgRights As C1.Win.C1FlexGrid.C1FlexGrid

End Class
