<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePartyPhoneGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePartyPhoneGrid))
        Me.fgCasePhones = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.fgCasePhones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgCasePhones
        '
        Me.fgCasePhones.AllowAddNew = True
        Me.fgCasePhones.AllowDelete = True
        Me.fgCasePhones.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCasePhones.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCasePhones.ColumnInfo = resources.GetString("fgCasePhones.ColumnInfo")
        Me.fgCasePhones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCasePhones.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgCasePhones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCasePhones.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgCasePhones.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCasePhones.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCasePhones.Location = New System.Drawing.Point(0, 0)
        Me.fgCasePhones.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.fgCasePhones.Name = "fgCasePhones"
        Me.fgCasePhones.Rows.Count = 1
        Me.fgCasePhones.Rows.DefaultSize = 25
        Me.fgCasePhones.Rows.MinSize = 21
        Me.fgCasePhones.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgCasePhones.ShowCursor = True
        Me.fgCasePhones.Size = New System.Drawing.Size(958, 231)
        Me.fgCasePhones.StyleInfo = resources.GetString("fgCasePhones.StyleInfo")
        Me.fgCasePhones.TabIndex = 3
        '
        'ucCasePartyPhoneGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.fgCasePhones)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "ucCasePartyPhoneGrid"
        Me.Size = New System.Drawing.Size(958, 231)
        CType(Me.fgCasePhones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgCasePhones As C1.Win.C1FlexGrid.C1FlexGrid

End Class
