Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab12 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab13 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl23.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl23.Name = "UltraTabPageControl23"
        Me.UltraTabPageControl23.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel7.BackColor = System.Drawing.Color.AliceBlue
        Me.UcSentencingPanel7.CodeLookupGroup = ""
        Me.UcSentencingPanel7.CodeTitle = ""
        Me.UcSentencingPanel7.CodeVisible = True
        Me.UcSentencingPanel7.ConditionsLookupGroup = "XXX"
        Me.UcSentencingPanel7.ConditionsTitle = "XXX"
        Me.UcSentencingPanel7.ConditionsVisible = True
        Me.UcSentencingPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSentencingPanel7.Location = New System.Drawing.Point(0, 0)
        Me.UcSentencingPanel7.Margin = New System.Windows.Forms.Padding(47202, 309744, 47202, 309744)
        Me.UcSentencingPanel7.Name = "UcSentencingPanel7"
        Me.UcSentencingPanel7.Padding = New System.Windows.Forms.Padding(70803, 382929, 70803, 382929)
        Me.UcSentencingPanel7.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel7.TabIndex = 210
        Me.UcSentencingPanel7.TypeLookupGroup = ""
        Me.UcSentencingPanel7.TypeTitle = ""
        Me.UcSentencingPanel7.TypeVisible = True
        Me.UltraTabPageControl24.Controls.Add(Me.UcSentencingPanel8)
        Me.UltraTabPageControl24.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl24.Name = "UltraTabPageControl24"
        Me.UltraTabPageControl24.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel8.BackColor = System.Drawing.Color.AliceBlue
        Me.UcSentencingPanel8.CodeLookupGroup = "LicenseSuspendedCode"
        Me.UcSentencingPanel8.CodeTitle = "Length Code"
        Me.UcSentencingPanel8.CodeVisible = True
        Me.UcSentencingPanel8.ConditionsLookupGroup = "XXX"
        Me.UcSentencingPanel8.ConditionsTitle = "XXX"
        Me.UcSentencingPanel8.ConditionsVisible = True
        Me.UcSentencingPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSentencingPanel8.Location = New System.Drawing.Point(0, 0)
        Me.UcSentencingPanel8.Margin = New System.Windows.Forms.Padding(47202, 309744, 47202, 309744)
        Me.UcSentencingPanel8.Name = "UcSentencingPanel8"
        Me.UcSentencingPanel8.Padding = New System.Windows.Forms.Padding(70803, 382929, 70803, 382929)
        Me.UcSentencingPanel8.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel8.TabIndex = 211
        Me.UcSentencingPanel8.TypeLookupGroup = "DLAction"
        Me.UcSentencingPanel8.TypeTitle = "Suspension Type"
        Me.UcSentencingPanel8.TypeVisible = True
        Me.UltraTabPageControl25.Controls.Add(Me.UcSentencingPanel9)
        Me.UltraTabPageControl25.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl25.Name = "UltraTabPageControl25"
        Me.UltraTabPageControl25.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel9.BackColor = System.Drawing.Color.AliceBlue
        Me.UcSentencingPanel9.CodeLookupGroup = ""
        Me.UcSentencingPanel9.CodeTitle = ""
        Me.UcSentencingPanel9.CodeVisible = True
        Me.UcSentencingPanel9.ConditionsLookupGroup = "XXX"
        Me.UcSentencingPanel9.ConditionsTitle = "XXX"
        Me.UcSentencingPanel9.ConditionsVisible = True
        Me.UcSentencingPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcSentencingPanel9.Location = New System.Drawing.Point(0, 0)
        Me.UcSentencingPanel9.Margin = New System.Windows.Forms.Padding(47202, 309744, 47202, 309744)
        Me.UcSentencingPanel9.Name = "UcSentencingPanel9"
        Me.UcSentencingPanel9.Padding = New System.Windows.Forms.Padding(70803, 382929, 70803, 382929)
        Me.UcSentencingPanel9.Size = New System.Drawing.Size(633, 622)
        Me.UcSentencingPanel9.TabIndex = 212
        Me.UcSentencingPanel9.TypeLookupGroup = "DLRestriction"
        Me.UcSentencingPanel9.TypeTitle = "Restriction Type"
        Me.UcSentencingPanel9.TypeVisible = True
        Me.UltraTabPageControl26.Controls.Add(Me.Panel7)
        Me.UltraTabPageControl26.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl26.Name = "UltraTabPageControl26"
        Me.UltraTabPageControl26.Size = New System.Drawing.Size(633, 622)
        Me.Panel7.Controls.Add(Me.UcNumberPad2)
        Me.Panel7.Controls.Add(Me.LookupPanel4)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel7.Size = New System.Drawing.Size(633, 622)
        Me.Panel7.TabIndex = 1
        Me.UcNumberPad2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.UcNumberPad2.CostsOfSupervision = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumberPad2.CourtCosts = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumberPad2.Days = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumberPad2.DisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.Days
        Me.UcNumberPad2.Fines = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumberPad2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UcNumberPad2.Hours = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumberPad2.Location = New System.Drawing.Point(202, 7)
        Me.UcNumberPad2.Months = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumberPad2.Name = "UcNumberPad2"
        Me.UcNumberPad2.NonTermValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumberPad2.Padding = New System.Windows.Forms.Padding(1)
        Me.UcNumberPad2.Size = New System.Drawing.Size(202, 352)
        Me.UcNumberPad2.TabIndex = 1
        Me.UcNumberPad2.TermsVisible = True
        Me.UcNumberPad2.Title = "Community Service"
        Me.UcNumberPad2.TotalCostsAndFines = New Decimal(New Integer() {0, 0, 0, 0})
        Me.UcNumberPad2.Years = New Decimal(New Integer() {0, 0, 0, 0})
        Me.LookupPanel4.AllowMultiple = False
        Me.LookupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.LookupPanel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LookupPanel4.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.Horizontal
        Me.LookupPanel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LookupPanel4.Location = New System.Drawing.Point(7, 7)
        Me.LookupPanel4.LookupGroup = "Counties"
        Me.LookupPanel4.Name = "LookupPanel4"
        Me.LookupPanel4.OtherButtonText = "OTHER"
        Me.LookupPanel4.OtherSelected = False
        Me.LookupPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.LookupPanel4.SelectedItem = Nothing
        Me.LookupPanel4.ShowBorder = True
        Me.LookupPanel4.Size = New System.Drawing.Size(189, 608)
        Me.LookupPanel4.TabIndex = 0
        Me.LookupPanel4.Title = "County of Supervision"
        Me.LookupPanel4.Value = ""
        Me.UltraTabPageControl27.Controls.Add(Me.Panel8)
        Me.UltraTabPageControl27.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl27.Name = "UltraTabPageControl27"
        Me.UltraTabPageControl27.Size = New System.Drawing.Size(633, 622)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Controls.Add(Me.LookupPanel5)
        Me.Panel8.Controls.Add(Me.LookupPanel6)
        Me.Panel8.Controls.Add(Me.LookupPanel7)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel8.Size = New System.Drawing.Size(633, 622)
        Me.Panel8.TabIndex = 2
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Location = New System.Drawing.Point(35, 451)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel9.Size = New System.Drawing.Size(512, 141)
        Me.Panel9.TabIndex = 210
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Controls.Add(Me.TextBox1)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(1, 1)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel10.Size = New System.Drawing.Size(510, 139)
        Me.Panel10.TabIndex = 0
        Me.Label1.AutoEllipsis = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(502, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Other Sentencing Notes"
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(7, 25)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(495, 107)
        Me.TextBox1.TabIndex = 208
        Me.LookupPanel5.AllowMultiple = True
        Me.LookupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.LookupPanel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LookupPanel5.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.NoTitle
        Me.LookupPanel5.Location = New System.Drawing.Point(32759, 32736)
        Me.LookupPanel5.LookupGroup = "SentenceNotes"
        Me.LookupPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.LookupPanel5.Name = "LookupPanel5"
        Me.LookupPanel5.OtherButtonText = "OTHER"
        Me.LookupPanel5.OtherSelected = False
        Me.LookupPanel5.Padding = New System.Windows.Forms.Padding(8703, 880, 8703, 880)
        Me.LookupPanel5.SelectedItem = Nothing
        Me.LookupPanel5.ShowBorder = True
        Me.LookupPanel5.Size = New System.Drawing.Size(65535, 65535)
        Me.LookupPanel5.TabIndex = 209
        Me.LookupPanel5.Title = "Quick Sentencing Notes"
        Me.LookupPanel5.Value = ""
        Me.LookupPanel6.AllowMultiple = True
        Me.LookupPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.LookupPanel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LookupPanel6.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.NoTitle
        Me.LookupPanel6.Location = New System.Drawing.Point(32759, 32736)
        Me.LookupPanel6.LookupGroup = "SpecialSentenceProvision"
        Me.LookupPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.LookupPanel6.Name = "LookupPanel6"
        Me.LookupPanel6.OtherButtonText = "NONE SELECTED"
        Me.LookupPanel6.OtherSelected = False
        Me.LookupPanel6.Padding = New System.Windows.Forms.Padding(8703, 880, 8703, 880)
        Me.LookupPanel6.SelectedItem = Nothing
        Me.LookupPanel6.ShowBorder = True
        Me.LookupPanel6.Size = New System.Drawing.Size(65535, 65535)
        Me.LookupPanel6.TabIndex = 205
        Me.LookupPanel6.Title = "Special Provisions"
        Me.LookupPanel6.Value = ""
        Me.LookupPanel7.AllowMultiple = True
        Me.LookupPanel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.LookupPanel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LookupPanel7.DisplayMode = FENRIZA.Court.CourtControls.Touch.LookupPanel.PanelDisplayMode.NoTitle
        Me.LookupPanel7.Location = New System.Drawing.Point(32759, 32736)
        Me.LookupPanel7.LookupGroup = "SentenceProvision"
        Me.LookupPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.LookupPanel7.Name = "LookupPanel7"
        Me.LookupPanel7.OtherButtonText = "NONE SELECTED"
        Me.LookupPanel7.OtherSelected = False
        Me.LookupPanel7.Padding = New System.Windows.Forms.Padding(8703, 880, 8703, 880)
        Me.LookupPanel7.SelectedItem = Nothing
        Me.LookupPanel7.ShowBorder = True
        Me.LookupPanel7.Size = New System.Drawing.Size(65535, 65535)
        Me.LookupPanel7.TabIndex = 204
        Me.LookupPanel7.Title = "Provisions"
        Me.LookupPanel7.Value = ""
        Me.UltraTabPageControl29.Controls.Add(Me.pnlCases)
        Me.UltraTabPageControl29.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl29.Name = "UltraTabPageControl29"
        Me.UltraTabPageControl29.Size = New System.Drawing.Size(1252, 899)
        Me.pnlCases.BackColor = System.Drawing.Color.Transparent
        Me.pnlCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pnlCases.Location = New System.Drawing.Point(0, 0)
        Me.pnlCases.Name = "pnlCases"
        Me.pnlCases.Size = New System.Drawing.Size(1252, 899)
        Me.pnlCases.TabIndex = 0
        Me.UltraTabPageControl30.Controls.Add(Me.utc)
        Me.UltraTabPageControl30.Controls.Add(Me.usplitQuickButtons)
        Me.UltraTabPageControl30.Controls.Add(Me.Panel12)
        Me.UltraTabPageControl30.Location = New System.Drawing.Point(1, 31)
        Me.UltraTabPageControl30.Name = "UltraTabPageControl30"
        Me.UltraTabPageControl30.Size = New System.Drawing.Size(1252, 899)
        Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.utc.ActiveTabAppearance = Appearance
        Appearance7.BackColor = System.Drawing.Color.Gainsboro
        Appearance7.BackColor2 = System.Drawing.Color.AliceBlue
        Appearance7.BorderColor = System.Drawing.Color.Transparent
        Appearance7.BorderColor2 = System.Drawing.Color.Transparent
        Me.utc.Appearance = Appearance7
        Me.utc.CloseButtonLocation = CType(1, Infragistics.Win.UltraWinTabs.TabCloseButtonLocation)
        Me.utc.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utc.Controls.Add(Me.UltraTabPageControl13)
        Me.utc.Controls.Add(Me.UltraTabPageControl2)
        Me.utc.Controls.Add(Me.UltraTabPageControl14)
        Me.utc.Controls.Add(Me.UltraTabPageControl16)
        Me.utc.Controls.Add(Me.UltraTabPageControl1)
        Me.utc.Controls.Add(Me.UltraTabPageControl28)
        Me.utc.Controls.Add(Me.UltraTabPageControl31)
        Me.utc.Controls.Add(Me.UltraTabPageControl32)
        Me.utc.Controls.Add(Me.UltraTabPageControl33)
        Me.utc.Controls.Add(Me.UltraTabPageControl34)
        Me.utc.Controls.Add(Me.UltraTabPageControl35)
        Me.utc.Controls.Add(Me.UltraTabPageControl37)
        Me.utc.Controls.Add(Me.UltraTabPageControl38)
        Me.utc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utc.Location = New System.Drawing.Point(167, 0)
        Me.utc.Name = "utc"
        Appearance11.BorderColor = System.Drawing.Color.Transparent
        Appearance11.BorderColor2 = System.Drawing.Color.Transparent
        Me.utc.SelectedTabAppearance = Appearance11
        Me.utc.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utc.Size = New System.Drawing.Size(1085, 899)
        Me.utc.Style = CType(8, Infragistics.Win.UltraWinTabControl.UltraTabControlStyle)
        Me.utc.TabIndex = 0
        Me.utc.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.TopLeft
        UltraTab7.Key = "Sentencing"
        UltraTab7.TabPage = Me.UltraTabPageControl2
        UltraTab7.Text = ""
        UltraTab8.Key = "Fees"
        UltraTab8.TabPage = Me.UltraTabPageControl13
        UltraTab8.Text = ""
        UltraTab9.Key = "Forms"
        UltraTab9.TabPage = Me.UltraTabPageControl14
        UltraTab9.Text = ""
        UltraTab1.TabPage = Me.UltraTabPageControl16
        UltraTab1.Text = ""
        UltraTab1.Visible = False
        UltraTab2.Key = "Dockets"
        UltraTab2.TabPage = Me.UltraTabPageControl1
        UltraTab2.Text = ""
        UltraTab3.Key = "Motions"
        UltraTab3.TabPage = Me.UltraTabPageControl28
        UltraTab3.Text = ""
        UltraTab4.Key = "Compliances"
        UltraTab4.TabPage = Me.UltraTabPageControl31
        UltraTab4.Text = ""
        UltraTab5.Key = "ProsecutorPhase"
        UltraTab5.TabPage = Me.UltraTabPageControl32
        UltraTab5.Text = ""
        UltraTab6.Key = "Events"
        UltraTab6.TabPage = Me.UltraTabPageControl33
        UltraTab6.Text = ""
        UltraTab10.Key = "ProcessActions"
        UltraTab10.TabPage = Me.UltraTabPageControl34
        UltraTab10.Text = ""
        UltraTab11.Key = "CourtAppearance"
        UltraTab11.TabPage = Me.UltraTabPageControl35
        UltraTab11.Text = ""
        UltraTab12.Key = "Summary"
        UltraTab12.TabPage = Me.UltraTabPageControl37
        UltraTab12.Text = ""
        UltraTab13.Key = "MuniSentencing"
        UltraTab13.TabPage = Me.UltraTabPageControl38
        UltraTab13.Text = ""
        Me.utc.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab7, UltraTab8, UltraTab9, UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab10, UltraTab11, UltraTab12, UltraTab13})
        Me.utc.TabSize = New System.Drawing.Size(0, 15)
        Me.utc.UseMnemonics = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1085, 899)
        Appearance8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.usplitQuickButtons.Appearance = Appearance8
        Me.usplitQuickButtons.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance12.BackColor = System.Drawing.Color.SteelBlue
        Me.usplitQuickButtons.ButtonAppearance = Appearance12
        Me.usplitQuickButtons.Location = New System.Drawing.Point(157, 0)
        Me.usplitQuickButtons.Name = "usplitQuickButtons"
        Me.usplitQuickButtons.RestoreExtent = 157
        Me.usplitQuickButtons.Size = New System.Drawing.Size(10, 899)
        Me.usplitQuickButtons.TabIndex = 6
        Me.Panel12.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel12.Controls.Add(Me.Panel14)
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel12.Size = New System.Drawing.Size(157, 899)
        Me.Panel12.TabIndex = 5
        Me.Panel14.AutoScroll = True
        Me.Panel14.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel14.Controls.Add(Me.MuniSentencingButton)
        Me.Panel14.Controls.Add(Me.SummaryButton)
        Me.Panel14.Controls.Add(Me.FormsButton)
        Me.Panel14.Controls.Add(Me.ProsecutorPhaseButton)
        Me.Panel14.Controls.Add(Me.ProcessActionsButton)
        Me.Panel14.Controls.Add(Me.EventsButton)
        Me.Panel14.Controls.Add(Me.CompliancesButton)
        Me.Panel14.Controls.Add(Me.MotionsButton)
        Me.Panel14.Controls.Add(Me.FeesButton)
        Me.Panel14.Controls.Add(Me.DocketsButton)
        Me.Panel14.Controls.Add(Me.SentencingButton)
        Me.Panel14.Controls.Add(Me.AppearanceButton)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(1, 21)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(155, 877)
        Me.Panel14.TabIndex = 1
        Me.MuniSentencingButton.AutoEllipsis = True
        Me.MuniSentencingButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MuniSentencingButton.ComboItem = Nothing
        Me.MuniSentencingButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MuniSentencingButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.MuniSentencingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.MuniSentencingButton.ForeColor = System.Drawing.Color.Black
        Me.MuniSentencingButton.GlowColor = System.Drawing.Color.White
        Me.MuniSentencingButton.ICP = False
        Me.MuniSentencingButton.ICPComboCollectionName = ""
        Me.MuniSentencingButton.ICPSelectionTitle = ""
        Me.MuniSentencingButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.MuniSentencingButton.Image = CType(resources.GetObject("MuniSentencingButton.Image"), System.Drawing.Image)
        Me.MuniSentencingButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MuniSentencingButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.MuniSentencingButton.Location = New System.Drawing.Point(3, 564)
        Me.MuniSentencingButton.Lookup = Nothing
        Me.MuniSentencingButton.Name = "MuniSentencingButton"
        Me.MuniSentencingButton.Selected_Silent = False
        Me.MuniSentencingButton.Size = New System.Drawing.Size(147, 50)
        Me.MuniSentencingButton.TabIndex = 225
        Me.MuniSentencingButton.Tag = "MuniSentencing"
        Me.MuniSentencingButton.Text = "SENTENCING"
        Me.SummaryButton.AutoEllipsis = True
        Me.SummaryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.SummaryButton.ComboItem = Nothing
        Me.SummaryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SummaryButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.SummaryButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.SummaryButton.ForeColor = System.Drawing.Color.Black
        Me.SummaryButton.GlowColor = System.Drawing.Color.White
        Me.SummaryButton.ICP = False
        Me.SummaryButton.ICPComboCollectionName = ""
        Me.SummaryButton.ICPSelectionTitle = ""
        Me.SummaryButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.SummaryButton.Image = CType(resources.GetObject("SummaryButton.Image"), System.Drawing.Image)
        Me.SummaryButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SummaryButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.SummaryButton.Location = New System.Drawing.Point(3, 620)
        Me.SummaryButton.Lookup = Nothing
        Me.SummaryButton.Name = "SummaryButton"
        Me.SummaryButton.Selected_Silent = False
        Me.SummaryButton.Size = New System.Drawing.Size(147, 50)
        Me.SummaryButton.TabIndex = 224
        Me.SummaryButton.Tag = "Summary"
        Me.SummaryButton.Text = "SUMMARY"
        Me.FormsButton.AutoEllipsis = True
        Me.FormsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FormsButton.ComboItem = Nothing
        Me.FormsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormsButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.FormsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.FormsButton.ForeColor = System.Drawing.Color.Black
        Me.FormsButton.GlowColor = System.Drawing.Color.White
        Me.FormsButton.ICP = False
        Me.FormsButton.ICPComboCollectionName = ""
        Me.FormsButton.ICPSelectionTitle = ""
        Me.FormsButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.FormsButton.Image = CType(resources.GetObject("FormsButton.Image"), System.Drawing.Image)
        Me.FormsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FormsButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.FormsButton.Location = New System.Drawing.Point(2, 508)
        Me.FormsButton.Lookup = Nothing
        Me.FormsButton.Name = "FormsButton"
        Me.FormsButton.Selected_Silent = False
        Me.FormsButton.Size = New System.Drawing.Size(147, 50)
        Me.FormsButton.TabIndex = 223
        Me.FormsButton.Tag = "Forms"
        Me.FormsButton.Text = "PRINT FORMS"
        Me.ProsecutorPhaseButton.AutoEllipsis = True
        Me.ProsecutorPhaseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ProsecutorPhaseButton.ComboItem = Nothing
        Me.ProsecutorPhaseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProsecutorPhaseButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.ProsecutorPhaseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProsecutorPhaseButton.ForeColor = System.Drawing.Color.Black
        Me.ProsecutorPhaseButton.GlowColor = System.Drawing.Color.White
        Me.ProsecutorPhaseButton.ICP = False
        Me.ProsecutorPhaseButton.ICPComboCollectionName = ""
        Me.ProsecutorPhaseButton.ICPSelectionTitle = ""
        Me.ProsecutorPhaseButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.ProsecutorPhaseButton.Image = CType(resources.GetObject("ProsecutorPhaseButton.Image"), System.Drawing.Image)
        Me.ProsecutorPhaseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ProsecutorPhaseButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.ProsecutorPhaseButton.Location = New System.Drawing.Point(3, 116)
        Me.ProsecutorPhaseButton.Lookup = Nothing
        Me.ProsecutorPhaseButton.Name = "ProsecutorPhaseButton"
        Me.ProsecutorPhaseButton.Selected_Silent = False
        Me.ProsecutorPhaseButton.Size = New System.Drawing.Size(147, 50)
        Me.ProsecutorPhaseButton.TabIndex = 221
        Me.ProsecutorPhaseButton.Tag = "ProsecutorPhase"
        Me.ProsecutorPhaseButton.Text = "PROSECUTOR"
        Me.ProcessActionsButton.AutoEllipsis = True
        Me.ProcessActionsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.ProcessActionsButton.ComboItem = Nothing
        Me.ProcessActionsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProcessActionsButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.ProcessActionsButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ProcessActionsButton.ForeColor = System.Drawing.Color.Black
        Me.ProcessActionsButton.GlowColor = System.Drawing.Color.White
        Me.ProcessActionsButton.ICP = False
        Me.ProcessActionsButton.ICPComboCollectionName = ""
        Me.ProcessActionsButton.ICPSelectionTitle = ""
        Me.ProcessActionsButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.ProcessActionsButton.Image = CType(resources.GetObject("ProcessActionsButton.Image"), System.Drawing.Image)
        Me.ProcessActionsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ProcessActionsButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.ProcessActionsButton.Location = New System.Drawing.Point(3, 60)
        Me.ProcessActionsButton.Lookup = Nothing
        Me.ProcessActionsButton.Name = "ProcessActionsButton"
        Me.ProcessActionsButton.Selected_Silent = False
        Me.ProcessActionsButton.Size = New System.Drawing.Size(147, 50)
        Me.ProcessActionsButton.TabIndex = 220
        Me.ProcessActionsButton.Tag = "ProcessActions"
        Me.ProcessActionsButton.Text = "      PROCESS ACTIONS"
        Me.EventsButton.AutoEllipsis = True
        Me.EventsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.EventsButton.ComboItem = Nothing
        Me.EventsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EventsButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.EventsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.EventsButton.ForeColor = System.Drawing.Color.Black
        Me.EventsButton.GlowColor = System.Drawing.Color.White
        Me.EventsButton.ICP = False
        Me.EventsButton.ICPComboCollectionName = ""
        Me.EventsButton.ICPSelectionTitle = ""
        Me.EventsButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.EventsButton.Image = CType(resources.GetObject("EventsButton.Image"), System.Drawing.Image)
        Me.EventsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EventsButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.EventsButton.Location = New System.Drawing.Point(3, 452)
        Me.EventsButton.Lookup = Nothing
        Me.EventsButton.Name = "EventsButton"
        Me.EventsButton.Selected_Silent = False
        Me.EventsButton.Size = New System.Drawing.Size(147, 50)
        Me.EventsButton.TabIndex = 219
        Me.EventsButton.Tag = "Events"
        Me.EventsButton.Text = "EVENTS"
        Me.CompliancesButton.AutoEllipsis = True
        Me.CompliancesButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.CompliancesButton.ComboItem = Nothing
        Me.CompliancesButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CompliancesButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.CompliancesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CompliancesButton.ForeColor = System.Drawing.Color.Black
        Me.CompliancesButton.GlowColor = System.Drawing.Color.White
        Me.CompliancesButton.ICP = False
        Me.CompliancesButton.ICPComboCollectionName = ""
        Me.CompliancesButton.ICPSelectionTitle = ""
        Me.CompliancesButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.CompliancesButton.Image = CType(resources.GetObject("CompliancesButton.Image"), System.Drawing.Image)
        Me.CompliancesButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CompliancesButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.CompliancesButton.Location = New System.Drawing.Point(3, 396)
        Me.CompliancesButton.Lookup = Nothing
        Me.CompliancesButton.Name = "CompliancesButton"
        Me.CompliancesButton.Selected_Silent = False
        Me.CompliancesButton.Size = New System.Drawing.Size(147, 50)
        Me.CompliancesButton.TabIndex = 218
        Me.CompliancesButton.Tag = "Compliances"
        Me.CompliancesButton.Text = "COMPLIANCES"
        Me.MotionsButton.AutoEllipsis = True
        Me.MotionsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.MotionsButton.ComboItem = Nothing
        Me.MotionsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MotionsButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.MotionsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.MotionsButton.ForeColor = System.Drawing.Color.Black
        Me.MotionsButton.GlowColor = System.Drawing.Color.White
        Me.MotionsButton.ICP = False
        Me.MotionsButton.ICPComboCollectionName = ""
        Me.MotionsButton.ICPSelectionTitle = ""
        Me.MotionsButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.MotionsButton.Image = CType(resources.GetObject("MotionsButton.Image"), System.Drawing.Image)
        Me.MotionsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MotionsButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.MotionsButton.Location = New System.Drawing.Point(3, 340)
        Me.MotionsButton.Lookup = Nothing
        Me.MotionsButton.Name = "MotionsButton"
        Me.MotionsButton.Selected_Silent = False
        Me.MotionsButton.Size = New System.Drawing.Size(147, 50)
        Me.MotionsButton.TabIndex = 217
        Me.MotionsButton.Tag = "Motions"
        Me.MotionsButton.Text = "MOTIONS"
        Me.FeesButton.AutoEllipsis = True
        Me.FeesButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FeesButton.ComboItem = Nothing
        Me.FeesButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FeesButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.FeesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.FeesButton.ForeColor = System.Drawing.Color.Black
        Me.FeesButton.GlowColor = System.Drawing.Color.White
        Me.FeesButton.ICP = False
        Me.FeesButton.ICPComboCollectionName = ""
        Me.FeesButton.ICPSelectionTitle = ""
        Me.FeesButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.FeesButton.Image = CType(resources.GetObject("FeesButton.Image"), System.Drawing.Image)
        Me.FeesButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.FeesButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.FeesButton.Location = New System.Drawing.Point(3, 228)
        Me.FeesButton.Lookup = Nothing
        Me.FeesButton.Name = "FeesButton"
        Me.FeesButton.Selected_Silent = False
        Me.FeesButton.Size = New System.Drawing.Size(147, 50)
        Me.FeesButton.TabIndex = 216
        Me.FeesButton.Tag = "Fees"
        Me.FeesButton.Text = "      COSTS AND FINES"
        Me.DocketsButton.AutoEllipsis = True
        Me.DocketsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.DocketsButton.ComboItem = Nothing
        Me.DocketsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DocketsButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.DocketsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.DocketsButton.ForeColor = System.Drawing.Color.Black
        Me.DocketsButton.GlowColor = System.Drawing.Color.White
        Me.DocketsButton.ICP = False
        Me.DocketsButton.ICPComboCollectionName = ""
        Me.DocketsButton.ICPSelectionTitle = ""
        Me.DocketsButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.DocketsButton.Image = CType(resources.GetObject("DocketsButton.Image"), System.Drawing.Image)
        Me.DocketsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DocketsButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.DocketsButton.Location = New System.Drawing.Point(3, 284)
        Me.DocketsButton.Lookup = Nothing
        Me.DocketsButton.Name = "DocketsButton"
        Me.DocketsButton.Selected_Silent = False
        Me.DocketsButton.Size = New System.Drawing.Size(147, 50)
        Me.DocketsButton.TabIndex = 215
        Me.DocketsButton.Tag = "Dockets"
        Me.DocketsButton.Text = "DOCKETS"
        Me.SentencingButton.AutoEllipsis = True
        Me.SentencingButton.BackColor = System.Drawing.Color.DarkOrange
        Me.SentencingButton.ComboItem = Nothing
        Me.SentencingButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SentencingButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.SentencingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.SentencingButton.ForeColor = System.Drawing.Color.Black
        Me.SentencingButton.GlowColor = System.Drawing.Color.White
        Me.SentencingButton.ICP = False
        Me.SentencingButton.ICPComboCollectionName = ""
        Me.SentencingButton.ICPSelectionTitle = ""
        Me.SentencingButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.SentencingButton.Image = CType(resources.GetObject("SentencingButton.Image"), System.Drawing.Image)
        Me.SentencingButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SentencingButton.InnerBorderColor = System.Drawing.Color.DarkOrange
        Me.SentencingButton.Location = New System.Drawing.Point(3, 172)
        Me.SentencingButton.Lookup = Nothing
        Me.SentencingButton.Name = "SentencingButton"
        Me.SentencingButton.Selected = True
        Me.SentencingButton.Selected_Silent = True
        Me.SentencingButton.Size = New System.Drawing.Size(147, 50)
        Me.SentencingButton.TabIndex = 214
        Me.SentencingButton.Tag = "Sentencing"
        Me.SentencingButton.Text = "SENTENCING"
        Me.AppearanceButton.AutoEllipsis = True
        Me.AppearanceButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.AppearanceButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AppearanceButton.ComboItem = Nothing
        Me.AppearanceButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AppearanceButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Text
        Me.AppearanceButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppearanceButton.ForeColor = System.Drawing.Color.Black
        Me.AppearanceButton.GlowColor = System.Drawing.Color.White
        Me.AppearanceButton.ICP = False
        Me.AppearanceButton.ICPComboCollectionName = ""
        Me.AppearanceButton.ICPSelectionTitle = ""
        Me.AppearanceButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.ICPCombo
        Me.AppearanceButton.Image = CType(resources.GetObject("AppearanceButton.Image"), System.Drawing.Image)
        Me.AppearanceButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AppearanceButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.AppearanceButton.Location = New System.Drawing.Point(3, 4)
        Me.AppearanceButton.Lookup = Nothing
        Me.AppearanceButton.Name = "AppearanceButton"
        Me.AppearanceButton.Selected_Silent = False
        Me.AppearanceButton.Size = New System.Drawing.Size(147, 50)
        Me.AppearanceButton.TabIndex = 222
        Me.AppearanceButton.Tag = "CourtAppearance"
        Me.AppearanceButton.Text = "APPEARANCE"
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.Controls.Add(Me.lblTitle)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(1, 1)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(155, 20)
        Me.Panel13.TabIndex = 0
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(155, 19)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Quick Links"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Appearance20.BackColor = System.Drawing.Color.AliceBlue
        Appearance20.BackColor2 = System.Drawing.Color.AliceBlue
        Me.UltraTabControl2.ActiveTabAppearance = Appearance20
        Appearance13.BackColor = System.Drawing.Color.AliceBlue
        Appearance13.BackColor2 = System.Drawing.Color.AliceBlue
        Me.UltraTabControl2.Appearance = Appearance13
        Me.UltraTabControl2.CloseButtonLocation = CType(1, Infragistics.Win.UltraWinTabs.TabCloseButtonLocation)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl17)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl18)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl19)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl20)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl21)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl22)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl23)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl24)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl25)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl26)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl27)
        Me.UltraTabControl2.ImageSize = New System.Drawing.Size(24, 24)
        Me.UltraTabControl2.Location = New System.Drawing.Point(3, 19)
        Me.UltraTabControl2.Name = "UltraTabControl2"
        Me.UltraTabControl2.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.UltraTabControl2.Size = New System.Drawing.Size(839, 626)
        Me.UltraTabControl2.Style = CType(1, Infragistics.Win.UltraWinTabControl.UltraTabControlStyle)
        Me.UltraTabControl2.TabIndex = 203
        Me.UltraTabControl2.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
        Me.UltraTabControl2.TabPadding = New System.Drawing.Size(1, 15)
    End Sub

End Class
