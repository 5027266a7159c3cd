<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSentencingPanel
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
        Me.lkpCode = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.lkpConditions = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.cmdClearAll = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.numPad = New FENRIZA.Court.CourtControls.Touch.ucNumberPad()
        Me.lkpType = New FENRIZA.Court.CourtControls.Touch.LookupPanel()
        Me.SuspendLayout()
        '
        'lkpCode
        '
        Me.lkpCode.AllowMultiple = False
        Me.lkpCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lkpCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lkpCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lkpCode.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.[Default]
        Me.lkpCode.Location = New System.Drawing.Point(161, 4)
        Me.lkpCode.LookupGroup = ""
        Me.lkpCode.Name = "lkpCode"
        Me.lkpCode.OtherButtonText = "OTHER"
        Me.lkpCode.OtherSelected = False
        Me.lkpCode.Padding = New System.Windows.Forms.Padding(1)
        Me.lkpCode.SelectedItem = Nothing
        Me.lkpCode.ShowBorder = True
        Me.lkpCode.Size = New System.Drawing.Size(150, 523)
        Me.lkpCode.TabIndex = 208
        Me.lkpCode.Title = "Code Title"
        Me.lkpCode.Value = ""
        '
        'lkpConditions
        '
        Me.lkpConditions.AllowMultiple = True
        Me.lkpConditions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lkpConditions.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lkpConditions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lkpConditions.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.MultipleSelections
        Me.lkpConditions.Location = New System.Drawing.Point(161, 4)
        Me.lkpConditions.LookupGroup = "Condition"
        Me.lkpConditions.Name = "lkpConditions"
        Me.lkpConditions.OtherButtonText = "OTHER"
        Me.lkpConditions.OtherSelected = False
        Me.lkpConditions.Padding = New System.Windows.Forms.Padding(1)
        Me.lkpConditions.SelectedItem = Nothing
        Me.lkpConditions.ShowBorder = True
        Me.lkpConditions.Size = New System.Drawing.Size(150, 523)
        Me.lkpConditions.TabIndex = 211
        Me.lkpConditions.Title = "Conditions Title"
        Me.lkpConditions.Value = ""
        Me.lkpConditions.Visible = False
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdClearAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.cmdClearAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdClearAll.ForeColor = System.Drawing.Color.Black
        Me.cmdClearAll.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.cmdClearAll.Location = New System.Drawing.Point(317, 460)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.Size = New System.Drawing.Size(200, 55)
        Me.cmdClearAll.TabIndex = 210
        Me.cmdClearAll.Tag = "False"
        Me.cmdClearAll.Text = "CLEAR ALL"
        '
        'numPad
        '
        Me.numPad.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.numPad.CostsOfSupervision = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.CourtCosts = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Days = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.DisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.TermLength
        Me.numPad.Fines = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Hours = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Location = New System.Drawing.Point(317, 4)
        Me.numPad.Months = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Name = "numPad"
        Me.numPad.NonTermValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Padding = New System.Windows.Forms.Padding(1)
        Me.numPad.Size = New System.Drawing.Size(200, 351)
        Me.numPad.TabIndex = 207
        Me.numPad.TermsVisible = True
        Me.numPad.Title = "Length of Term"
        Me.numPad.TotalCostsAndFines = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Years = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lkpType
        '
        Me.lkpType.AllowMultiple = False
        Me.lkpType.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lkpType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lkpType.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.[Default]
        Me.lkpType.Dock = System.Windows.Forms.DockStyle.Left
        Me.lkpType.Location = New System.Drawing.Point(4, 4)
        Me.lkpType.LookupGroup = ""
        Me.lkpType.Name = "lkpType"
        Me.lkpType.OtherButtonText = "OTHER"
        Me.lkpType.OtherSelected = False
        Me.lkpType.Padding = New System.Windows.Forms.Padding(1)
        Me.lkpType.SelectedItem = Nothing
        Me.lkpType.ShowBorder = True
        Me.lkpType.Size = New System.Drawing.Size(150, 523)
        Me.lkpType.TabIndex = 209
        Me.lkpType.Title = "Type Title"
        Me.lkpType.Value = ""
        '
        'ucSentencingPanel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.lkpCode)
        Me.Controls.Add(Me.lkpConditions)
        Me.Controls.Add(Me.cmdClearAll)
        Me.Controls.Add(Me.numPad)
        Me.Controls.Add(Me.lkpType)
        Me.Name = "ucSentencingPanel"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.Size = New System.Drawing.Size(522, 531)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents numPad As FENRIZA.Court.CourtControls.Touch.ucNumberPad
    Private WithEvents cmdClearAll As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents lkpCode As FENRIZA.Court.CourtControls.Touch.LookupPanel
    Friend WithEvents lkpType As FENRIZA.Court.CourtControls.Touch.LookupPanel
    Friend WithEvents lkpConditions As FENRIZA.Court.CourtControls.Touch.LookupPanel

End Class
