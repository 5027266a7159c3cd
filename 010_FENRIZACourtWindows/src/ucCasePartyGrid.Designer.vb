<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePartyGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePartyGrid))
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlCasePartyGrid = New System.Windows.Forms.Panel()
        Me.fgCaseParties = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlCasePartyGrid.SuspendLayout()
        CType(Me.fgCaseParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'pnlCasePartyGrid
        '
        Me.pnlCasePartyGrid.Controls.Add(Me.fgCaseParties)
        Me.pnlCasePartyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCasePartyGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlCasePartyGrid.Name = "pnlCasePartyGrid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCasePartyGrid, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCasePartyGrid, "")
        Me.pnlCasePartyGrid.Size = New System.Drawing.Size(639, 168)
        Me.pnlCasePartyGrid.TabIndex = 3
        '
        'fgCaseParties
        '
        Me.fgCaseParties.AllowAddNew = True
        Me.fgCaseParties.AllowDelete = True
        Me.fgCaseParties.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCaseParties.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseParties.ColumnInfo = resources.GetString("fgCaseParties.ColumnInfo")
        Me.fgCaseParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseParties.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgCaseParties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseParties.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
        Me.fgCaseParties.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCaseParties.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCaseParties.Location = New System.Drawing.Point(0, 0)
        Me.fgCaseParties.Name = "fgCaseParties"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCaseParties, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCaseParties, "")
        Me.fgCaseParties.Rows.Count = 1
        Me.fgCaseParties.Rows.DefaultSize = 19
        Me.fgCaseParties.Rows.MinSize = 21
        Me.fgCaseParties.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgCaseParties.ShowCursor = True
        Me.fgCaseParties.Size = New System.Drawing.Size(639, 168)
        Me.fgCaseParties.StyleInfo = resources.GetString("fgCaseParties.StyleInfo")
        Me.fgCaseParties.TabIndex = 4
        '
        'ucCasePartyGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlCasePartyGrid)
        Me.Name = "ucCasePartyGrid"
        Me.Size = New System.Drawing.Size(639, 168)
        Me.pnlCasePartyGrid.ResumeLayout(False)
        CType(Me.fgCaseParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents pnlCasePartyGrid As System.Windows.Forms.Panel
    Friend WithEvents fgCaseParties As C1.Win.C1FlexGrid.C1FlexGrid
End Class
