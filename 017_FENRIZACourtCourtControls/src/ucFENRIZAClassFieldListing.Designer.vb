<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucFENRIZAClassFieldListing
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
        Me.fgColumns = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgColumns
        '
        Me.fgColumns.AllowEditing = False
        Me.fgColumns.ColumnInfo = "5,1,0,0,0,85,Columns:0{Width:17;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Caption:""" & _
            "Field"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Caption:""Type"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:54;Caption:""Si" & _
            "ze"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Caption:""Description"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgColumns.ExtendLastCol = True
        Me.fgColumns.Location = New System.Drawing.Point(0, 0)
        Me.fgColumns.Name = "fgColumns"
        Me.fgColumns.Rows.DefaultSize = 17
        Me.fgColumns.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgColumns.ShowCursor = True
        Me.fgColumns.Size = New System.Drawing.Size(483, 377)
        Me.fgColumns.TabIndex = 0
        '
        'ucFENRIZAClassFieldListing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fgColumns)
        Me.Name = "ucFENRIZAClassFieldListing"
        Me.Size = New System.Drawing.Size(483, 377)
        CType(Me.fgColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgColumns As C1.Win.C1FlexGrid.C1FlexGrid

End Class
