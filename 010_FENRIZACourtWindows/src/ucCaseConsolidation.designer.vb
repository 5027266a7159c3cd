<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseConsolidation
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            'This needed to be added to insure proper memory cleanup.
            PreDispose()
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseConsolidation))
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.btnNextStart = New System.Windows.Forms.Button()
        Me.ugbDocketingOptions = New Infragistics.Win.Misc.UltraGroupBox()
        Me.radUseThisDate = New System.Windows.Forms.RadioButton()
        Me.radUseOriginalDocketDate = New System.Windows.Forms.RadioButton()
        Me.ugbAutoOptions = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkDisableAutoDockets = New System.Windows.Forms.CheckBox()
        Me.chkDisableAutoAlerts = New System.Windows.Forms.CheckBox()
        Me.chkDisableAutoTasks = New System.Windows.Forms.CheckBox()
        Me.chkDisableAutoCompliances = New System.Windows.Forms.CheckBox()
        Me.ugbTarget = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblTargetCase = New System.Windows.Forms.Label()
        Me.ugbConsolidateCases = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.btnBackParties = New System.Windows.Forms.Button()
        Me.btnNextParties = New System.Windows.Forms.Button()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgPartyType = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkSelectAllParties = New System.Windows.Forms.CheckBox()
        Me.tvParties = New System.Windows.Forms.TreeView()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.btnBackDockets = New System.Windows.Forms.Button()
        Me.btnNextDockets = New System.Windows.Forms.Button()
        Me.ugbDockets = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkSelectAllDockets = New System.Windows.Forms.CheckBox()
        Me.tvDockets = New System.Windows.Forms.TreeView()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.btnBackCharges = New System.Windows.Forms.Button()
        Me.btnNextCharges = New System.Windows.Forms.Button()
        Me.ugbCharges = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkSelectAllCharges = New System.Windows.Forms.CheckBox()
        Me.tvCharges = New System.Windows.Forms.TreeView()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.btnBackBonds = New System.Windows.Forms.Button()
        Me.btnNextBonds = New System.Windows.Forms.Button()
        Me.ugbBonds = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkSelectAllBonds = New System.Windows.Forms.CheckBox()
        Me.tvBonds = New System.Windows.Forms.TreeView()
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.btnBackWarrants = New System.Windows.Forms.Button()
        Me.btnNextWarrants = New System.Windows.Forms.Button()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkSelectAllWarrants = New System.Windows.Forms.CheckBox()
        Me.tvWarrants = New System.Windows.Forms.TreeView()
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lblProgressMessage = New System.Windows.Forms.Label()
        Me.pbProgress = New System.Windows.Forms.ProgressBar()
        Me.btnBackFinish = New System.Windows.Forms.Button()
        Me.btnConsolidate = New System.Windows.Forms.Button()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.utcWizard = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.ugbDocketingOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDocketingOptions.SuspendLayout()
        CType(Me.ugbAutoOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAutoOptions.SuspendLayout()
        CType(Me.ugbTarget, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbTarget.SuspendLayout()
        CType(Me.ugbConsolidateCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.fgPartyType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.ugbDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDockets.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.ugbCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCharges.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.ugbBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbBonds.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.UltraTabPageControl7.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.utcWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcWizard.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.btnNextStart)
        Me.UltraTabPageControl1.Controls.Add(Me.ugbDocketingOptions)
        Me.UltraTabPageControl1.Controls.Add(Me.ugbAutoOptions)
        Me.UltraTabPageControl1.Controls.Add(Me.ugbTarget)
        Me.UltraTabPageControl1.Controls.Add(Me.ugbConsolidateCases)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(742, 464)
        '
        'btnNextStart
        '
        Me.btnNextStart.Location = New System.Drawing.Point(589, 421)
        Me.btnNextStart.Name = "btnNextStart"
        Me.btnNextStart.Size = New System.Drawing.Size(132, 23)
        Me.btnNextStart.TabIndex = 8
        Me.btnNextStart.Text = "Next"
        Me.btnNextStart.UseVisualStyleBackColor = True
        '
        'ugbDocketingOptions
        '
        Me.ugbDocketingOptions.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.ugbDocketingOptions.Controls.Add(Me.radUseThisDate)
        Me.ugbDocketingOptions.Controls.Add(Me.radUseOriginalDocketDate)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.SizeInPoints = 10.0!
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbDocketingOptions.HeaderAppearance = Appearance1
        Me.ugbDocketingOptions.Location = New System.Drawing.Point(374, 225)
        Me.ugbDocketingOptions.Name = "ugbDocketingOptions"
        Me.ugbDocketingOptions.Size = New System.Drawing.Size(349, 172)
        Me.ugbDocketingOptions.TabIndex = 7
        Me.ugbDocketingOptions.Text = "Docketing Options"
        Me.ugbDocketingOptions.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'radUseThisDate
        '
        Me.radUseThisDate.AutoSize = True
        Me.radUseThisDate.BackColor = System.Drawing.Color.Transparent
        Me.radUseThisDate.Location = New System.Drawing.Point(40, 69)
        Me.radUseThisDate.Name = "radUseThisDate"
        Me.radUseThisDate.Size = New System.Drawing.Size(110, 17)
        Me.radUseThisDate.TabIndex = 1
        Me.radUseThisDate.TabStop = True
        Me.radUseThisDate.Text = "Use Today's Date"
        Me.radUseThisDate.UseVisualStyleBackColor = False
        '
        'radUseOriginalDocketDate
        '
        Me.radUseOriginalDocketDate.AutoSize = True
        Me.radUseOriginalDocketDate.BackColor = System.Drawing.Color.Transparent
        Me.radUseOriginalDocketDate.Location = New System.Drawing.Point(40, 46)
        Me.radUseOriginalDocketDate.Name = "radUseOriginalDocketDate"
        Me.radUseOriginalDocketDate.Size = New System.Drawing.Size(146, 17)
        Me.radUseOriginalDocketDate.TabIndex = 0
        Me.radUseOriginalDocketDate.TabStop = True
        Me.radUseOriginalDocketDate.Text = "Use Original Docket Date"
        Me.radUseOriginalDocketDate.UseVisualStyleBackColor = False
        '
        'ugbAutoOptions
        '
        Me.ugbAutoOptions.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.ugbAutoOptions.Controls.Add(Me.chkDisableAutoDockets)
        Me.ugbAutoOptions.Controls.Add(Me.chkDisableAutoAlerts)
        Me.ugbAutoOptions.Controls.Add(Me.chkDisableAutoTasks)
        Me.ugbAutoOptions.Controls.Add(Me.chkDisableAutoCompliances)
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.SizeInPoints = 10.0!
        Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbAutoOptions.HeaderAppearance = Appearance4
        Me.ugbAutoOptions.Location = New System.Drawing.Point(19, 225)
        Me.ugbAutoOptions.Name = "ugbAutoOptions"
        Me.ugbAutoOptions.Size = New System.Drawing.Size(349, 172)
        Me.ugbAutoOptions.TabIndex = 6
        Me.ugbAutoOptions.Text = "Auto Options"
        Me.ugbAutoOptions.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkDisableAutoDockets
        '
        Me.chkDisableAutoDockets.AutoSize = True
        Me.chkDisableAutoDockets.BackColor = System.Drawing.Color.Transparent
        Me.chkDisableAutoDockets.Location = New System.Drawing.Point(37, 46)
        Me.chkDisableAutoDockets.Name = "chkDisableAutoDockets"
        Me.chkDisableAutoDockets.Size = New System.Drawing.Size(129, 17)
        Me.chkDisableAutoDockets.TabIndex = 2
        Me.chkDisableAutoDockets.Text = "Disable Auto-Dockets"
        Me.chkDisableAutoDockets.UseVisualStyleBackColor = False
        '
        'chkDisableAutoAlerts
        '
        Me.chkDisableAutoAlerts.AutoSize = True
        Me.chkDisableAutoAlerts.BackColor = System.Drawing.Color.Transparent
        Me.chkDisableAutoAlerts.Location = New System.Drawing.Point(37, 115)
        Me.chkDisableAutoAlerts.Name = "chkDisableAutoAlerts"
        Me.chkDisableAutoAlerts.Size = New System.Drawing.Size(115, 17)
        Me.chkDisableAutoAlerts.TabIndex = 5
        Me.chkDisableAutoAlerts.Text = "Disable Auto-Alerts"
        Me.chkDisableAutoAlerts.UseVisualStyleBackColor = False
        '
        'chkDisableAutoTasks
        '
        Me.chkDisableAutoTasks.AutoSize = True
        Me.chkDisableAutoTasks.BackColor = System.Drawing.Color.Transparent
        Me.chkDisableAutoTasks.Location = New System.Drawing.Point(37, 69)
        Me.chkDisableAutoTasks.Name = "chkDisableAutoTasks"
        Me.chkDisableAutoTasks.Size = New System.Drawing.Size(118, 17)
        Me.chkDisableAutoTasks.TabIndex = 3
        Me.chkDisableAutoTasks.Text = "Disable Auto-Tasks"
        Me.chkDisableAutoTasks.UseVisualStyleBackColor = False
        '
        'chkDisableAutoCompliances
        '
        Me.chkDisableAutoCompliances.AutoSize = True
        Me.chkDisableAutoCompliances.BackColor = System.Drawing.Color.Transparent
        Me.chkDisableAutoCompliances.Location = New System.Drawing.Point(37, 92)
        Me.chkDisableAutoCompliances.Name = "chkDisableAutoCompliances"
        Me.chkDisableAutoCompliances.Size = New System.Drawing.Size(149, 17)
        Me.chkDisableAutoCompliances.TabIndex = 4
        Me.chkDisableAutoCompliances.Text = "Disable Auto-Compliances"
        Me.chkDisableAutoCompliances.UseVisualStyleBackColor = False
        '
        'ugbTarget
        '
        Me.ugbTarget.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.ugbTarget.Controls.Add(Me.lblTargetCase)
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.SizeInPoints = 10.0!
        Appearance6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbTarget.HeaderAppearance = Appearance6
        Me.ugbTarget.Location = New System.Drawing.Point(374, 47)
        Me.ugbTarget.Name = "ugbTarget"
        Me.ugbTarget.Size = New System.Drawing.Size(349, 172)
        Me.ugbTarget.TabIndex = 1
        Me.ugbTarget.Text = "Target Case"
        Me.ugbTarget.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'lblTargetCase
        '
        Me.lblTargetCase.AutoSize = True
        Me.lblTargetCase.BackColor = System.Drawing.Color.Transparent
        Me.lblTargetCase.Location = New System.Drawing.Point(5, 39)
        Me.lblTargetCase.Name = "lblTargetCase"
        Me.lblTargetCase.Size = New System.Drawing.Size(105, 13)
        Me.lblTargetCase.TabIndex = 0
        Me.lblTargetCase.Text = "15000003CF  A vs B"
        '
        'ugbConsolidateCases
        '
        Me.ugbConsolidateCases.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.SizeInPoints = 10.0!
        Appearance7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbConsolidateCases.HeaderAppearance = Appearance7
        Me.ugbConsolidateCases.Location = New System.Drawing.Point(19, 47)
        Me.ugbConsolidateCases.Name = "ugbConsolidateCases"
        Me.ugbConsolidateCases.Size = New System.Drawing.Size(349, 172)
        Me.ugbConsolidateCases.TabIndex = 0
        Me.ugbConsolidateCases.Text = "Cases To Consolidate"
        Me.ugbConsolidateCases.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.btnBackParties)
        Me.UltraTabPageControl2.Controls.Add(Me.btnNextParties)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraGroupBox2)
        Me.UltraTabPageControl2.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(742, 464)
        '
        'btnBackParties
        '
        Me.btnBackParties.Location = New System.Drawing.Point(451, 421)
        Me.btnBackParties.Name = "btnBackParties"
        Me.btnBackParties.Size = New System.Drawing.Size(132, 23)
        Me.btnBackParties.TabIndex = 10
        Me.btnBackParties.Text = "Previous"
        Me.btnBackParties.UseVisualStyleBackColor = True
        '
        'btnNextParties
        '
        Me.btnNextParties.Location = New System.Drawing.Point(589, 421)
        Me.btnNextParties.Name = "btnNextParties"
        Me.btnNextParties.Size = New System.Drawing.Size(132, 23)
        Me.btnNextParties.TabIndex = 9
        Me.btnNextParties.Text = "Next"
        Me.btnNextParties.UseVisualStyleBackColor = True
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.UltraGroupBox2.Controls.Add(Me.fgPartyType)
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.SizeInPoints = 10.0!
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.UltraGroupBox2.HeaderAppearance = Appearance2
        Me.UltraGroupBox2.Location = New System.Drawing.Point(21, 216)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(702, 185)
        Me.UltraGroupBox2.TabIndex = 2
        Me.UltraGroupBox2.Text = "Selected Parties PartyType Verification"
        Me.UltraGroupBox2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'fgPartyType
        '
        Me.fgPartyType.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPartyType.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPartyType.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPartyType.ColumnInfo = resources.GetString("fgPartyType.ColumnInfo")
        Me.fgPartyType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPartyType.ExtendLastCol = True
        Me.fgPartyType.Location = New System.Drawing.Point(2, 21)
        Me.fgPartyType.Name = "fgPartyType"
        Me.fgPartyType.Rows.Count = 3
        Me.fgPartyType.Rows.DefaultSize = 17
        Me.fgPartyType.Rows.MinSize = 20
        Me.fgPartyType.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgPartyType.Size = New System.Drawing.Size(698, 162)
        Me.fgPartyType.StyleInfo = resources.GetString("fgPartyType.StyleInfo")
        Me.fgPartyType.TabIndex = 6
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.UltraGroupBox1.Controls.Add(Me.chkSelectAllParties)
        Me.UltraGroupBox1.Controls.Add(Me.tvParties)
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.SizeInPoints = 10.0!
        Appearance3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.UltraGroupBox1.HeaderAppearance = Appearance3
        Me.UltraGroupBox1.Location = New System.Drawing.Point(21, 25)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(702, 185)
        Me.UltraGroupBox1.TabIndex = 1
        Me.UltraGroupBox1.Text = "Please Select Parties to Consolidate"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkSelectAllParties
        '
        Me.chkSelectAllParties.AutoSize = True
        Me.chkSelectAllParties.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAllParties.Location = New System.Drawing.Point(5, 3)
        Me.chkSelectAllParties.Name = "chkSelectAllParties"
        Me.chkSelectAllParties.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllParties.TabIndex = 2
        Me.chkSelectAllParties.Text = "Select All"
        Me.chkSelectAllParties.UseVisualStyleBackColor = False
        '
        'tvParties
        '
        Me.tvParties.CheckBoxes = True
        Me.tvParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvParties.Location = New System.Drawing.Point(2, 21)
        Me.tvParties.Name = "tvParties"
        Me.tvParties.Size = New System.Drawing.Size(698, 162)
        Me.tvParties.TabIndex = 0
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.btnBackDockets)
        Me.UltraTabPageControl3.Controls.Add(Me.btnNextDockets)
        Me.UltraTabPageControl3.Controls.Add(Me.ugbDockets)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(742, 464)
        '
        'btnBackDockets
        '
        Me.btnBackDockets.Location = New System.Drawing.Point(451, 421)
        Me.btnBackDockets.Name = "btnBackDockets"
        Me.btnBackDockets.Size = New System.Drawing.Size(132, 23)
        Me.btnBackDockets.TabIndex = 11
        Me.btnBackDockets.Text = "Previous"
        Me.btnBackDockets.UseVisualStyleBackColor = True
        '
        'btnNextDockets
        '
        Me.btnNextDockets.Location = New System.Drawing.Point(589, 421)
        Me.btnNextDockets.Name = "btnNextDockets"
        Me.btnNextDockets.Size = New System.Drawing.Size(132, 23)
        Me.btnNextDockets.TabIndex = 9
        Me.btnNextDockets.Text = "Next"
        Me.btnNextDockets.UseVisualStyleBackColor = True
        '
        'ugbDockets
        '
        Me.ugbDockets.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.ugbDockets.Controls.Add(Me.chkSelectAllDockets)
        Me.ugbDockets.Controls.Add(Me.tvDockets)
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.SizeInPoints = 10.0!
        Appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbDockets.HeaderAppearance = Appearance5
        Me.ugbDockets.Location = New System.Drawing.Point(21, 37)
        Me.ugbDockets.Name = "ugbDockets"
        Me.ugbDockets.Size = New System.Drawing.Size(702, 361)
        Me.ugbDockets.TabIndex = 2
        Me.ugbDockets.Text = "Please Select Dockets to Consolidate"
        Me.ugbDockets.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkSelectAllDockets
        '
        Me.chkSelectAllDockets.AutoSize = True
        Me.chkSelectAllDockets.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAllDockets.Location = New System.Drawing.Point(5, 3)
        Me.chkSelectAllDockets.Name = "chkSelectAllDockets"
        Me.chkSelectAllDockets.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllDockets.TabIndex = 1
        Me.chkSelectAllDockets.Text = "Select All"
        Me.chkSelectAllDockets.UseVisualStyleBackColor = False
        '
        'tvDockets
        '
        Me.tvDockets.CheckBoxes = True
        Me.tvDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvDockets.Location = New System.Drawing.Point(2, 21)
        Me.tvDockets.Name = "tvDockets"
        Me.tvDockets.Size = New System.Drawing.Size(698, 338)
        Me.tvDockets.TabIndex = 0
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.btnBackCharges)
        Me.UltraTabPageControl4.Controls.Add(Me.btnNextCharges)
        Me.UltraTabPageControl4.Controls.Add(Me.ugbCharges)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(742, 464)
        '
        'btnBackCharges
        '
        Me.btnBackCharges.Location = New System.Drawing.Point(451, 421)
        Me.btnBackCharges.Name = "btnBackCharges"
        Me.btnBackCharges.Size = New System.Drawing.Size(132, 23)
        Me.btnBackCharges.TabIndex = 12
        Me.btnBackCharges.Text = "Previous"
        Me.btnBackCharges.UseVisualStyleBackColor = True
        '
        'btnNextCharges
        '
        Me.btnNextCharges.Location = New System.Drawing.Point(589, 421)
        Me.btnNextCharges.Name = "btnNextCharges"
        Me.btnNextCharges.Size = New System.Drawing.Size(132, 23)
        Me.btnNextCharges.TabIndex = 10
        Me.btnNextCharges.Text = "Next"
        Me.btnNextCharges.UseVisualStyleBackColor = True
        '
        'ugbCharges
        '
        Me.ugbCharges.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.ugbCharges.Controls.Add(Me.chkSelectAllCharges)
        Me.ugbCharges.Controls.Add(Me.tvCharges)
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.SizeInPoints = 10.0!
        Appearance8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbCharges.HeaderAppearance = Appearance8
        Me.ugbCharges.Location = New System.Drawing.Point(21, 38)
        Me.ugbCharges.Name = "ugbCharges"
        Me.ugbCharges.Size = New System.Drawing.Size(702, 361)
        Me.ugbCharges.TabIndex = 3
        Me.ugbCharges.Text = "Please Select Charges to Consolidate"
        Me.ugbCharges.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkSelectAllCharges
        '
        Me.chkSelectAllCharges.AutoSize = True
        Me.chkSelectAllCharges.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAllCharges.Location = New System.Drawing.Point(5, 3)
        Me.chkSelectAllCharges.Name = "chkSelectAllCharges"
        Me.chkSelectAllCharges.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllCharges.TabIndex = 2
        Me.chkSelectAllCharges.Text = "Select All"
        Me.chkSelectAllCharges.UseVisualStyleBackColor = False
        '
        'tvCharges
        '
        Me.tvCharges.CheckBoxes = True
        Me.tvCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCharges.Location = New System.Drawing.Point(2, 21)
        Me.tvCharges.Name = "tvCharges"
        Me.tvCharges.Size = New System.Drawing.Size(698, 338)
        Me.tvCharges.TabIndex = 0
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.btnBackBonds)
        Me.UltraTabPageControl5.Controls.Add(Me.btnNextBonds)
        Me.UltraTabPageControl5.Controls.Add(Me.ugbBonds)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(742, 464)
        '
        'btnBackBonds
        '
        Me.btnBackBonds.Location = New System.Drawing.Point(451, 421)
        Me.btnBackBonds.Name = "btnBackBonds"
        Me.btnBackBonds.Size = New System.Drawing.Size(132, 23)
        Me.btnBackBonds.TabIndex = 13
        Me.btnBackBonds.Text = "Previous"
        Me.btnBackBonds.UseVisualStyleBackColor = True
        '
        'btnNextBonds
        '
        Me.btnNextBonds.Location = New System.Drawing.Point(589, 421)
        Me.btnNextBonds.Name = "btnNextBonds"
        Me.btnNextBonds.Size = New System.Drawing.Size(132, 23)
        Me.btnNextBonds.TabIndex = 11
        Me.btnNextBonds.Text = "Next"
        Me.btnNextBonds.UseVisualStyleBackColor = True
        '
        'ugbBonds
        '
        Me.ugbBonds.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.ugbBonds.Controls.Add(Me.chkSelectAllBonds)
        Me.ugbBonds.Controls.Add(Me.tvBonds)
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.SizeInPoints = 10.0!
        Appearance9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbBonds.HeaderAppearance = Appearance9
        Me.ugbBonds.Location = New System.Drawing.Point(21, 38)
        Me.ugbBonds.Name = "ugbBonds"
        Me.ugbBonds.Size = New System.Drawing.Size(702, 361)
        Me.ugbBonds.TabIndex = 4
        Me.ugbBonds.Text = "Please Select Bonds to Consolidate"
        Me.ugbBonds.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkSelectAllBonds
        '
        Me.chkSelectAllBonds.AutoSize = True
        Me.chkSelectAllBonds.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAllBonds.Location = New System.Drawing.Point(5, 3)
        Me.chkSelectAllBonds.Name = "chkSelectAllBonds"
        Me.chkSelectAllBonds.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllBonds.TabIndex = 2
        Me.chkSelectAllBonds.Text = "Select All"
        Me.chkSelectAllBonds.UseVisualStyleBackColor = False
        '
        'tvBonds
        '
        Me.tvBonds.CheckBoxes = True
        Me.tvBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvBonds.Location = New System.Drawing.Point(2, 21)
        Me.tvBonds.Name = "tvBonds"
        Me.tvBonds.Size = New System.Drawing.Size(698, 338)
        Me.tvBonds.TabIndex = 0
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.btnBackWarrants)
        Me.UltraTabPageControl6.Controls.Add(Me.btnNextWarrants)
        Me.UltraTabPageControl6.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(742, 464)
        '
        'btnBackWarrants
        '
        Me.btnBackWarrants.Location = New System.Drawing.Point(451, 421)
        Me.btnBackWarrants.Name = "btnBackWarrants"
        Me.btnBackWarrants.Size = New System.Drawing.Size(132, 23)
        Me.btnBackWarrants.TabIndex = 14
        Me.btnBackWarrants.Text = "Previous"
        Me.btnBackWarrants.UseVisualStyleBackColor = True
        '
        'btnNextWarrants
        '
        Me.btnNextWarrants.Location = New System.Drawing.Point(589, 421)
        Me.btnNextWarrants.Name = "btnNextWarrants"
        Me.btnNextWarrants.Size = New System.Drawing.Size(132, 23)
        Me.btnNextWarrants.TabIndex = 12
        Me.btnNextWarrants.Text = "Next"
        Me.btnNextWarrants.UseVisualStyleBackColor = True
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.UltraGroupBox3.Controls.Add(Me.chkSelectAllWarrants)
        Me.UltraGroupBox3.Controls.Add(Me.tvWarrants)
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.SizeInPoints = 10.0!
        Appearance10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.UltraGroupBox3.HeaderAppearance = Appearance10
        Me.UltraGroupBox3.Location = New System.Drawing.Point(21, 38)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(702, 361)
        Me.UltraGroupBox3.TabIndex = 5
        Me.UltraGroupBox3.Text = "Please Select Warrants to Consolidate"
        Me.UltraGroupBox3.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkSelectAllWarrants
        '
        Me.chkSelectAllWarrants.AutoSize = True
        Me.chkSelectAllWarrants.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAllWarrants.Location = New System.Drawing.Point(5, 3)
        Me.chkSelectAllWarrants.Name = "chkSelectAllWarrants"
        Me.chkSelectAllWarrants.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllWarrants.TabIndex = 2
        Me.chkSelectAllWarrants.Text = "Select All"
        Me.chkSelectAllWarrants.UseVisualStyleBackColor = False
        '
        'tvWarrants
        '
        Me.tvWarrants.CheckBoxes = True
        Me.tvWarrants.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvWarrants.Location = New System.Drawing.Point(2, 21)
        Me.tvWarrants.Name = "tvWarrants"
        Me.tvWarrants.Size = New System.Drawing.Size(698, 338)
        Me.tvWarrants.TabIndex = 0
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox4)
        Me.UltraTabPageControl7.Controls.Add(Me.btnBackFinish)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(742, 464)
        '
        'lblProgressMessage
        '
        Me.lblProgressMessage.AutoSize = True
        Me.lblProgressMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressMessage.Location = New System.Drawing.Point(110, 174)
        Me.lblProgressMessage.Name = "lblProgressMessage"
        Me.lblProgressMessage.Size = New System.Drawing.Size(120, 13)
        Me.lblProgressMessage.TabIndex = 17
        Me.lblProgressMessage.Text = "Progress Message Here"
        '
        'pbProgress
        '
        Me.pbProgress.ForeColor = System.Drawing.Color.Lime
        Me.pbProgress.Location = New System.Drawing.Point(113, 212)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(466, 23)
        Me.pbProgress.TabIndex = 16
        '
        'btnBackFinish
        '
        Me.btnBackFinish.Location = New System.Drawing.Point(451, 421)
        Me.btnBackFinish.Name = "btnBackFinish"
        Me.btnBackFinish.Size = New System.Drawing.Size(132, 23)
        Me.btnBackFinish.TabIndex = 15
        Me.btnBackFinish.Text = "Previous"
        Me.btnBackFinish.UseVisualStyleBackColor = True
        '
        'btnConsolidate
        '
        Me.btnConsolidate.BackColor = System.Drawing.Color.Gold
        Me.btnConsolidate.Location = New System.Drawing.Point(255, 70)
        Me.btnConsolidate.Name = "btnConsolidate"
        Me.btnConsolidate.Size = New System.Drawing.Size(148, 48)
        Me.btnConsolidate.TabIndex = 1
        Me.btnConsolidate.Text = "Consolidate Now"
        Me.btnConsolidate.UseVisualStyleBackColor = False
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.utcWizard)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(742, 464)
        Me.pnlBase.TabIndex = 0
        '
        'utcWizard
        '
        Me.utcWizard.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl1)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl2)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl3)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl4)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl5)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl6)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl7)
        Me.utcWizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcWizard.Location = New System.Drawing.Point(0, 0)
        Me.utcWizard.Name = "utcWizard"
        Me.utcWizard.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcWizard.Size = New System.Drawing.Size(742, 464)
        Me.utcWizard.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.VisualStudio2005
        Me.utcWizard.TabIndex = 0
        UltraTab1.Key = "Step_Begin"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Cases To Consolidate"
        UltraTab2.Key = "Step_Parties"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Select Parties"
        UltraTab3.Key = "Step_Dockets"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Select Dockets"
        UltraTab4.Key = "Step_Charges"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Select Charges"
        UltraTab5.Key = "Step_Bonds"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "Select Bonds"
        UltraTab6.Key = "Step_Warrants"
        UltraTab6.TabPage = Me.UltraTabPageControl6
        UltraTab6.Text = "Select Warrants"
        UltraTab7.Key = "Step_Consolidation"
        UltraTab7.TabPage = Me.UltraTabPageControl7
        UltraTab7.Text = "Consolidate"
        Me.utcWizard.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7})
        Me.utcWizard.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(742, 464)
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Justified
        Me.UltraGroupBox4.Controls.Add(Me.btnConsolidate)
        Me.UltraGroupBox4.Controls.Add(Me.lblProgressMessage)
        Me.UltraGroupBox4.Controls.Add(Me.pbProgress)
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.RadialGlass
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.SizeInPoints = 10.0!
        Appearance11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.UltraGroupBox4.HeaderAppearance = Appearance11
        Me.UltraGroupBox4.Location = New System.Drawing.Point(21, 38)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(702, 361)
        Me.UltraGroupBox4.TabIndex = 18
        Me.UltraGroupBox4.Text = "Please Select Warrants to Consolidate"
        Me.UltraGroupBox4.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'ucCaseConsolidation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucCaseConsolidation"
        Me.Size = New System.Drawing.Size(742, 464)
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.ugbDocketingOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDocketingOptions.ResumeLayout(False)
        Me.ugbDocketingOptions.PerformLayout()
        CType(Me.ugbAutoOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAutoOptions.ResumeLayout(False)
        Me.ugbAutoOptions.PerformLayout()
        CType(Me.ugbTarget, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbTarget.ResumeLayout(False)
        Me.ugbTarget.PerformLayout()
        CType(Me.ugbConsolidateCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.fgPartyType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.ugbDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDockets.ResumeLayout(False)
        Me.ugbDockets.PerformLayout()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.ugbCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCharges.ResumeLayout(False)
        Me.ugbCharges.PerformLayout()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.ugbBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbBonds.ResumeLayout(False)
        Me.ugbBonds.PerformLayout()
        Me.UltraTabPageControl6.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.utcWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcWizard.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents utcWizard As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents ugbConsolidateCases As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ugbTarget As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ugbDocketingOptions As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents radUseThisDate As System.Windows.Forms.RadioButton
    Friend WithEvents radUseOriginalDocketDate As System.Windows.Forms.RadioButton
    Friend WithEvents ugbAutoOptions As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkDisableAutoDockets As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisableAutoAlerts As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisableAutoTasks As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisableAutoCompliances As System.Windows.Forms.CheckBox
    Friend WithEvents lblTargetCase As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkSelectAllParties As System.Windows.Forms.CheckBox
    Friend WithEvents tvParties As System.Windows.Forms.TreeView
    Friend WithEvents ugbDockets As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkSelectAllDockets As System.Windows.Forms.CheckBox
    Friend WithEvents tvDockets As System.Windows.Forms.TreeView
    Friend WithEvents ugbCharges As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkSelectAllCharges As System.Windows.Forms.CheckBox
    Friend WithEvents tvCharges As System.Windows.Forms.TreeView
    Friend WithEvents ugbBonds As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkSelectAllBonds As System.Windows.Forms.CheckBox
    Friend WithEvents tvBonds As System.Windows.Forms.TreeView
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkSelectAllWarrants As System.Windows.Forms.CheckBox
    Friend WithEvents tvWarrants As System.Windows.Forms.TreeView
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents btnConsolidate As System.Windows.Forms.Button
    Friend WithEvents fgPartyType As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnNextStart As System.Windows.Forms.Button
    Friend WithEvents btnNextParties As System.Windows.Forms.Button
    Friend WithEvents btnNextDockets As System.Windows.Forms.Button
    Friend WithEvents btnNextCharges As System.Windows.Forms.Button
    Friend WithEvents btnNextBonds As System.Windows.Forms.Button
    Friend WithEvents btnNextWarrants As System.Windows.Forms.Button
    Friend WithEvents btnBackParties As System.Windows.Forms.Button
    Friend WithEvents btnBackDockets As System.Windows.Forms.Button
    Friend WithEvents btnBackCharges As System.Windows.Forms.Button
    Friend WithEvents btnBackBonds As System.Windows.Forms.Button
    Friend WithEvents btnBackWarrants As System.Windows.Forms.Button
    Friend WithEvents btnBackFinish As System.Windows.Forms.Button
    Friend WithEvents lblProgressMessage As System.Windows.Forms.Label
    Friend WithEvents pbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox

End Class
