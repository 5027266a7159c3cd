<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsertGenerator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInsertGenerator))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.clbColumns = New System.Windows.Forms.CheckedListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ScintillaControl1 = New Scintilla.ScintillaControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ScintillaControl2 = New Scintilla.ScintillaControl()
        Me.btnLoadSchema = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnSaveAs = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnGenerateSource = New System.Windows.Forms.Button()
        Me.lblExistsColumn = New System.Windows.Forms.Label()
        Me.cmbExists = New System.Windows.Forms.ComboBox()
        Me.tDBSettings = New FENRIZA.DradaNo.ctlDBSettings()
        Me.cmbTablenames = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(583, 491)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(76, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(29, 143)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(84, 23)
        Me.btnGenerate.TabIndex = 5
        Me.btnGenerate.Text = "&Generate"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'clbColumns
        '
        Me.clbColumns.FormattingEnabled = True
        Me.clbColumns.Location = New System.Drawing.Point(119, 12)
        Me.clbColumns.Name = "clbColumns"
        Me.clbColumns.Size = New System.Drawing.Size(179, 154)
        Me.clbColumns.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Columns to Include:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ScintillaControl1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 184)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(717, 117)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Source SQL"
        '
        'ScintillaControl1
        '
        Me.ScintillaControl1.AnchorPosition = 0
        Me.ScintillaControl1.AutoCSeparator = 32
        Me.ScintillaControl1.AutoCTypeSeparator = 63
        Me.ScintillaControl1.CaretFore = 0
        Me.ScintillaControl1.CaretLineBack = CType(65535, Long)
        Me.ScintillaControl1.CaretPeriod = 500
        Me.ScintillaControl1.CaretWidth = 1
        Me.ScintillaControl1.CodePage = 0
        Me.ScintillaControl1.Configuration = Nothing
        Me.ScintillaControl1.ControlCharSymbol = 0
        Me.ScintillaControl1.CurrentPos = 0
        Me.ScintillaControl1.CursorType = -1
        Me.ScintillaControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScintillaControl1.DocPointer = CType(819858056, Long)
        Me.ScintillaControl1.EdgeColour = CType(12632256, Long)
        Me.ScintillaControl1.EdgeColumn = 0
        Me.ScintillaControl1.EdgeMode = 0
        Me.ScintillaControl1.EndAtLastLine = 1
        Me.ScintillaControl1.EndOfLineMode = Scintilla.Enums.EndOfLine.CrLf
        Me.ScintillaControl1.EOLMode = 0
        Me.ScintillaControl1.HighlightGuide = 0
        Me.ScintillaControl1.Indent = 0
        Me.ScintillaControl1.IsAutoCGetAutoHide = True
        Me.ScintillaControl1.IsAutoCGetCancelAtStart = True
        Me.ScintillaControl1.IsAutoCGetChooseSingle = False
        Me.ScintillaControl1.IsAutoCGetDropRestOfWord = False
        Me.ScintillaControl1.IsAutoCGetIgnoreCase = False
        Me.ScintillaControl1.IsBackSpaceUnIndents = False
        Me.ScintillaControl1.IsBufferedDraw = True
        Me.ScintillaControl1.IsCaretLineVisible = False
        Me.ScintillaControl1.IsFocus = False
        Me.ScintillaControl1.IsHScrollBar = False
        Me.ScintillaControl1.IsIndentationGuides = False
        Me.ScintillaControl1.IsMouseDownCaptures = True
        Me.ScintillaControl1.IsOvertype = False
        Me.ScintillaControl1.IsReadOnly = False
        Me.ScintillaControl1.IsTabIndents = True
        Me.ScintillaControl1.IsTwoPhaseDraw = True
        Me.ScintillaControl1.IsUndoCollection = True
        Me.ScintillaControl1.IsUsePalette = False
        Me.ScintillaControl1.IsUseTabs = True
        Me.ScintillaControl1.IsViewEOL = False
        Me.ScintillaControl1.IsVScrollBar = True
        Me.ScintillaControl1.LayoutCache = 1
        Me.ScintillaControl1.Lexer = 0
        Me.ScintillaControl1.Location = New System.Drawing.Point(3, 16)
        Me.ScintillaControl1.MarginLeft = 0
        Me.ScintillaControl1.MarginRight = 0
        Me.ScintillaControl1.ModEventMask = 3959
        Me.ScintillaControl1.MouseDwellTime = 10000000
        Me.ScintillaControl1.Name = "ScintillaControl1"
        Me.ScintillaControl1.PrintColourMode = 0
        Me.ScintillaControl1.PrintMagnification = 0
        Me.ScintillaControl1.PrintWrapMode = 1
        Me.ScintillaControl1.ScrollWidth = 2000
        Me.ScintillaControl1.SearchFlags = 0
        Me.ScintillaControl1.SelectionEnd = 0
        Me.ScintillaControl1.SelectionMode = 0
        Me.ScintillaControl1.SelectionStart = 0
        Me.ScintillaControl1.Size = New System.Drawing.Size(711, 98)
        Me.ScintillaControl1.Status = 0
        Me.ScintillaControl1.StyleBits = 5
        Me.ScintillaControl1.TabIndex = 2
        Me.ScintillaControl1.TabWidth = 8
        Me.ScintillaControl1.TargetEnd = 0
        Me.ScintillaControl1.TargetStart = 0
        Me.ScintillaControl1.ViewWhitespace = Scintilla.Enums.WhiteSpace.Invisible
        Me.ScintillaControl1.ViewWS = 0
        Me.ScintillaControl1.WrapMode = 0
        Me.ScintillaControl1.WrapStartIndent = 0
        Me.ScintillaControl1.WrapVisualFlags = 0
        Me.ScintillaControl1.WrapVisualFlagsLocation = 0
        Me.ScintillaControl1.XOffset = 0
        Me.ScintillaControl1.ZoomLevel = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ScintillaControl2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 307)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(714, 178)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Result SQL:"
        '
        'ScintillaControl2
        '
        Me.ScintillaControl2.AnchorPosition = 0
        Me.ScintillaControl2.AutoCSeparator = 32
        Me.ScintillaControl2.AutoCTypeSeparator = 63
        Me.ScintillaControl2.CaretFore = 0
        Me.ScintillaControl2.CaretLineBack = CType(65535, Long)
        Me.ScintillaControl2.CaretPeriod = 500
        Me.ScintillaControl2.CaretWidth = 1
        Me.ScintillaControl2.CodePage = 0
        Me.ScintillaControl2.Configuration = Nothing
        Me.ScintillaControl2.ControlCharSymbol = 0
        Me.ScintillaControl2.CurrentPos = 0
        Me.ScintillaControl2.CursorType = -1
        Me.ScintillaControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScintillaControl2.DocPointer = CType(819414032, Long)
        Me.ScintillaControl2.EdgeColour = CType(12632256, Long)
        Me.ScintillaControl2.EdgeColumn = 0
        Me.ScintillaControl2.EdgeMode = 0
        Me.ScintillaControl2.EndAtLastLine = 1
        Me.ScintillaControl2.EndOfLineMode = Scintilla.Enums.EndOfLine.CrLf
        Me.ScintillaControl2.EOLMode = 0
        Me.ScintillaControl2.HighlightGuide = 0
        Me.ScintillaControl2.Indent = 0
        Me.ScintillaControl2.IsAutoCGetAutoHide = True
        Me.ScintillaControl2.IsAutoCGetCancelAtStart = True
        Me.ScintillaControl2.IsAutoCGetChooseSingle = False
        Me.ScintillaControl2.IsAutoCGetDropRestOfWord = False
        Me.ScintillaControl2.IsAutoCGetIgnoreCase = False
        Me.ScintillaControl2.IsBackSpaceUnIndents = False
        Me.ScintillaControl2.IsBufferedDraw = True
        Me.ScintillaControl2.IsCaretLineVisible = False
        Me.ScintillaControl2.IsFocus = True
        Me.ScintillaControl2.IsHScrollBar = False
        Me.ScintillaControl2.IsIndentationGuides = True
        Me.ScintillaControl2.IsMouseDownCaptures = True
        Me.ScintillaControl2.IsOvertype = False
        Me.ScintillaControl2.IsReadOnly = True
        Me.ScintillaControl2.IsTabIndents = True
        Me.ScintillaControl2.IsTwoPhaseDraw = True
        Me.ScintillaControl2.IsUndoCollection = True
        Me.ScintillaControl2.IsUsePalette = False
        Me.ScintillaControl2.IsUseTabs = True
        Me.ScintillaControl2.IsViewEOL = False
        Me.ScintillaControl2.IsVScrollBar = True
        Me.ScintillaControl2.LayoutCache = 1
        Me.ScintillaControl2.Lexer = 0
        Me.ScintillaControl2.Location = New System.Drawing.Point(3, 16)
        Me.ScintillaControl2.MarginLeft = 0
        Me.ScintillaControl2.MarginRight = 0
        Me.ScintillaControl2.ModEventMask = 3959
        Me.ScintillaControl2.MouseDwellTime = 10000000
        Me.ScintillaControl2.Name = "ScintillaControl2"
        Me.ScintillaControl2.PrintColourMode = 0
        Me.ScintillaControl2.PrintMagnification = 0
        Me.ScintillaControl2.PrintWrapMode = 1
        Me.ScintillaControl2.ScrollWidth = 2000
        Me.ScintillaControl2.SearchFlags = 0
        Me.ScintillaControl2.SelectionEnd = 0
        Me.ScintillaControl2.SelectionMode = 0
        Me.ScintillaControl2.SelectionStart = 0
        Me.ScintillaControl2.Size = New System.Drawing.Size(708, 159)
        Me.ScintillaControl2.Status = 0
        Me.ScintillaControl2.StyleBits = 5
        Me.ScintillaControl2.TabIndex = 1
        Me.ScintillaControl2.TabWidth = 8
        Me.ScintillaControl2.TargetEnd = 0
        Me.ScintillaControl2.TargetStart = 0
        Me.ScintillaControl2.ViewWhitespace = Scintilla.Enums.WhiteSpace.Invisible
        Me.ScintillaControl2.ViewWS = 0
        Me.ScintillaControl2.WrapMode = 0
        Me.ScintillaControl2.WrapStartIndent = 0
        Me.ScintillaControl2.WrapVisualFlags = 0
        Me.ScintillaControl2.WrapVisualFlagsLocation = 0
        Me.ScintillaControl2.XOffset = 0
        Me.ScintillaControl2.ZoomLevel = 0
        '
        'btnLoadSchema
        '
        Me.btnLoadSchema.Location = New System.Drawing.Point(29, 114)
        Me.btnLoadSchema.Name = "btnLoadSchema"
        Me.btnLoadSchema.Size = New System.Drawing.Size(84, 23)
        Me.btnLoadSchema.TabIndex = 11
        Me.btnLoadSchema.Text = "Load &Schema"
        Me.btnLoadSchema.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.Location = New System.Drawing.Point(29, 491)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(75, 23)
        Me.btnCopy.TabIndex = 12
        Me.btnCopy.Text = "&Copy "
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnSaveAs
        '
        Me.btnSaveAs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveAs.Location = New System.Drawing.Point(111, 491)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveAs.TabIndex = 13
        Me.btnSaveAs.Text = "S&ave As..."
        Me.btnSaveAs.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "&Table Name:"
        '
        'btnGenerateSource
        '
        Me.btnGenerateSource.Location = New System.Drawing.Point(304, 167)
        Me.btnGenerateSource.Name = "btnGenerateSource"
        Me.btnGenerateSource.Size = New System.Drawing.Size(125, 19)
        Me.btnGenerateSource.TabIndex = 16
        Me.btnGenerateSource.Text = "Generate Source SQL"
        Me.btnGenerateSource.UseVisualStyleBackColor = True
        '
        'lblExistsColumn
        '
        Me.lblExistsColumn.AutoSize = True
        Me.lblExistsColumn.Location = New System.Drawing.Point(308, 19)
        Me.lblExistsColumn.Name = "lblExistsColumn"
        Me.lblExistsColumn.Size = New System.Drawing.Size(72, 13)
        Me.lblExistsColumn.TabIndex = 17
        Me.lblExistsColumn.Text = "Exists Column"
        '
        'cmbExists
        '
        Me.cmbExists.FormattingEnabled = True
        Me.cmbExists.Location = New System.Drawing.Point(311, 35)
        Me.cmbExists.Name = "cmbExists"
        Me.cmbExists.Size = New System.Drawing.Size(121, 21)
        Me.cmbExists.TabIndex = 18
        '
        'tDBSettings
        '
        Me.tDBSettings.AccessibleDescription = "Database Settings Control"
        Me.tDBSettings.AccessibleName = "DatabaseSettingsControl"
        Me.tDBSettings.DBSettings = Nothing
        Me.tDBSettings.Location = New System.Drawing.Point(417, 12)
        Me.tDBSettings.LockDBType = False
        Me.tDBSettings.Name = "tDBSettings"
        Me.tDBSettings.Size = New System.Drawing.Size(309, 174)
        Me.tDBSettings.TabIndex = 4
        '
        'cmbTablenames
        '
        Me.cmbTablenames.FormattingEnabled = True
        Me.cmbTablenames.Location = New System.Drawing.Point(119, 165)
        Me.cmbTablenames.Name = "cmbTablenames"
        Me.cmbTablenames.Size = New System.Drawing.Size(179, 21)
        Me.cmbTablenames.TabIndex = 20
        '
        'frmInsertGenerator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(741, 532)
        Me.Controls.Add(Me.cmbTablenames)
        Me.Controls.Add(Me.cmbExists)
        Me.Controls.Add(Me.lblExistsColumn)
        Me.Controls.Add(Me.btnGenerateSource)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSaveAs)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnLoadSchema)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.clbColumns)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.tDBSettings)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmInsertGenerator"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Insert Generator"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents tDBSettings As ctlDBSettings
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents clbColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents ScintillaControl2 As Scintilla.ScintillaControl
    Private WithEvents ScintillaControl1 As Scintilla.ScintillaControl
    Friend WithEvents btnLoadSchema As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnSaveAs As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGenerateSource As System.Windows.Forms.Button
    Friend WithEvents lblExistsColumn As System.Windows.Forms.Label
    Friend WithEvents cmbExists As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTablenames As System.Windows.Forms.ComboBox
End Class
