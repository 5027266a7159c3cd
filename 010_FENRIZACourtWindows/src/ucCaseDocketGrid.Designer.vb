<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseDocketGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If CourtGlobal.HandleToMainForm IsNot Nothing AndAlso DocketTextBox IsNot Nothing Then
                CourtGlobal.HandleToMainForm.SpellChecker_SetActiveSpellChecking(DocketTextBox, False)
            End If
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseDocketGrid))
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.fgNewDocket = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblLine = New System.Windows.Forms.Label
        Me.ttpToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgNewDocket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgDockets
        '
        Me.fgDockets.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDockets.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgDockets.AutoGenerateColumns = False
        Me.fgDockets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDockets.ColumnInfo = resources.GetString("fgDockets.ColumnInfo")
        Me.fgDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDockets.ExtendLastCol = True
        Me.fgDockets.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fgDockets.Location = New System.Drawing.Point(0, 43)
        Me.fgDockets.Name = "fgDockets"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgDockets, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgDockets, "")
        Me.fgDockets.Rows.Count = 1
        Me.fgDockets.Rows.DefaultSize = 17
        Me.fgDockets.Rows.Fixed = 0
        Me.fgDockets.Rows.MinSize = 21
        Me.fgDockets.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgDockets.ShowCursor = True
        Me.fgDockets.Size = New System.Drawing.Size(544, 379)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 1
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'fgNewDocket
        '
        Me.fgNewDocket.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgNewDocket.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgNewDocket.AutoGenerateColumns = False
        Me.fgNewDocket.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgNewDocket.ColumnInfo = resources.GetString("fgNewDocket.ColumnInfo")
        Me.fgNewDocket.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgNewDocket.ExtendLastCol = True
        Me.fgNewDocket.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgNewDocket.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgNewDocket.Location = New System.Drawing.Point(0, 1)
        Me.fgNewDocket.Name = "fgNewDocket"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgNewDocket, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgNewDocket, "")
        Me.fgNewDocket.Rows.Count = 1
        Me.fgNewDocket.Rows.DefaultSize = 17
        Me.fgNewDocket.Rows.MinSize = 21
        Me.fgNewDocket.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgNewDocket.ShowCursor = True
        Me.fgNewDocket.Size = New System.Drawing.Size(544, 42)
        Me.fgNewDocket.StyleInfo = resources.GetString("fgNewDocket.StyleInfo")
        Me.fgNewDocket.TabIndex = 0
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 0)
        Me.lblLine.Name = "lblLine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLine, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLine, Nothing)
        Me.lblLine.Size = New System.Drawing.Size(544, 1)
        Me.lblLine.TabIndex = 2
        '
        'ucCaseDocketGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.fgDockets)
        Me.Controls.Add(Me.fgNewDocket)
        Me.Controls.Add(Me.lblLine)
        Me.Name = "ucCaseDocketGrid"
        Me.Size = New System.Drawing.Size(544, 422)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgNewDocket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents fgNewDocket As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ttpToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblLine As System.Windows.Forms.Label

End Class
