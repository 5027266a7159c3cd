<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseEventCasePartiesGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseEventCasePartiesGrid))
        Me.fgCaseParties = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCaseParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgCaseParties
        '
        Me.fgCaseParties.AutoGenerateColumns = False
        Me.fgCaseParties.AutoResize = True
        Me.fgCaseParties.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseParties.ColumnInfo = resources.GetString("fgCaseParties.ColumnInfo")
        Me.fgCaseParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseParties.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgCaseParties.ExtendLastCol = True
        Me.fgCaseParties.Location = New System.Drawing.Point(0, 0)
        Me.fgCaseParties.Margin = New System.Windows.Forms.Padding(0)
        Me.fgCaseParties.Name = "fgCaseParties"
        Me.fgCaseParties.Rows.Count = 2
        Me.fgCaseParties.Rows.DefaultSize = 17
        Me.fgCaseParties.Rows.MinSize = 20
        Me.fgCaseParties.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.fgCaseParties.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCaseParties.Size = New System.Drawing.Size(480, 131)
        Me.fgCaseParties.StyleInfo = resources.GetString("fgCaseParties.StyleInfo")
        Me.fgCaseParties.TabIndex = 2
        '
        'ucCaseEventCasePartiesGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.fgCaseParties)
        Me.MinimumSize = New System.Drawing.Size(107, 44)
        Me.Name = "ucCaseEventCasePartiesGrid"
        Me.Size = New System.Drawing.Size(480, 131)
        CType(Me.fgCaseParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgCaseParties As C1.Win.C1FlexGrid.C1FlexGrid
End Class
