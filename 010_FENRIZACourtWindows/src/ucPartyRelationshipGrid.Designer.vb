<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPartyRelationshipGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPartyRelationshipGrid))
        Me.pnlPartyRelationshipGrid = New System.Windows.Forms.Panel()
        Me.fgPartyRelationships = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlPartyRelationshipGrid.SuspendLayout()
        CType(Me.fgPartyRelationships, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlPartyRelationshipGrid
        '
        Me.pnlPartyRelationshipGrid.Controls.Add(Me.fgPartyRelationships)
        Me.pnlPartyRelationshipGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyRelationshipGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartyRelationshipGrid.Name = "pnlPartyRelationshipGrid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlPartyRelationshipGrid, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlPartyRelationshipGrid, "")
        Me.pnlPartyRelationshipGrid.Size = New System.Drawing.Size(639, 168)
        Me.pnlPartyRelationshipGrid.TabIndex = 0
        '
        'fgPartyRelationships
        '
        Me.fgPartyRelationships.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPartyRelationships.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPartyRelationships.ColumnInfo = resources.GetString("fgPartyRelationships.ColumnInfo")
        Me.fgPartyRelationships.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPartyRelationships.ExtendLastCol = True
        Me.fgPartyRelationships.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgPartyRelationships.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgPartyRelationships.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgPartyRelationships.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgPartyRelationships.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgPartyRelationships.Location = New System.Drawing.Point(0, 0)
        Me.fgPartyRelationships.Name = "fgPartyRelationships"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgPartyRelationships, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgPartyRelationships, "")
        Me.fgPartyRelationships.Rows.Count = 1
        Me.fgPartyRelationships.Rows.DefaultSize = 19
        Me.fgPartyRelationships.Rows.MinSize = 21
        Me.fgPartyRelationships.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgPartyRelationships.ShowCursor = True
        Me.fgPartyRelationships.Size = New System.Drawing.Size(639, 168)
        Me.fgPartyRelationships.StyleInfo = resources.GetString("fgPartyRelationships.StyleInfo")
        Me.fgPartyRelationships.TabIndex = 4
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucPartyRelationshipGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlPartyRelationshipGrid)
        Me.Name = "ucPartyRelationshipGrid"
        Me.Size = New System.Drawing.Size(639, 168)
        Me.pnlPartyRelationshipGrid.ResumeLayout(False)
        CType(Me.fgPartyRelationships, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlPartyRelationshipGrid As System.Windows.Forms.Panel
    Friend WithEvents FenrizaClassAssigner1 As DradaNo.FENRIZAClassAssigner
    Friend WithEvents fgPartyRelationships As C1.Win.C1FlexGrid.C1FlexGrid
End Class
