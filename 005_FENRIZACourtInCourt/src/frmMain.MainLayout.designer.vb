Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim UltraTab30 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab31 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab32 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab33 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab34 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab35 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab36 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab37 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab38 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab39 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab40 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab41 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab42 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Tab As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim Previous As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Previous")
        Dim Next1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Next")
        Dim Location1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Location")
        Dim CourtResult As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Court Result")
        Dim PrintForm As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Form")
        Dim defatty1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("defatty")
        Dim _6BIssued As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("6BIssued")
        Dim CourtComment As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Court Comment")
        Dim btnStartRecording As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnStartRecording")
        Dim btnPause As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPause")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnFinalizeRecording")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUndoChanges")
        Dim mnutools As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnutools")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCaseList")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblChargeFilter")
        Dim ccChargeFilter As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccChargeFilter")
        Dim btnPendingDocuments As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPendingDocuments")
        Dim btnShowWaitingFinalize As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnShowWaitingFinalize")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("lblActiveProcess")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("judge")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("applysentencing")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Apply Template")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Report")
        Dim Print As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Print")
        Dim datestamp As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("datestamp")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim defendantname As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("defendantname")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim casenumber As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("casenumber")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim defatty As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("defatty")
        Dim courtaction As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("courtaction")
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim CourtResult1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Court Result")
        Dim PrintForm1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print Form")
        Dim _6BIssued1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("6BIssued")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Previous1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Previous")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Next2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Next")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Location2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Location")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim CourtComment1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Court Comment")
        Dim mnutools1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnutools")
        Dim btnrefresh As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnrefresh")
        Dim btncasehistory As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btncasehistory")
        Dim btncasenotes As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btncasenotes")
        Dim btnaddcasetodocket As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnaddcasetodocket")
        Dim btnremovecasefromdocket As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnremovecasefromdocket")
        Dim btnShowAllResults As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnShowAllResults", "")
        Dim btnNoCourtResults As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnNoCourtResults", "")
        Dim btnaddcasetodocket1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnaddcasetodocket")
        Dim btnremovecasefromdocket1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnremovecasefromdocket")
        Dim btnrefresh1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnrefresh")
        Dim btncasehistory1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btncasehistory")
        Dim mnuRecording As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuRecording")
        Dim btnStartRecording1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnStartRecording")
        Dim btnFinalizeRecording As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnFinalizeRecording")
        Dim btnUndoChanges As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUndoChanges")
        Dim btnStartRecording2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnStartRecording")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnFinalizeRecording1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnFinalizeRecording")
        Dim btnUndoChanges1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUndoChanges")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnPause1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPause")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1")
        Dim ccChargeFilter1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccChargeFilter")
        Dim lblChargeFilter As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblChargeFilter")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim lblActiveProcess As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("lblActiveProcess")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btncasenotes1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btncasenotes")
        Dim mnuCaseList As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuCaseList")
        Dim btnCaseList1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCaseList")
        Dim btnShowAllResults1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnShowAllResults", "")
        Dim btnNoCourtResults1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("btnNoCourtResults", "")
        Dim btnPendingDocuments1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPendingDocuments")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnShowWaitingFinalize1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnShowWaitingFinalize")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Appearance7.BackColor = System.Drawing.Color.AliceBlue
        Appearance7.BackColor2 = System.Drawing.Color.AliceBlue
        UltraTab30.ActiveAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.AliceBlue
        Appearance8.BackColor2 = System.Drawing.Color.AliceBlue
        UltraTab30.Appearance = Appearance8
        UltraTab30.Key = "Probation"
        UltraTab30.TabPage = Me.UltraTabPageControl17
        UltraTab30.Text = "Probation"
        UltraTab31.Key = "Confinement (Max)"
        UltraTab31.TabPage = Me.UltraTabPageControl18
        UltraTab31.Text = "Confinement (Max)"
        UltraTab32.Key = "Confinement (Min)"
        UltraTab32.TabPage = Me.UltraTabPageControl19
        UltraTab32.Text = "Confinement (Min)"
        UltraTab33.Key = "Suspended"
        UltraTab33.TabPage = Me.UltraTabPageControl20
        UltraTab33.Text = "Suspended"
        UltraTab34.Key = "Credit Time Served"
        UltraTab34.TabPage = Me.UltraTabPageControl21
        UltraTab34.Text = "Credit Time Served"
        UltraTab35.Key = "Drug Term"
        UltraTab35.TabPage = Me.UltraTabPageControl22
        UltraTab35.Text = "Drug Term"
        UltraTab36.Key = "Community Control"
        UltraTab36.TabPage = Me.UltraTabPageControl23
        UltraTab36.Text = "Community Control"
        UltraTab37.Key = "DL Suspension"
        UltraTab37.TabPage = Me.UltraTabPageControl24
        UltraTab37.Text = "DL Suspension"
        UltraTab38.Key = "DL Restriction"
        UltraTab38.TabPage = Me.UltraTabPageControl25
        UltraTab38.Text = "DL Restriction"
        UltraTab39.Key = "Community Service"
        UltraTab39.TabPage = Me.UltraTabPageControl26
        UltraTab39.Text = "Community Service"
        UltraTab40.Key = "Provisions"
        UltraTab40.TabPage = Me.UltraTabPageControl27
        UltraTab40.Text = "Provisions / Notes"
        Me.UltraTabControl2.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab30, UltraTab31, UltraTab32, UltraTab33, UltraTab34, UltraTab35, UltraTab36, UltraTab37, UltraTab38, UltraTab39, UltraTab40})
        Me.UltraTabControl2.TabSize = New System.Drawing.Size(0, 200)
        Me.UltraTabControl2.TextOrientation = Infragistics.Win.UltraWinTabs.TextOrientation.Horizontal
        Me.UltraTabControl2.UseMnemonics = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraTabControl2.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(633, 622)
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.utcMain)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 44)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlMain.Size = New System.Drawing.Size(1264, 941)
        Me.pnlMain.TabIndex = 0
        '
        'utcMain
        '
        Appearance9.BackColor = System.Drawing.Color.Gainsboro
        Appearance9.BorderColor = System.Drawing.Color.Silver
        Appearance9.BorderColor2 = System.Drawing.Color.DimGray
        Me.utcMain.ActiveTabAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.Gainsboro
        Appearance10.BackColor2 = System.Drawing.Color.DarkGray
        Appearance10.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.utcMain.Appearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.Gainsboro
        Me.utcMain.ClientAreaAppearance = Appearance11
        Me.utcMain.Controls.Add(Me.UltraTabSharedControlsPage4)
        Me.utcMain.Controls.Add(Me.UltraTabPageControl29)
        Me.utcMain.Controls.Add(Me.UltraTabPageControl30)
        Me.utcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.utcMain.Location = New System.Drawing.Point(5, 5)
        Me.utcMain.MinTabWidth = 100
        Me.utcMain.Name = "utcMain"
        Me.utcMain.SharedControlsPage = Me.UltraTabSharedControlsPage4
        Me.utcMain.Size = New System.Drawing.Size(1254, 931)
        Appearance12.BackColor = System.Drawing.Color.Gainsboro
        Me.utcMain.TabHeaderAreaAppearance = Appearance12
        Me.utcMain.TabIndex = 1
        UltraTab41.Key = "List"
        UltraTab41.TabPage = Me.UltraTabPageControl29
        UltraTab41.Text = "List"
        UltraTab42.Key = "Details"
        UltraTab42.TabPage = Me.UltraTabPageControl30
        UltraTab42.Text = "Court Appearance Details"
        Me.utcMain.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab41, UltraTab42})
        Me.utcMain.TabSize = New System.Drawing.Size(0, 30)
        Me.utcMain.UseMnemonics = Infragistics.Win.DefaultableBoolean.[False]
        Me.utcMain.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage4
        '
        Me.UltraTabSharedControlsPage4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage4.Name = "UltraTabSharedControlsPage4"
        Me.UltraTabSharedControlsPage4.Size = New System.Drawing.Size(1252, 899)
        '
        '_frmMain_Toolbars_Dock_Area_Left
        '
        Me._frmMain_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmMain_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 44)
        Me._frmMain_Toolbars_Dock_Area_Left.Name = "_frmMain_Toolbars_Dock_Area_Left"
        Me._frmMain_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 941)
        Me._frmMain_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmMain_Toolbars_Dock_Area_Right
        '
        Me._frmMain_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmMain_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1264, 44)
        Me._frmMain_Toolbars_Dock_Area_Right.Name = "_frmMain_Toolbars_Dock_Area_Right"
        Me._frmMain_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 941)
        Me._frmMain_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmMain_Toolbars_Dock_Area_Top
        '
        Me._frmMain_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmMain_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmMain_Toolbars_Dock_Area_Top.Name = "_frmMain_Toolbars_Dock_Area_Top"
        Me._frmMain_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1264, 44)
        Me._frmMain_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmMain_Toolbars_Dock_Area_Bottom
        '
        Me._frmMain_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmMain_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 985)
        Me._frmMain_Toolbars_Dock_Area_Bottom.Name = "_frmMain_Toolbars_Dock_Area_Bottom"
        Me._frmMain_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1264, 0)
        Me._frmMain_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 100)
        Me.Panel3.TabIndex = 0
        '
        'UltraTabControl1
        '
        Appearance13.BackColor = System.Drawing.Color.AliceBlue
        Appearance13.BackColor2 = System.Drawing.Color.AliceBlue
        Me.UltraTabControl1.ActiveTabAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.AliceBlue
        Appearance14.BackColor2 = System.Drawing.Color.AliceBlue
        Me.UltraTabControl1.Appearance = Appearance14
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.UltraTabControl1.Size = New System.Drawing.Size(200, 100)
        Me.UltraTabControl1.TabIndex = 0
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(1, 20)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(196, 77)
        '
        'MdiClientController1
        '
        Me.MdiClientController1.DoubleBuffer = False
        Me.MdiClientController1.ParentForm = Me
        '
        'MdiClientController2
        '
        Me.MdiClientController2.DoubleBuffer = False
        Me.MdiClientController2.ParentForm = Me
        '
        'MdiClientController3
        '
        Me.MdiClientController3.DoubleBuffer = False
        Me.MdiClientController3.ParentForm = Me
        '
        'MdiClientController4
        '
        Me.MdiClientController4.DoubleBuffer = False
        Me.MdiClientController4.ParentForm = Me
        '
        'MdiClientController5
        '
        Me.MdiClientController5.DoubleBuffer = False
        Me.MdiClientController5.ParentForm = Me
        '
        'MdiClientController6
        '
        Me.MdiClientController6.DoubleBuffer = False
        Me.MdiClientController6.ParentForm = Me
        '
        'MdiClientController7
        '
        Me.MdiClientController7.DoubleBuffer = False
        Me.MdiClientController7.ParentForm = Me
        '
        'MdiClientController8
        '
        Me.MdiClientController8.DoubleBuffer = False
        Me.MdiClientController8.ParentForm = Me
        '
        'MdiClientController9
        '
        Me.MdiClientController9.DoubleBuffer = False
        Me.MdiClientController9.ParentForm = Me
        '
        'MdiClientController10
        '
        Me.MdiClientController10.DoubleBuffer = False
        Me.MdiClientController10.ParentForm = Me
        '
        'MdiClientController11
        '
        Me.MdiClientController11.DoubleBuffer = False
        Me.MdiClientController11.ParentForm = Me
        '
        'MdiClientController12
        '
        Me.MdiClientController12.DoubleBuffer = False
        Me.MdiClientController12.ParentForm = Me
        '
        'MdiClientController13
        '
        Me.MdiClientController13.DoubleBuffer = False
        Me.MdiClientController13.ParentForm = Me
        '
        'MdiClientController14
        '
        Me.MdiClientController14.DoubleBuffer = False
        Me.MdiClientController14.ParentForm = Me
        '
        'MdiClientController15
        '
        Me.MdiClientController15.DoubleBuffer = False
        Me.MdiClientController15.ParentForm = Me
        '
        'MdiClientController16
        '
        Me.MdiClientController16.DoubleBuffer = False
        Me.MdiClientController16.ParentForm = Me
        '
        'MdiClientController17
        '
        Me.MdiClientController17.DoubleBuffer = False
        Me.MdiClientController17.ParentForm = Me
        '
        'MdiClientController18
        '
        Me.MdiClientController18.DoubleBuffer = False
        Me.MdiClientController18.ParentForm = Me
        '
        'MdiClientController19
        '
        Me.MdiClientController19.DoubleBuffer = False
        Me.MdiClientController19.ParentForm = Me
        '
        'MdiClientController20
        '
        Me.MdiClientController20.DoubleBuffer = False
        Me.MdiClientController20.ParentForm = Me
        '
        'MdiClientController21
        '
        Me.MdiClientController21.DoubleBuffer = False
        Me.MdiClientController21.ParentForm = Me
        '
        'MdiClientController22
        '
        Me.MdiClientController22.DoubleBuffer = False
        Me.MdiClientController22.ParentForm = Me
        '
        'MdiClientController23
        '
        Me.MdiClientController23.DoubleBuffer = False
        Me.MdiClientController23.ParentForm = Me
        '
        'MdiClientController24
        '
        Me.MdiClientController24.DoubleBuffer = False
        Me.MdiClientController24.ParentForm = Me
        '
        'MdiClientController25
        '
        Me.MdiClientController25.DoubleBuffer = False
        Me.MdiClientController25.ParentForm = Me
        '
        'MdiClientController26
        '
        Me.MdiClientController26.DoubleBuffer = False
        Me.MdiClientController26.ParentForm = Me
        '
        'MdiClientController27
        '
        Me.MdiClientController27.DoubleBuffer = False
        Me.MdiClientController27.ParentForm = Me
        '
        'MdiClientController28
        '
        Me.MdiClientController28.DoubleBuffer = False
        Me.MdiClientController28.ParentForm = Me
        '
        'MdiClientController29
        '
        Me.MdiClientController29.DoubleBuffer = False
        Me.MdiClientController29.ParentForm = Me
        '
        'MdiClientController30
        '
        Me.MdiClientController30.DoubleBuffer = False
        Me.MdiClientController30.ParentForm = Me
        '
        'MdiClientController31
        '
        Me.MdiClientController31.DoubleBuffer = False
        Me.MdiClientController31.ParentForm = Me
        '
        'utmMain
        '
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.utmMain.Appearance = Appearance15
        Me.utmMain.DesignerFlags = 0
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.LockToolbars = True
        Me.utmMain.SettingsKey = "frmMain.utmMain"
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        '
        'Tab
        '
        Tab.DockedColumn = 0
        Tab.DockedRow = 0
        Tab.FloatingSize = New System.Drawing.Size(134, 208)
        Previous.InstanceProps.IsFirstInGroup = True
        CourtResult.InstanceProps.IsFirstInGroup = True
        PrintForm.InstanceProps.IsFirstInGroup = True
        defatty1.InstanceProps.IsFirstInGroup = True
        _6BIssued.InstanceProps.IsFirstInGroup = True
        _6BIssued.InstanceProps.Width = 89
        CourtComment.InstanceProps.IsFirstInGroup = True
        btnStartRecording.InstanceProps.IsFirstInGroup = True
        mnutools.InstanceProps.IsFirstInGroup = True
        ButtonTool17.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.Width = 124
        ccChargeFilter.ControlName = "cboChargeFilter"
        ccChargeFilter.InstanceProps.Width = 121
        btnPendingDocuments.InstanceProps.IsFirstInGroup = True
        ButtonTool16.InstanceProps.IsFirstInGroup = True
        Tab.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Previous, Next1, Location1, CourtResult, PrintForm, defatty1, _6BIssued, CourtComment, btnStartRecording, btnPause, ButtonTool10, ButtonTool13, mnutools, ButtonTool17, LabelTool1, ccChargeFilter, btnPendingDocuments, btnShowWaitingFinalize, ButtonTool16})
        Tab.Text = "utmMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {Tab})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.FontData.SizeInPoints = 10.0!
        Me.utmMain.ToolbarSettings.Appearance = Appearance1
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        ButtonTool18.SharedPropsInternal.Caption = "JOHN Q SAMPLE"
        ButtonTool18.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.Image = My.Resources.Resources.Check_16
        ButtonTool19.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool19.SharedPropsInternal.Caption = "APPLY SENTENCING"
        ButtonTool19.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance3.Image = My.Resources.Resources.Calendar_32
        ButtonTool1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3
        Appearance4.Image = My.Resources.Resources.Calendar_16
        ButtonTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool1.SharedPropsInternal.Caption = "Apply Template"
        ButtonTool1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool2.SharedPropsInternal.Caption = "Print Report"
        Print.SharedPropsInternal.Caption = "Print"
        Appearance5.TextHAlignAsString = "Left"
        datestamp.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        datestamp.SharedPropsInternal.Caption = "09/18/2008"
        datestamp.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.TextHAlignAsString = "Left"
        defendantname.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        defendantname.SharedPropsInternal.Caption = "DOE, JANE A"
        defendantname.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance19.FontData.BoldAsString = "True"
        Appearance19.TextHAlignAsString = "Left"
        casenumber.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        casenumber.SharedPropsInternal.Caption = "Case #"
        defatty.SharedPropsInternal.Caption = "Defending Attorney"
        defatty.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        courtaction.SharedPropsInternal.Caption = "CourtResult"
        courtaction.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ValueListItem4.DataValue = "ValueListItem0"
        ValueListItem5.DataValue = "ValueListItem1"
        ValueListItem6.DataValue = "ValueListItem2"
        ValueList1.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem5, ValueListItem6})
        courtaction.ValueList = ValueList1
        CourtResult1.SharedPropsInternal.Caption = "Court Result"
        CourtResult1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        PrintForm1.SharedPropsInternal.Caption = "Print Form"
        PrintForm1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance20.FontData.BoldAsString = "True"
        Appearance20.ForeColor = System.Drawing.Color.Red
        Appearance20.TextHAlignAsString = "Left"
        _6BIssued1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        _6BIssued1.SharedPropsInternal.Caption = "6B ISSUED"
        _6BIssued1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance21.Image = My.Resources.Resources.ArrowLeft_32
        Previous1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance21
        Appearance22.Image = My.Resources.Resources.ArrowLeft_16
        Previous1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance22
        Previous1.SharedPropsInternal.Caption = "Previous"
        Appearance23.Image = My.Resources.Resources.ArrowRight_32
        Next2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance23
        Appearance24.Image = My.Resources.Resources.ArrowRight_16
        Next2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance24
        Next2.SharedPropsInternal.Caption = "Next"
        Appearance25.FontData.BoldAsString = "True"
        Location2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance25
        Location2.SharedPropsInternal.Caption = "1234 of 1234"
        Location2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        CourtComment1.SharedPropsInternal.Caption = "Court Comment"
        CourtComment1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        mnutools1.SharedPropsInternal.Caption = "Tools"
        btnaddcasetodocket.InstanceProps.IsFirstInGroup = True
        btnShowAllResults.InstanceProps.IsFirstInGroup = True
        mnutools1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnrefresh, btncasehistory, btncasenotes, btnaddcasetodocket, btnremovecasefromdocket, btnShowAllResults, btnNoCourtResults})
        btnaddcasetodocket1.SharedPropsInternal.Caption = "Add Case To Docket"
        btnremovecasefromdocket1.SharedPropsInternal.Caption = "Remove Case From Docket"
        btnrefresh1.SharedPropsInternal.Caption = "Refresh"
        btncasehistory1.SharedPropsInternal.Caption = "Case History"
        mnuRecording.SharedPropsInternal.Caption = "Recording"
        mnuRecording.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnStartRecording1, btnFinalizeRecording, btnUndoChanges})
        Appearance6.Image = My.Resources.Resources.Record_disabled
        btnStartRecording2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        btnStartRecording2.SharedPropsInternal.Caption = "Start Recording"
        btnFinalizeRecording1.SharedPropsInternal.Caption = "Finalize Recording"
        Appearance16.Image = My.Resources.Resources.UndoStep2
        btnUndoChanges1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        btnUndoChanges1.SharedPropsInternal.Caption = "Undo Changes"
        btnUndoChanges1.SharedPropsInternal.Enabled = False
        Appearance17.Image = My.Resources.Resources.Pause_disabled
        btnPause1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        btnPause1.SharedPropsInternal.Caption = "Hold Recording"
        ButtonTool11.SharedPropsInternal.Caption = "ButtonTool1"
        ccChargeFilter1.ControlName = "cboChargeFilter"
        ccChargeFilter1.SharedPropsInternal.Caption = "Charge Filter"
        ccChargeFilter1.SharedPropsInternal.Width = 121
        Appearance26.TextHAlignAsString = "Center"
        lblChargeFilter.SharedPropsInternal.AppearancesSmall.Appearance = Appearance26
        lblChargeFilter.SharedPropsInternal.Caption = "Charge Filter"
        Appearance27.BackColor = System.Drawing.Color.White
        Appearance27.BackColor2 = System.Drawing.Color.Pink
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.HorizontalBump
        Appearance27.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance27.FontData.BoldAsString = "True"
        Appearance27.ForeColor = System.Drawing.Color.Red
        lblActiveProcess.SharedPropsInternal.AppearancesLarge.Appearance = Appearance27
        lblActiveProcess.SharedPropsInternal.Caption = "Active Process Exists  !"
        lblActiveProcess.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        btncasenotes1.SharedPropsInternal.Caption = "Case Notes"
        mnuCaseList.SharedPropsInternal.Caption = "Case List"
        btnCaseList1.SharedPropsInternal.Caption = "Case List"
        btnCaseList1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        btnShowAllResults1.SharedPropsInternal.Caption = "Show All"
        btnNoCourtResults1.SharedPropsInternal.Caption = "Show No Court Results"
        Appearance28.Image = My.Resources.Resources.Edit_Pen_32
        btnPendingDocuments1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance28
        Appearance29.Image = My.Resources.Resources.Edit_Pen_16
        btnPendingDocuments1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance29
        btnPendingDocuments1.SharedPropsInternal.Caption = "Pending Documents"
        Appearance30.Image = My.Resources.Resources.Document_Check_32
        btnShowWaitingFinalize1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance30
        Appearance31.Image = My.Resources.Resources.DocumentCheck_16
        btnShowWaitingFinalize1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance31
        btnShowWaitingFinalize1.SharedPropsInternal.Caption = "Docs Waiting for Finalize"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool18, ButtonTool19, ButtonTool1, ButtonTool2, Print, datestamp, defendantname, casenumber, defatty, courtaction, CourtResult1, PrintForm1, _6BIssued1, Previous1, Next2, Location2, CourtComment1, mnutools1, btnaddcasetodocket1, btnremovecasefromdocket1, btnrefresh1, btncasehistory1, mnuRecording, btnStartRecording2, btnFinalizeRecording1, btnUndoChanges1, btnPause1, ButtonTool11, ccChargeFilter1, lblChargeFilter, lblActiveProcess, btncasenotes1, mnuCaseList, btnCaseList1, btnShowAllResults1, btnNoCourtResults1, btnPendingDocuments1, btnShowWaitingFinalize1})
        Me.utmMain.UseLargeImagesOnToolbar = True
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1264, 985)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Top)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "In Court Processing - DOE, JANE A"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.UltraTabPageControl8.ResumeLayout(False)
        Me.UltraTabPageControl10.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        Me.pnlSuspensionStartDate.ResumeLayout(False)
        Me.pnlSuspensionStartDate.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.UltraTabPageControl11.ResumeLayout(False)
        Me.UltraTabPageControl9.ResumeLayout(False)
        Me.UltraTabPageControl12.ResumeLayout(False)
        Me.pnlCommunityService.ResumeLayout(False)
        Me.pnlCommNumPad.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.UltraTabPageControl15.ResumeLayout(False)
        Me.pnlProvisionsNotes.ResumeLayout(False)
        Me.pnlSpecialProvisions.ResumeLayout(False)
        Me.pnlProvisions.ResumeLayout(False)
        Me.pnlSentencingNotesOtherBg.ResumeLayout(False)
        Me.pnlSentenceNotes.ResumeLayout(False)
        Me.pnlSentenceNotes.PerformLayout()
        Me.UltraTabPageControl36.ResumeLayout(False)
        Me.pnlSentenceStatus.ResumeLayout(False)
        Me.pnlSentenceStatus.PerformLayout()
        Me.UltraTabPageControl39.ResumeLayout(False)
        Me.pnlSentencingFees.ResumeLayout(False)
        CType(Me.fgSentencingFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSentencingFeesToolbar.ResumeLayout(False)
        Me.pnlSentencingFeesToolbar.PerformLayout()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.pnlSentLeft.ResumeLayout(False)
        Me.pnlSentencingMain.ResumeLayout(False)
        Me.pnlSentencingBg.ResumeLayout(False)
        Me.pnlSentencingBg.PerformLayout()
        Me.pnlSentencing.ResumeLayout(False)
        CType(Me.utcSentencing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcSentencing.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.pnlSentenceEffectiveDate.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.pnlSentenceImposedDate.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.pnlCourtDecisionDate.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.pnlCourtFinalPleaEnteredDate.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ChargesPanel.ResumeLayout(False)
        CType(Me.ChargesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.flpChargeButtons.ResumeLayout(False)
        Me.UltraTabPageControl13.ResumeLayout(False)
        Me.pnlFeesToolBar.ResumeLayout(False)
        Me.pnlFeesToolBar.PerformLayout()
        Me.UltraTabPageControl14.ResumeLayout(False)
        Me.UltraTabPageControl16.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl28.ResumeLayout(False)
        Me.UltraTabPageControl31.ResumeLayout(False)
        Me.UltraTabPageControl32.ResumeLayout(False)
        Me.UltraTabPageControl33.ResumeLayout(False)
        Me.UltraTabPageControl34.ResumeLayout(False)
        Me.UltraTabPageControl35.ResumeLayout(False)
        Me.UltraTabPageControl37.ResumeLayout(False)
        Me.UltraTabPageControl38.ResumeLayout(False)
        Me.UltraTabPageControl18.ResumeLayout(False)
        Me.UltraTabPageControl19.ResumeLayout(False)
        Me.UltraTabPageControl20.ResumeLayout(False)
        Me.UltraTabPageControl21.ResumeLayout(False)
        Me.UltraTabPageControl22.ResumeLayout(False)
        Me.UltraTabPageControl23.ResumeLayout(False)
        Me.UltraTabPageControl24.ResumeLayout(False)
        Me.UltraTabPageControl25.ResumeLayout(False)
        Me.UltraTabPageControl26.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.UltraTabPageControl27.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.UltraTabPageControl29.ResumeLayout(False)
        Me.UltraTabPageControl30.ResumeLayout(False)
        CType(Me.utc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utc.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl2.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.utcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcMain.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
