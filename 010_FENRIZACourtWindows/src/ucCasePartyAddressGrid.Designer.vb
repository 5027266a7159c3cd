<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePartyAddressGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePartyAddressGrid))
        Me.fgCaseAddresses = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCaseAddresses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgCaseAddresses
        '
        Me.fgCaseAddresses.AllowAddNew = True
        Me.fgCaseAddresses.AllowDelete = True
        Me.fgCaseAddresses.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCaseAddresses.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseAddresses.ColumnInfo = resources.GetString("fgCaseAddresses.ColumnInfo")
        Me.fgCaseAddresses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseAddresses.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgCaseAddresses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseAddresses.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgCaseAddresses.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCaseAddresses.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCaseAddresses.Location = New System.Drawing.Point(0, 0)
        Me.fgCaseAddresses.Name = "fgCaseAddresses"
        Me.fgCaseAddresses.Rows.Count = 1
        Me.fgCaseAddresses.Rows.DefaultSize = 19
        Me.fgCaseAddresses.Rows.MinSize = 21
        Me.fgCaseAddresses.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgCaseAddresses.ShowCursor = True
        Me.fgCaseAddresses.Size = New System.Drawing.Size(639, 124)
        Me.fgCaseAddresses.StyleInfo = resources.GetString("fgCaseAddresses.StyleInfo")
        Me.fgCaseAddresses.TabIndex = 2
        '
        'ucCasePartyAddressGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fgCaseAddresses)
        Me.Name = "ucCasePartyAddressGrid"
        Me.Size = New System.Drawing.Size(639, 124)
        CType(Me.fgCaseAddresses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgCaseAddresses As C1.Win.C1FlexGrid.C1FlexGrid

End Class
