<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPartyInfoGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPartyInfoGrid))
        Me.qagParty = New FENRIZA.Court.CourtControls.PTGQAGrid
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        CType(Me.qagParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'qagParty
        '
        Me.qagParty.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.qagParty.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.FenrizaClassAssigner1.SetAutoBind(Me.qagParty, False)
        Me.FenrizaClassAssigner1.SetAutoSave(Me.qagParty, False)
        Me.qagParty.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.qagParty.ColumnInfo = "2,1,0,0,0,85,Columns:0{Caption:""Question"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Capti" & _
            "on:""Answer"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.qagParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.qagParty.ExtendLastCol = True
        Me.qagParty.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.qagParty.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.qagParty.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.qagParty.Location = New System.Drawing.Point(0, 0)
        Me.qagParty.Name = "qagParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.qagParty, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.qagParty, "")
        Me.qagParty.Rows.Count = 2
        Me.qagParty.Rows.DefaultSize = 17
        Me.qagParty.Rows.MinSize = 21
        Me.qagParty.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.qagParty.ShowCellLabels = True
        Me.qagParty.ShowSort = False
        Me.qagParty.Size = New System.Drawing.Size(529, 179)
        Me.qagParty.StyleInfo = resources.GetString("qagParty.StyleInfo")
        Me.qagParty.TabIndex = 0
        Me.qagParty.TemplateID = 0
        Me.qagParty.InitiallyShowReadOnlyFieldsAsEditable = False
        Me.qagParty.TemplateKey = ""
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucPartyInfoGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.qagParty)
        Me.Name = "ucPartyInfoGrid"
        Me.Size = New System.Drawing.Size(529, 179)
        CType(Me.qagParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents qagParty As FENRIZA.Court.CourtControls.PTGQAGrid
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner

End Class
