<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCourtAppearance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCourtAppearance))
        Me.fgCourtAppearance = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCourtAppearance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgCourtAppearance
        '
        Me.fgCourtAppearance.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCourtAppearance.AutoGenerateColumns = False
        Me.fgCourtAppearance.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D
        Me.fgCourtAppearance.ColumnInfo = resources.GetString("fgCourtAppearance.ColumnInfo")
        Me.fgCourtAppearance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCourtAppearance.ExtendLastCol = True
        Me.fgCourtAppearance.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgCourtAppearance.Location = New System.Drawing.Point(0, 0)
        Me.fgCourtAppearance.Name = "fgCourtAppearance"
        Me.fgCourtAppearance.Rows.Count = 4
        Me.fgCourtAppearance.Rows.DefaultSize = 30
        Me.fgCourtAppearance.Rows.MinSize = 30
        Me.fgCourtAppearance.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCourtAppearance.Size = New System.Drawing.Size(835, 150)
        Me.fgCourtAppearance.StyleInfo = resources.GetString("fgCourtAppearance.StyleInfo")
        Me.fgCourtAppearance.TabIndex = 12
        '
        'ucCourtAppearance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.fgCourtAppearance)
        Me.Name = "ucCourtAppearance"
        Me.Size = New System.Drawing.Size(835, 150)
        CType(Me.fgCourtAppearance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgCourtAppearance As C1.Win.C1FlexGrid.C1FlexGrid

End Class
