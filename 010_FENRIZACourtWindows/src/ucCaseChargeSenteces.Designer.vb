<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseChargeSenteces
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseChargeSenteces))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.scMainHorizontal = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DispositionFenrizaDateBox = New FENRIZA.GalsaLix.CourtDateBox()
        Me.DispositionFenrizaTranslatedTextBox = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DispositionLookupComboBox = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.pnlSentenceControl = New System.Windows.Forms.Panel()
        Me.DispositionFenrizaClassAssigner = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlBase.SuspendLayout()
        Me.scMainHorizontal.Panel1.SuspendLayout()
        Me.scMainHorizontal.Panel2.SuspendLayout()
        Me.scMainHorizontal.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.scMainHorizontal)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.pnlBase, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.pnlBase, Nothing)
        Me.pnlBase.Size = New System.Drawing.Size(798, 411)
        Me.pnlBase.TabIndex = 0
        '
        'scMainHorizontal
        '
        Me.scMainHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.scMainHorizontal.Name = "scMainHorizontal"
        Me.scMainHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMainHorizontal.Panel1
        '
        Me.scMainHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainHorizontal.Panel1.Controls.Add(Me.SplitContainer1)
        Me.scMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.scMainHorizontal.Panel1, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.scMainHorizontal.Panel1, Nothing)
        '
        'scMainHorizontal.Panel2
        '
        Me.scMainHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainHorizontal.Panel2.Controls.Add(Me.pnlSentenceControl)
        Me.scMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.scMainHorizontal.Panel2, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.scMainHorizontal.Panel2, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.scMainHorizontal, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.scMainHorizontal, Nothing)
        Me.scMainHorizontal.Size = New System.Drawing.Size(798, 411)
        Me.scMainHorizontal.SplitterDistance = 224
        Me.scMainHorizontal.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.fg)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.SplitContainer1.Panel1, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.SplitContainer1.Panel1, Nothing)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.SplitContainer1.Panel2, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.SplitContainer1.Panel2, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.SplitContainer1, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.SplitContainer1, Nothing)
        Me.SplitContainer1.Size = New System.Drawing.Size(798, 223)
        Me.SplitContainer1.SplitterDistance = 100
        Me.SplitContainer1.TabIndex = 6
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowEditing = False
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.fg, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.fg, Nothing)
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.Size = New System.Drawing.Size(794, 96)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DispositionFenrizaDateBox)
        Me.GroupBox1.Controls.Add(Me.DispositionFenrizaTranslatedTextBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DispositionLookupComboBox)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.GroupBox1, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.GroupBox1, Nothing)
        Me.GroupBox1.Size = New System.Drawing.Size(794, 115)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Disposition Information"
        '
        'DispositionFenrizaDateBox
        '
        Me.DispositionFenrizaDateBox.BackColor = System.Drawing.Color.AliceBlue
        Me.DispositionFenrizaDateBox.IsInFrmScanBatch = False
        Me.DispositionFenrizaDateBox.Location = New System.Drawing.Point(108, 54)
        Me.DispositionFenrizaDateBox.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.DispositionFenrizaDateBox.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.DispositionFenrizaDateBox.MinDate = New Date(CType(0, Long))
        Me.DispositionFenrizaDateBox.Name = "DispositionFenrizaDateBox"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.DispositionFenrizaDateBox, "CourtDecisionDate")
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.DispositionFenrizaDateBox, "ActiveCaseChargeSentence")
        Me.DispositionFenrizaDateBox.ReadOnly = True
        Me.DispositionFenrizaDateBox.Size = New System.Drawing.Size(108, 20)
        Me.DispositionFenrizaDateBox.TabIndex = 3
        '
        'DispositionFenrizaTranslatedTextBox
        '
        Me.DispositionFenrizaTranslatedTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.DispositionFenrizaTranslatedTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.DispositionFenrizaTranslatedTextBox.DisplayClassObject = Nothing
        Me.DispositionFenrizaTranslatedTextBox.Location = New System.Drawing.Point(108, 85)
        Me.DispositionFenrizaTranslatedTextBox.Name = "DispositionFenrizaTranslatedTextBox"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.DispositionFenrizaTranslatedTextBox, "DispositionJudgeID")
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.DispositionFenrizaTranslatedTextBox, "ActiveCaseChargeSentence")
        Me.DispositionFenrizaTranslatedTextBox.FENRIZADisplayClass = "G.PartyJudges"
        Me.DispositionFenrizaTranslatedTextBox.FENRIZADisplayMember = "DisplayName"
        Me.DispositionFenrizaTranslatedTextBox.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.ctCompareEX
        Me.DispositionFenrizaTranslatedTextBox.FENRIZAFilter.Field = Nothing
        Me.DispositionFenrizaTranslatedTextBox.FENRIZAFilter.Value = Nothing
        Me.DispositionFenrizaTranslatedTextBox.FENRIZAShowLookupButton = False
        Me.DispositionFenrizaTranslatedTextBox.FENRIZAValueMember = "PartyID"
        Me.DispositionFenrizaTranslatedTextBox.ReadOnly = True
        Me.DispositionFenrizaTranslatedTextBox.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.DispositionFenrizaTranslatedTextBox.Size = New System.Drawing.Size(272, 20)
        Me.DispositionFenrizaTranslatedTextBox.TabIndex = 5
        Me.DispositionFenrizaTranslatedTextBox.Value = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 88)
        Me.Label3.Name = "Label3"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Judge:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 58)
        Me.Label2.Name = "Label2"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Date:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 26)
        Me.Label1.Name = "Label1"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Disposition:"
        '
        'DispositionLookupComboBox
        '
        Me.DispositionLookupComboBox.AllowedLookupCodes = ""
        Me.DispositionLookupComboBox.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.LookupDescription
        Me.DispositionLookupComboBox.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Description
        Me.DispositionLookupComboBox.InGrid = False
        Me.DispositionLookupComboBox.Location = New System.Drawing.Point(108, 22)
        Me.DispositionLookupComboBox.LookupGroup = "CourtActionTaken"
        Me.DispositionLookupComboBox.MaxWidth = 272
        Me.DispositionLookupComboBox.Name = "DispositionLookupComboBox"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.DispositionLookupComboBox, "CourtActionTaken")
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.DispositionLookupComboBox, "ActiveCaseChargeSentence")
        Me.DispositionLookupComboBox.ReadOnly = False
        Me.DispositionLookupComboBox.SelectedItem = Nothing
        Me.DispositionLookupComboBox.SelectedValue = ""
        Me.DispositionLookupComboBox.Size = New System.Drawing.Size(272, 21)
        Me.DispositionLookupComboBox.TabAfterSelection = False
        Me.DispositionLookupComboBox.TabIndex = 4
        '
        'pnlSentenceControl
        '
        Me.pnlSentenceControl.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlSentenceControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentenceControl.Location = New System.Drawing.Point(0, 1)
        Me.pnlSentenceControl.Name = "pnlSentenceControl"
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassField(Me.pnlSentenceControl, Nothing)
        Me.DispositionFenrizaClassAssigner.SetFENRIZAClassProperty(Me.pnlSentenceControl, Nothing)
        Me.pnlSentenceControl.Size = New System.Drawing.Size(798, 182)
        Me.pnlSentenceControl.TabIndex = 0
        '
        'DispositionFenrizaClassAssigner
        '
        Me.DispositionFenrizaClassAssigner.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.DispositionFenrizaClassAssigner.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucCaseChargeSenteces
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucCaseChargeSenteces"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(800, 413)
        Me.pnlBase.ResumeLayout(False)
        Me.scMainHorizontal.Panel1.ResumeLayout(False)
        Me.scMainHorizontal.Panel2.ResumeLayout(False)
        Me.scMainHorizontal.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents scMainHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSentenceControl As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DispositionFenrizaDateBox As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents DispositionLookupComboBox As FENRIZA.Court.CourtControls.LookupComboBox = Nothing
    Friend WithEvents DispositionFenrizaTranslatedTextBox As FENRIZA.DradaNo.FENRIZATranslatedTextBox
    Friend WithEvents DispositionFenrizaClassAssigner As FENRIZA.DradaNo.FENRIZAClassAssigner
End Class
