<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNextEvent2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            _CaseToScheduleEventFor = Nothing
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
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("EventType")
        Dim ControlContainerTool2 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("Judge")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Apply")
        Dim PopupControlContainerTool1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("EventDate")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("DateSelected")
        Dim PopupGalleryTool1 As Infragistics.Win.UltraWinToolbars.PopupGalleryTool = New Infragistics.Win.UltraWinToolbars.PopupGalleryTool("PopupGalleryTool1")
        Dim ControlContainerTool3 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("AllDates")
        Dim ControlContainerTool4 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("AllJudges")
        Dim ControlContainerTool5 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("AllEvents")
        Dim ControlContainerTool6 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("EventType")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Apply")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ControlContainerTool7 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("Judge")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNextEvent2))
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.cboEventType = New System.Windows.Forms.ComboBox
        Me.cboJudges = New System.Windows.Forms.ComboBox
        Me.eventCal = New System.Windows.Forms.MonthCalendar
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.frmNextEvent2_Fill_Panel = New System.Windows.Forms.Panel
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.spcGrids = New System.Windows.Forms.SplitContainer
        Me.ugbAvailableEvents = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlInsuranceInformation = New System.Windows.Forms.Panel
        Me.fgEvents = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ugbSelectedEvents = New Infragistics.Win.Misc.UltraGroupBox
        Me.pbRemove = New System.Windows.Forms.PictureBox
        Me.pbAdd = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.fgSelectedEvents = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlCalendar = New System.Windows.Forms.Panel
        Me._frmNextEvent2_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmNextEvent2_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmNextEvent2_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmNextEvent2_Fill_Panel.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.spcGrids, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcGrids.Panel1.SuspendLayout()
        Me.spcGrids.Panel2.SuspendLayout()
        Me.spcGrids.SuspendLayout()
        CType(Me.ugbAvailableEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAvailableEvents.SuspendLayout()
        Me.pnlInsuranceInformation.SuspendLayout()
        CType(Me.fgEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbSelectedEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbSelectedEvents.SuspendLayout()
        CType(Me.pbRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.fgSelectedEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlCalendar.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboEventType
        '
        Me.cboEventType.DisplayMember = "EventTypeDescription"
        Me.cboEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEventType.FormattingEnabled = True
        Me.cboEventType.Location = New System.Drawing.Point(-10000, -10000)
        Me.cboEventType.Name = "cboEventType"
        Me.cboEventType.Size = New System.Drawing.Size(208, 21)
        Me.cboEventType.Sorted = True
        Me.cboEventType.TabIndex = 6
        Me.cboEventType.TabStop = False
        Me.cboEventType.ValueMember = "EventTypeID"
        '
        'cboJudges
        '
        Me.cboJudges.DisplayMember = "DisplayName"
        Me.cboJudges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJudges.FormattingEnabled = True
        Me.cboJudges.Location = New System.Drawing.Point(309, 58)
        Me.cboJudges.Name = "cboJudges"
        Me.cboJudges.Size = New System.Drawing.Size(208, 21)
        Me.cboJudges.Sorted = True
        Me.cboJudges.TabIndex = 7
        Me.cboJudges.TabStop = False
        Me.cboJudges.ValueMember = "PartyID"
        '
        'eventCal
        '
        Me.eventCal.CalendarDimensions = New System.Drawing.Size(5, 1)
        Me.eventCal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.eventCal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eventCal.Location = New System.Drawing.Point(1, 1)
        Me.eventCal.MaxSelectionCount = 1
        Me.eventCal.Name = "eventCal"
        Me.eventCal.TabIndex = 1
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.LockToolbars = True
        Me.utmMain.MdiMergeable = False
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.ShowQuickCustomizeButton = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ControlContainerTool1.ControlName = "cboEventType"
        ControlContainerTool1.InstanceProps.IsFirstInGroup = True
        ControlContainerTool1.InstanceProps.Width = 208
        ControlContainerTool2.ControlName = "cboJudges"
        ControlContainerTool2.InstanceProps.IsFirstInGroup = True
        ControlContainerTool2.InstanceProps.Width = 208
        ButtonTool1.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ControlContainerTool1, ControlContainerTool2, ButtonTool1})
        UltraToolbar1.Text = "utmMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hidden
        Appearance4.Image = My.Resources.Resources.Calendar_16
        PopupControlContainerTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        PopupControlContainerTool1.SharedPropsInternal.Caption = "01/17/2008"
        PopupControlContainerTool1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        LabelTool1.SharedPropsInternal.Caption = "01/17/2008"
        PopupGalleryTool1.SharedPropsInternal.Caption = "PopupGalleryTool1"
        ControlContainerTool3.SharedPropsInternal.Caption = "AllDates"
        ControlContainerTool4.SharedPropsInternal.Caption = "AllJudges"
        ControlContainerTool5.SharedPropsInternal.Caption = "AllEvents"
        ControlContainerTool5.SharedPropsInternal.Width = 17
        ControlContainerTool6.ControlName = "cboEventType"
        ControlContainerTool6.SharedPropsInternal.Caption = "Event Type"
        ControlContainerTool6.SharedPropsInternal.Width = 208
        Appearance2.Image = My.Resources.Resources.Symbol_Refresh_16
        ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool2.SharedPropsInternal.Caption = "Show All"
        ButtonTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        ControlContainerTool7.ControlName = "cboJudges"
        Appearance3.Image = My.Resources.Resources.party_judge_16
        ControlContainerTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ControlContainerTool7.SharedPropsInternal.Caption = "DOE JANE"
        ControlContainerTool7.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ControlContainerTool7.SharedPropsInternal.Width = 208
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupControlContainerTool1, LabelTool1, PopupGalleryTool1, ControlContainerTool3, ControlContainerTool4, ControlContainerTool5, ControlContainerTool6, ButtonTool2, ControlContainerTool7})
        '
        'frmNextEvent2_Fill_Panel
        '
        Me.frmNextEvent2_Fill_Panel.Controls.Add(Me.pnlMain)
        Me.frmNextEvent2_Fill_Panel.Controls.Add(Me.cboJudges)
        Me.frmNextEvent2_Fill_Panel.Controls.Add(Me.cboEventType)
        Me.frmNextEvent2_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmNextEvent2_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmNextEvent2_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.frmNextEvent2_Fill_Panel.Name = "frmNextEvent2_Fill_Panel"
        Me.frmNextEvent2_Fill_Panel.Size = New System.Drawing.Size(1278, 457)
        Me.frmNextEvent2_Fill_Panel.TabIndex = 0
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.spcGrids)
        Me.pnlMain.Controls.Add(Me.pnlCalendar)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1278, 457)
        Me.pnlMain.TabIndex = 2
        '
        'spcGrids
        '
        Me.spcGrids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcGrids.Location = New System.Drawing.Point(0, 169)
        Me.spcGrids.Name = "spcGrids"
        Me.spcGrids.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcGrids.Panel1
        '
        Me.spcGrids.Panel1.Controls.Add(Me.ugbAvailableEvents)
        Me.spcGrids.Panel1.Padding = New System.Windows.Forms.Padding(2)
        '
        'spcGrids.Panel2
        '
        Me.spcGrids.Panel2.Controls.Add(Me.ugbSelectedEvents)
        Me.spcGrids.Panel2.Controls.Add(Me.pnlButtons)
        Me.spcGrids.Panel2.Padding = New System.Windows.Forms.Padding(2)
        Me.spcGrids.Size = New System.Drawing.Size(1278, 288)
        Me.spcGrids.SplitterDistance = 125
        Me.spcGrids.TabIndex = 6
        '
        'ugbAvailableEvents
        '
        Me.ugbAvailableEvents.ContentPadding.Bottom = 2
        Me.ugbAvailableEvents.ContentPadding.Left = 2
        Me.ugbAvailableEvents.ContentPadding.Right = 2
        Me.ugbAvailableEvents.ContentPadding.Top = 2
        Me.ugbAvailableEvents.Controls.Add(Me.pnlInsuranceInformation)
        Me.ugbAvailableEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.Name = "Tahoma"
        Me.ugbAvailableEvents.HeaderAppearance = Appearance11
        Me.ugbAvailableEvents.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbAvailableEvents.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbAvailableEvents.Location = New System.Drawing.Point(2, 2)
        Me.ugbAvailableEvents.Name = "ugbAvailableEvents"
        Me.ugbAvailableEvents.Size = New System.Drawing.Size(1274, 121)
        Me.ugbAvailableEvents.TabIndex = 5
        Me.ugbAvailableEvents.Text = "Available Events"
        Me.ugbAvailableEvents.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlInsuranceInformation
        '
        Me.pnlInsuranceInformation.Controls.Add(Me.fgEvents)
        Me.pnlInsuranceInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInsuranceInformation.Location = New System.Drawing.Point(5, 23)
        Me.pnlInsuranceInformation.Name = "pnlInsuranceInformation"
        Me.pnlInsuranceInformation.Size = New System.Drawing.Size(1264, 93)
        Me.pnlInsuranceInformation.TabIndex = 6
        '
        'fgEvents
        '
        Me.fgEvents.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgEvents.AllowEditing = False
        Me.fgEvents.AllowFiltering = True
        Me.fgEvents.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgEvents.ColumnInfo = resources.GetString("fgEvents.ColumnInfo")
        Me.fgEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgEvents.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgEvents.ExtendLastCol = True
        Me.fgEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgEvents.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.fgEvents.Location = New System.Drawing.Point(0, 0)
        Me.fgEvents.Name = "fgEvents"
        Me.fgEvents.Rows.Count = 5
        Me.fgEvents.Rows.DefaultSize = 19
        Me.fgEvents.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgEvents.Size = New System.Drawing.Size(1264, 93)
        Me.fgEvents.StyleInfo = resources.GetString("fgEvents.StyleInfo")
        Me.fgEvents.TabIndex = 2
        '
        'ugbSelectedEvents
        '
        Me.ugbSelectedEvents.ContentPadding.Bottom = 2
        Me.ugbSelectedEvents.ContentPadding.Left = 2
        Me.ugbSelectedEvents.ContentPadding.Right = 2
        Me.ugbSelectedEvents.ContentPadding.Top = 2
        Me.ugbSelectedEvents.Controls.Add(Me.pbRemove)
        Me.ugbSelectedEvents.Controls.Add(Me.pbAdd)
        Me.ugbSelectedEvents.Controls.Add(Me.Panel1)
        Me.ugbSelectedEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Tahoma"
        Me.ugbSelectedEvents.HeaderAppearance = Appearance12
        Me.ugbSelectedEvents.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbSelectedEvents.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbSelectedEvents.Location = New System.Drawing.Point(2, 2)
        Me.ugbSelectedEvents.Name = "ugbSelectedEvents"
        Me.ugbSelectedEvents.Size = New System.Drawing.Size(1274, 123)
        Me.ugbSelectedEvents.TabIndex = 6
        Me.ugbSelectedEvents.Text = "Selected Events"
        Me.ugbSelectedEvents.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pbRemove
        '
        Me.pbRemove.Image = My.Resources.Resources.Delete_16
        Me.pbRemove.Location = New System.Drawing.Point(173, 3)
        Me.pbRemove.Name = "pbRemove"
        Me.pbRemove.Size = New System.Drawing.Size(16, 16)
        Me.pbRemove.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbRemove.TabIndex = 8
        Me.pbRemove.TabStop = False
        '
        'pbAdd
        '
        Me.pbAdd.Image = My.Resources.Resources.Add_16
        Me.pbAdd.Location = New System.Drawing.Point(146, 3)
        Me.pbAdd.Name = "pbAdd"
        Me.pbAdd.Size = New System.Drawing.Size(16, 16)
        Me.pbAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbAdd.TabIndex = 7
        Me.pbAdd.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgSelectedEvents)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(5, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1264, 95)
        Me.Panel1.TabIndex = 6
        '
        'fgSelectedEvents
        '
        Me.fgSelectedEvents.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgSelectedEvents.AllowEditing = False
        Me.fgSelectedEvents.AllowFiltering = True
        Me.fgSelectedEvents.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgSelectedEvents.ColumnInfo = resources.GetString("fgSelectedEvents.ColumnInfo")
        Me.fgSelectedEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSelectedEvents.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgSelectedEvents.ExtendLastCol = True
        Me.fgSelectedEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgSelectedEvents.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.fgSelectedEvents.Location = New System.Drawing.Point(0, 0)
        Me.fgSelectedEvents.Name = "fgSelectedEvents"
        Me.fgSelectedEvents.Rows.Count = 5
        Me.fgSelectedEvents.Rows.DefaultSize = 19
        Me.fgSelectedEvents.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgSelectedEvents.Size = New System.Drawing.Size(1264, 95)
        Me.fgSelectedEvents.StyleInfo = resources.GetString("fgSelectedEvents.StyleInfo")
        Me.fgSelectedEvents.TabIndex = 3
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(2, 125)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(1274, 32)
        Me.pnlButtons.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(644, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(727, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlCalendar
        '
        Me.pnlCalendar.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlCalendar.Controls.Add(Me.eventCal)
        Me.pnlCalendar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCalendar.Location = New System.Drawing.Point(0, 0)
        Me.pnlCalendar.Name = "pnlCalendar"
        Me.pnlCalendar.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlCalendar.Size = New System.Drawing.Size(1278, 169)
        Me.pnlCalendar.TabIndex = 5
        '
        '_frmNextEvent2_Toolbars_Dock_Area_Left
        '
        Me._frmNextEvent2_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmNextEvent2_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmNextEvent2_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmNextEvent2_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmNextEvent2_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._frmNextEvent2_Toolbars_Dock_Area_Left.Name = "_frmNextEvent2_Toolbars_Dock_Area_Left"
        Me._frmNextEvent2_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 457)
        Me._frmNextEvent2_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmNextEvent2_Toolbars_Dock_Area_Right
        '
        Me._frmNextEvent2_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmNextEvent2_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmNextEvent2_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmNextEvent2_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmNextEvent2_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1278, 28)
        Me._frmNextEvent2_Toolbars_Dock_Area_Right.Name = "_frmNextEvent2_Toolbars_Dock_Area_Right"
        Me._frmNextEvent2_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 457)
        Me._frmNextEvent2_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmNextEvent2_Toolbars_Dock_Area_Top
        '
        Me._frmNextEvent2_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmNextEvent2_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmNextEvent2_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmNextEvent2_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmNextEvent2_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmNextEvent2_Toolbars_Dock_Area_Top.Name = "_frmNextEvent2_Toolbars_Dock_Area_Top"
        Me._frmNextEvent2_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1278, 28)
        Me._frmNextEvent2_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmNextEvent2_Toolbars_Dock_Area_Bottom
        '
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 485)
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.Name = "_frmNextEvent2_Toolbars_Dock_Area_Bottom"
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1278, 0)
        Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'frmNextEvent2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1278, 485)
        Me.Controls.Add(Me.frmNextEvent2_Fill_Panel)
        Me.Controls.Add(Me._frmNextEvent2_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmNextEvent2_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmNextEvent2_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmNextEvent2_Toolbars_Dock_Area_Top)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNextEvent2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Event"
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmNextEvent2_Fill_Panel.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.spcGrids.Panel1.ResumeLayout(False)
        Me.spcGrids.Panel2.ResumeLayout(False)
        CType(Me.spcGrids, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcGrids.ResumeLayout(False)
        CType(Me.ugbAvailableEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAvailableEvents.ResumeLayout(False)
        Me.pnlInsuranceInformation.ResumeLayout(False)
        CType(Me.fgEvents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbSelectedEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbSelectedEvents.ResumeLayout(False)
        Me.ugbSelectedEvents.PerformLayout()
        CType(Me.pbRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgSelectedEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlCalendar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmNextEvent2_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _frmNextEvent2_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmNextEvent2_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmNextEvent2_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmNextEvent2_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents eventCal As System.Windows.Forms.MonthCalendar
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Private WithEvents cboEventType As System.Windows.Forms.ComboBox
    Private WithEvents fgEvents As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents cboJudges As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCalendar As System.Windows.Forms.Panel
    Friend WithEvents spcGrids As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents fgSelectedEvents As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ugbAvailableEvents As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlInsuranceInformation As System.Windows.Forms.Panel
    Friend WithEvents ugbSelectedEvents As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pbRemove As System.Windows.Forms.PictureBox
    Friend WithEvents pbAdd As System.Windows.Forms.PictureBox
End Class
