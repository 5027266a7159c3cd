<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCitationEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCitationEntry))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("UltraToolbar1")
        Dim OpenBatch As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("openbatch")
        Dim OpenCitation As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("opencitation")
        Dim NextCitation As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("nextcitation")
        Dim RemoveCitation As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removecitation")
        Dim QueueInfo As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("queueinfo")
        Dim Agency As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("agency")
        Dim CitationType As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("citationtype")
        Dim EditTemplate As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("edittemplate")
        Dim SaveViewerSettings As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("saveviewersettings")
        Dim btnCopyPrevious As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCopyPrevious")
        Dim CitationInfo As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("citationnumber")
        Dim PartyInfo As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("party")
        Dim ChargeInfo As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("charge")
        Dim NextCitation2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("nextcitation")
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim CopyParty2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("copyparty")
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim QueueInfo2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("queueinfo")
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ChargeInfo2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("charge")
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim CitationInfo2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("citationnumber")
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim CitationType2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("citationtype")
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim OpenBatch2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("openbatch")
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Agency2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("agency")
        Dim RemoveCitation2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removecitation")
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim OpenCitation2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("opencitation")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PartyInfo2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("party")
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim CopyParty As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("copyparty")
        Dim ClearParty As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("clearpartyinfo")
        Dim EditParty As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("editparty")
        Dim ClearParty2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("clearpartyinfo")
        Dim EditParty2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("editparty")
        Dim Templates As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Templates")
        Dim NewTemplate As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New Template")
        Dim EditTemplate1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit Template")
        Dim DeleteTemplate As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Template")
        Dim NewTemplate2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New Template")
        Dim EditTemplate2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit Template")
        Dim DeleteTemplate2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Template")
        Dim EditTemplate3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("edittemplate")
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim SaveViewerSettings2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("saveviewersettings")
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim RemoveCitation3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("deletecitation")
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnCopyPrevious1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnCopyPrevious")
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlSearchResults = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.scVertical = New System.Windows.Forms.SplitContainer()
        Me._frmCitationEntry_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmCitationEntry_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmCitationEntry_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.scVerticalMain = New System.Windows.Forms.SplitContainer()
        Me.fgCitations = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utbFlasher = New System.Windows.Forms.ToolStrip()
        Me.lblFlasher = New System.Windows.Forms.ToolStripLabel()
        Me.FlashTimer = New System.Windows.Forms.Timer(Me.components)
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        CType(Me.scVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scVertical.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.scVerticalMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scVerticalMain.Panel1.SuspendLayout()
        Me.scVerticalMain.Panel2.SuspendLayout()
        Me.scVerticalMain.SuspendLayout()
        CType(Me.fgCitations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utbFlasher.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSearchResults.Location = New System.Drawing.Point(0, 662)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Size = New System.Drawing.Size(984, 0)
        Me.pnlSearchResults.TabIndex = 1
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 660)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(984, 2)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'scVertical
        '
        Me.scVertical.BackColor = System.Drawing.Color.AliceBlue
        Me.scVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scVertical.Location = New System.Drawing.Point(1, 1)
        Me.scVertical.Name = "scVertical"
        '
        'scVertical.Panel1
        '
        Me.scVertical.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scVertical.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        '
        'scVertical.Panel2
        '
        Me.scVertical.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scVertical.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.scVertical.Size = New System.Drawing.Size(865, 605)
        Me.scVertical.SplitterDistance = 359
        Me.scVertical.SplitterWidth = 2
        Me.scVertical.TabIndex = 4
        Me.scVertical.TabStop = False
        '
        '_frmCitationEntry_Toolbars_Dock_Area_Left
        '
        Me._frmCitationEntry_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCitationEntry_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCitationEntry_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmCitationEntry_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCitationEntry_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 53)
        Me._frmCitationEntry_Toolbars_Dock_Area_Left.Name = "_frmCitationEntry_Toolbars_Dock_Area_Left"
        Me._frmCitationEntry_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 609)
        Me._frmCitationEntry_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmCitationEntry_Toolbars_Dock_Area_Right
        '
        Me._frmCitationEntry_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCitationEntry_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCitationEntry_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmCitationEntry_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCitationEntry_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(984, 53)
        Me._frmCitationEntry_Toolbars_Dock_Area_Right.Name = "_frmCitationEntry_Toolbars_Dock_Area_Right"
        Me._frmCitationEntry_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 609)
        Me._frmCitationEntry_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmCitationEntry_Toolbars_Dock_Area_Top
        '
        Me._frmCitationEntry_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCitationEntry_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCitationEntry_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmCitationEntry_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCitationEntry_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmCitationEntry_Toolbars_Dock_Area_Top.Name = "_frmCitationEntry_Toolbars_Dock_Area_Top"
        Me._frmCitationEntry_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(984, 28)
        Me._frmCitationEntry_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmCitationEntry_Toolbars_Dock_Area_Bottom
        '
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 662)
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom.Name = "_frmCitationEntry_Toolbars_Dock_Area_Bottom"
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(984, 0)
        Me._frmCitationEntry_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.scVerticalMain)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 53)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(984, 607)
        Me.pnlBase.TabIndex = 9
        '
        'scVerticalMain
        '
        Me.scVerticalMain.BackColor = System.Drawing.Color.AliceBlue
        Me.scVerticalMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scVerticalMain.Location = New System.Drawing.Point(0, 0)
        Me.scVerticalMain.Name = "scVerticalMain"
        '
        'scVerticalMain.Panel1
        '
        Me.scVerticalMain.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scVerticalMain.Panel1.Controls.Add(Me.fgCitations)
        Me.scVerticalMain.Panel1.Padding = New System.Windows.Forms.Padding(1)
        '
        'scVerticalMain.Panel2
        '
        Me.scVerticalMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scVerticalMain.Panel2.Controls.Add(Me.scVertical)
        Me.scVerticalMain.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.scVerticalMain.Size = New System.Drawing.Size(984, 607)
        Me.scVerticalMain.SplitterDistance = 115
        Me.scVerticalMain.SplitterWidth = 2
        Me.scVerticalMain.TabIndex = 5
        '
        'fgCitations
        '
        Me.fgCitations.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCitations.AllowEditing = False
        Me.fgCitations.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCitations.ColumnInfo = resources.GetString("fgCitations.ColumnInfo")
        Me.fgCitations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCitations.ExtendLastCol = True
        Me.fgCitations.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCitations.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgCitations.Location = New System.Drawing.Point(1, 1)
        Me.fgCitations.Name = "fgCitations"
        Me.fgCitations.Rows.Count = 1
        Me.fgCitations.Rows.DefaultSize = 19
        Me.fgCitations.Rows.MinSize = 18
        Me.fgCitations.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCitations.Size = New System.Drawing.Size(113, 605)
        Me.fgCitations.StyleInfo = resources.GetString("fgCitations.StyleInfo")
        Me.fgCitations.TabIndex = 3
        '
        'utbFlasher
        '
        Me.utbFlasher.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utbFlasher.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utbFlasher.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblFlasher})
        Me.utbFlasher.Location = New System.Drawing.Point(0, 28)
        Me.utbFlasher.Name = "utbFlasher"
        Me.utbFlasher.Size = New System.Drawing.Size(984, 25)
        Me.utbFlasher.TabIndex = 14
        Me.utbFlasher.Text = "ToolStrip1"
        '
        'lblFlasher
        '
        Me.lblFlasher.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFlasher.Name = "lblFlasher"
        Me.lblFlasher.Size = New System.Drawing.Size(134, 22)
        Me.lblFlasher.Text = "     FLASHER LABEL"
        '
        'FlashTimer
        '
        Me.FlashTimer.Interval = 500
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.LockToolbars = True
        Me.utmMain.MdiMergeable = False
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        NextCitation.InstanceProps.IsFirstInGroup = True
        QueueInfo.InstanceProps.IsFirstInGroup = True
        QueueInfo.InstanceProps.Width = 82
        Agency.InstanceProps.IsFirstInGroup = True
        CitationType.InstanceProps.IsFirstInGroup = True
        btnCopyPrevious.InstanceProps.IsFirstInGroup = True
        CitationInfo.InstanceProps.IsFirstInGroup = True
        PartyInfo.InstanceProps.IsFirstInGroup = True
        ChargeInfo.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {OpenBatch, OpenCitation, NextCitation, RemoveCitation, QueueInfo, Agency, CitationType, EditTemplate, SaveViewerSettings, btnCopyPrevious, CitationInfo, PartyInfo, ChargeInfo})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar1.Text = "Citation Batch Entry"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance61.Image = My.Resources.Resources.Citation_16
        NextCitation2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance61
        NextCitation2.SharedPropsInternal.Caption = "Next Citation"
        NextCitation2.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Appearance65.Image = My.Resources.Resources.Rename
        CopyParty2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance65
        CopyParty2.SharedPropsInternal.Caption = "Copy Party Information from Previous"
        Appearance66.FontData.BoldAsString = "True"
        Appearance66.TextHAlignAsString = "Center"
        QueueInfo2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance66
        QueueInfo2.SharedPropsInternal.Caption = "QueueInfo"
        QueueInfo2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance67.Image = My.Resources.Resources.Charge_16
        ChargeInfo2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance67
        ChargeInfo2.SharedPropsInternal.Caption = "Charge"
        Appearance68.Image = My.Resources.Resources.Citation_16
        CitationInfo2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance68
        CitationInfo2.SharedPropsInternal.Caption = "Citation #"
        CitationType2.SharedPropsInternal.Caption = "Citation Type"
        CitationType2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        CitationType2.ValueList = ValueList1
        Appearance71.Image = My.Resources.Resources.Folder_Documents_16
        OpenBatch2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance71
        Agency2.SharedPropsInternal.Caption = "Agency"
        Agency2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance75.Image = My.Resources.Resources.Citation_Delete_16
        RemoveCitation2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance75
        RemoveCitation2.SharedPropsInternal.Caption = "Skip Citation"
        RemoveCitation2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Appearance77.Image = My.Resources.Resources.findcitation_16
        OpenCitation2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance77
        OpenCitation2.SharedPropsInternal.Caption = "Open Citation"
        Appearance78.Image = My.Resources.Resources.party_16
        PartyInfo2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance78
        PartyInfo2.SharedPropsInternal.Caption = "Party"
        PartyInfo2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {CopyParty, ClearParty, EditParty})
        ClearParty2.SharedPropsInternal.Caption = "Clear Party Info"
        EditParty2.SharedPropsInternal.Caption = "Edit Party"
        Templates.SharedPropsInternal.Caption = "Templates"
        Templates.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NewTemplate, EditTemplate1, DeleteTemplate})
        NewTemplate2.SharedPropsInternal.Caption = "New Template"
        EditTemplate2.SharedPropsInternal.Caption = "Edit Template"
        DeleteTemplate2.SharedPropsInternal.Caption = "Delete Template"
        Appearance80.Image = My.Resources.Resources.Edit_Pen_16
        EditTemplate3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance80
        EditTemplate3.SharedPropsInternal.Caption = "Edit Templates"
        Appearance81.Image = My.Resources.Resources.Save_16
        SaveViewerSettings2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance81
        SaveViewerSettings2.SharedPropsInternal.Caption = "Save Viewer Settings"
        Appearance82.Image = My.Resources.Resources.Delete_16
        RemoveCitation3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance82
        RemoveCitation3.SharedPropsInternal.Caption = "Delete Citation"
        Appearance83.Image = My.Resources.Resources.Documents_16
        btnCopyPrevious1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance83
        btnCopyPrevious1.SharedPropsInternal.Caption = "Copy Previous"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {NextCitation2, CopyParty2, QueueInfo2, ChargeInfo2, CitationInfo2, CitationType2, OpenBatch2, Agency2, RemoveCitation2, OpenCitation2, PartyInfo2, ClearParty2, EditParty2, Templates, NewTemplate2, EditTemplate2, DeleteTemplate2, EditTemplate3, SaveViewerSettings2, RemoveCitation3, btnCopyPrevious1})
        '
        'frmCitationEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(984, 662)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlSearchResults)
        Me.Controls.Add(Me._frmCitationEntry_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmCitationEntry_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me.utbFlasher)
        Me.Controls.Add(Me._frmCitationEntry_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmCitationEntry_Toolbars_Dock_Area_Top)
        Me.Name = "frmCitationEntry"
        Me.Text = "Citations"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.scVertical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scVertical.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        Me.scVerticalMain.Panel1.ResumeLayout(False)
        Me.scVerticalMain.Panel2.ResumeLayout(False)
        CType(Me.scVerticalMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scVerticalMain.ResumeLayout(False)
        CType(Me.fgCitations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utbFlasher.ResumeLayout(False)
        Me.utbFlasher.PerformLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlSearchResults As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents scVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmCitationEntry_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCitationEntry_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCitationEntry_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmCitationEntry_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents scVerticalMain As System.Windows.Forms.SplitContainer
    Friend WithEvents fgCitations As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents FlashTimer As System.Windows.Forms.Timer
    Friend WithEvents utbFlasher As System.Windows.Forms.ToolStrip
    Friend WithEvents lblFlasher As System.Windows.Forms.ToolStripLabel
End Class
