<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNextEvent2
  Inherits TXTextControl.Windows.Forms.Ribbon.RibbonForm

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
    Me.components = New System.ComponentModel.Container
    Dim appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNextEvent2))
    Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
    Dim ControlContainerTool3 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("EventType")
    Dim ControlContainerTool4 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("Judge")
    Dim ControlContainerTool6 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("CourtRooms")
    Dim ControlContainerTool7 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("Event Times")
    Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Apply")
    Dim ControlContainerTool5 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccOfficer")
    Dim PopupControlContainerTool1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("EventDate")
    Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("DateSelected")
    Dim popupGalleryTool1 As Infragistics.Win.UltraWinToolbars.PopupGalleryTool = New Infragistics.Win.UltraWinToolbars.PopupGalleryTool("PopupGalleryTool1")
    Dim ControlContainerTool8 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("AllDates")
    Dim ControlContainerTool9 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("AllJudges")
    Dim ControlContainerTool10 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("AllEvents")
    Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("EventType")
    Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Apply")
    Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim ControlContainerTool2 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("Judge")
    Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim ControlContainerTool11 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccOfficer")
    Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("CourtRoom")
    Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
    Dim ControlContainerTool12 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("CourtRooms")
    Dim ControlContainerTool13 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("Event Times")
    Me.cboEventType = New System.Windows.Forms.ComboBox
    Me.cboJudges = New System.Windows.Forms.ComboBox
    Me.eventCal = New System.Windows.Forms.MonthCalendar
    Me.frmNextEvent2_Fill_Panel = New System.Windows.Forms.Panel
    Me.pnlMain = New System.Windows.Forms.Panel
    Me.spcGrids = New System.Windows.Forms.SplitContainer
    Me.ugbAvailableEvents = New Infragistics.Win.Misc.UltraGroupBox
    Me.lblSelectAllEvents = New System.Windows.Forms.Label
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
    Me.cboOfficer = New System.Windows.Forms.ComboBox
    Me.cboCourtRooms = New System.Windows.Forms.ComboBox
    Me._frmNextEvent2_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
    Me._frmNextEvent2_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Me._frmNextEvent2_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Me.dtpEventTime = New FENRIZA.Shared.NullableDateTimePicker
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
    CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cboEventType
    '
    Me.cboEventType.DisplayMember = "EventTypeDescription"
    Me.cboEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboEventType.FormattingEnabled = True
    Me.cboEventType.Location = New System.Drawing.Point(-10000, -10000)
    Me.cboEventType.Name = "cboEventType"
    Me.cboEventType.Size = New System.Drawing.Size(207, 21)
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
    Me.cboJudges.Location = New System.Drawing.Point(20, 26)
    Me.cboJudges.Name = "cboJudges"
    Me.cboJudges.Size = New System.Drawing.Size(208, 21)
    Me.cboJudges.Sorted = True
    Me.cboJudges.TabIndex = 7
    Me.cboJudges.TabStop = False
    Me.cboJudges.ValueMember = "PartyID"
    '
    'eventCal
    '
    Me.eventCal.CalendarDimensions = New System.Drawing.Size(4, 1)
    Me.eventCal.Dock = System.Windows.Forms.DockStyle.Fill
    Me.eventCal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.eventCal.Location = New System.Drawing.Point(1, 1)
    Me.eventCal.MaxSelectionCount = 1
    Me.eventCal.Name = "eventCal"
    Me.eventCal.TabIndex = 1
    '
    'frmNextEvent2_Fill_Panel
    '
    Me.frmNextEvent2_Fill_Panel.Controls.Add(Me.pnlMain)
    Me.frmNextEvent2_Fill_Panel.Controls.Add(Me.cboJudges)
    Me.frmNextEvent2_Fill_Panel.Controls.Add(Me.cboEventType)
    Me.frmNextEvent2_Fill_Panel.Controls.Add(Me.cboCourtRooms)
    Me.frmNextEvent2_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
    Me.frmNextEvent2_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.frmNextEvent2_Fill_Panel.Location = New System.Drawing.Point(0, 59)
    Me.frmNextEvent2_Fill_Panel.Name = "frmNextEvent2_Fill_Panel"
    Me.frmNextEvent2_Fill_Panel.Size = New System.Drawing.Size(921, 798)
    Me.frmNextEvent2_Fill_Panel.TabIndex = 0
    '
    'pnlMain
    '
    Me.pnlMain.Controls.Add(Me.spcGrids)
    Me.pnlMain.Controls.Add(Me.pnlCalendar)
    Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlMain.Location = New System.Drawing.Point(0, 0)
    Me.pnlMain.Name = "pnlMain"
    Me.pnlMain.Size = New System.Drawing.Size(921, 798)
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
    Me.spcGrids.Size = New System.Drawing.Size(921, 629)
    Me.spcGrids.SplitterDistance = 272
    Me.spcGrids.TabIndex = 6
    '
    'ugbAvailableEvents
    '
    Me.ugbAvailableEvents.ContentPadding.Bottom = 2
    Me.ugbAvailableEvents.ContentPadding.Left = 2
    Me.ugbAvailableEvents.ContentPadding.Right = 2
    Me.ugbAvailableEvents.ContentPadding.Top = 2
    Me.ugbAvailableEvents.Controls.Add(Me.lblSelectAllEvents)
    Me.ugbAvailableEvents.Controls.Add(Me.pnlInsuranceInformation)
    Me.ugbAvailableEvents.Dock = System.Windows.Forms.DockStyle.Fill
    appearance49.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    appearance49.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    appearance49.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    appearance49.FontData.BoldAsString = "True"
    appearance49.FontData.Name = "Tahoma"
    Me.ugbAvailableEvents.HeaderAppearance = appearance49
    Me.ugbAvailableEvents.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
    Me.ugbAvailableEvents.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
    Me.ugbAvailableEvents.Location = New System.Drawing.Point(2, 2)
    Me.ugbAvailableEvents.Name = "ugbAvailableEvents"
    Me.ugbAvailableEvents.Size = New System.Drawing.Size(917, 268)
    Me.ugbAvailableEvents.TabIndex = 5
    Me.ugbAvailableEvents.Text = "Available Events"
    Me.ugbAvailableEvents.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
    '
    'lblSelectAllEvents
    '
    Me.lblSelectAllEvents.AutoSize = True
    Me.lblSelectAllEvents.BackColor = System.Drawing.Color.Transparent
    Me.lblSelectAllEvents.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.lblSelectAllEvents.Location = New System.Drawing.Point(150, 3)
    Me.lblSelectAllEvents.Name = "lblSelectAllEvents"
    Me.lblSelectAllEvents.Size = New System.Drawing.Size(51, 13)
    Me.lblSelectAllEvents.TabIndex = 7
    Me.lblSelectAllEvents.Text = "Select All"
    '
    'pnlInsuranceInformation
    '
    Me.pnlInsuranceInformation.Controls.Add(Me.fgEvents)
    Me.pnlInsuranceInformation.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlInsuranceInformation.Location = New System.Drawing.Point(5, 23)
    Me.pnlInsuranceInformation.Name = "pnlInsuranceInformation"
    Me.pnlInsuranceInformation.Size = New System.Drawing.Size(907, 240)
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
    Me.fgEvents.Size = New System.Drawing.Size(907, 240)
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
    Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
    Appearance2.FontData.BoldAsString = "True"
    Appearance2.FontData.Name = "Tahoma"
    Me.ugbSelectedEvents.HeaderAppearance = Appearance2
    Me.ugbSelectedEvents.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
    Me.ugbSelectedEvents.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
    Me.ugbSelectedEvents.Location = New System.Drawing.Point(2, 2)
    Me.ugbSelectedEvents.Name = "ugbSelectedEvents"
    Me.ugbSelectedEvents.Size = New System.Drawing.Size(917, 317)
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
    Me.Panel1.Size = New System.Drawing.Size(907, 289)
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
    Me.fgSelectedEvents.Size = New System.Drawing.Size(907, 289)
    Me.fgSelectedEvents.StyleInfo = resources.GetString("fgSelectedEvents.StyleInfo")
    Me.fgSelectedEvents.TabIndex = 3
    '
    'pnlButtons
    '
    Me.pnlButtons.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.pnlButtons.Controls.Add(Me.btnOK)
    Me.pnlButtons.Controls.Add(Me.btnCancel)
    Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.pnlButtons.Location = New System.Drawing.Point(2, 319)
    Me.pnlButtons.Name = "pnlButtons"
    Me.pnlButtons.Size = New System.Drawing.Size(917, 32)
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
    Me.pnlCalendar.Controls.Add(Me.cboOfficer)
    Me.pnlCalendar.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlCalendar.Location = New System.Drawing.Point(0, 0)
    Me.pnlCalendar.Name = "pnlCalendar"
    Me.pnlCalendar.Padding = New System.Windows.Forms.Padding(1)
    Me.pnlCalendar.Size = New System.Drawing.Size(921, 169)
    Me.pnlCalendar.TabIndex = 5
    '
    'cboOfficer
    '
    Me.cboOfficer.DisplayMember = "DisplayName"
    Me.cboOfficer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboOfficer.FormattingEnabled = True
    Me.cboOfficer.Location = New System.Drawing.Point(-10000, -10000)
    Me.cboOfficer.Name = "cboOfficer"
    Me.cboOfficer.Size = New System.Drawing.Size(208, 21)
    Me.cboOfficer.Sorted = True
    Me.cboOfficer.TabIndex = 9
    Me.cboOfficer.TabStop = False
    Me.cboOfficer.ValueMember = "PartyID"
    '
    'cboCourtRooms
    '
    Me.cboCourtRooms.DisplayMember = "Description"
    Me.cboCourtRooms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboCourtRooms.FormattingEnabled = True
    Me.cboCourtRooms.Location = New System.Drawing.Point(20, 70)
    Me.cboCourtRooms.Name = "cboCourtRooms"
    Me.cboCourtRooms.Size = New System.Drawing.Size(208, 21)
    Me.cboCourtRooms.Sorted = True
    Me.cboCourtRooms.TabIndex = 8
    Me.cboCourtRooms.TabStop = False
    Me.cboCourtRooms.ValueMember = "Code"
    '
    '_frmNextEvent2_Toolbars_Dock_Area_Left
    '
    Me._frmNextEvent2_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmNextEvent2_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me._frmNextEvent2_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
    Me._frmNextEvent2_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmNextEvent2_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 59)
    Me._frmNextEvent2_Toolbars_Dock_Area_Left.Name = "_frmNextEvent2_Toolbars_Dock_Area_Left"
    Me._frmNextEvent2_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 798)
    Me._frmNextEvent2_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
    '
    'utmMain
    '
    Me.utmMain.DesignerFlags = 1
    Me.utmMain.DockWithinContainer = Me
    Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
    Me.utmMain.LockToolbars = True
    Me.utmMain.MdiMergeable = False
    Me.utmMain.SettingsKey = "frmNextEvent2.utmMain"
    Me.utmMain.ShowFullMenusDelay = 500
    Me.utmMain.ShowQuickCustomizeButton = False
    Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
    UltraToolbar1.DockedColumn = 0
    UltraToolbar1.DockedRow = 0
    ControlContainerTool3.ControlName = "cboEventType"
    ControlContainerTool3.InstanceProps.IsFirstInGroup = True
    ControlContainerTool3.InstanceProps.Width = 207
    ControlContainerTool4.ControlName = "cboJudges"
    ControlContainerTool4.InstanceProps.IsFirstInGroup = True
    ControlContainerTool4.InstanceProps.Width = 208
    ControlContainerTool6.ControlName = "cboCourtRooms"
    ControlContainerTool6.InstanceProps.IsFirstInGroup = True
    ControlContainerTool7.ControlName = "dtpEventTime"
    ControlContainerTool7.InstanceProps.IsFirstInGroup = True
    ControlContainerTool7.InstanceProps.Width = 95
    ControlContainerTool5.ControlName = "cboOfficer"
    UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ControlContainerTool3, ControlContainerTool4, ControlContainerTool6, ControlContainerTool7, ButtonTool3, ControlContainerTool5})
    UltraToolbar1.Text = "utmMain"
    Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
    Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
    Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
    Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hidden
    Appearance19.Image = My.Resources.Resources.Calendar_16
    PopupControlContainerTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
    PopupControlContainerTool1.SharedPropsInternal.Caption = "01/17/2008"
    PopupControlContainerTool1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
    LabelTool2.SharedPropsInternal.Caption = "01/17/2008"
    popupGalleryTool1.SharedPropsInternal.Caption = "PopupGalleryTool1"
    ControlContainerTool8.SharedPropsInternal.Caption = "AllDates"
    ControlContainerTool9.SharedPropsInternal.Caption = "AllJudges"
    ControlContainerTool10.SharedPropsInternal.Caption = "AllEvents"
    ControlContainerTool10.SharedPropsInternal.Width = 17
    ControlContainerTool1.ControlName = "cboEventType"
    ControlContainerTool1.SharedPropsInternal.Caption = "Event Type"
    ControlContainerTool1.SharedPropsInternal.Width = 207
    Appearance18.Image = My.Resources.Resources.Symbol_Refresh_16
    ButtonTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
    ButtonTool1.SharedPropsInternal.Caption = "Show All"
    ButtonTool1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
    ControlContainerTool2.ControlName = "cboJudges"
    Appearance8.Image = My.Resources.Resources.party_judge_16
    ControlContainerTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
    ControlContainerTool2.SharedPropsInternal.Caption = "SMITH JANE"
    ControlContainerTool2.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
    ControlContainerTool2.SharedPropsInternal.Width = 208
    ControlContainerTool11.ControlName = "cboOfficer"
    ControlContainerTool11.SharedPropsInternal.Caption = "cboOfficer"
    ComboBoxTool1.SharedPropsInternal.Caption = "CourtRoom"
    ComboBoxTool1.ValueList = ValueList1
    ControlContainerTool12.ControlName = "cboCourtRooms"
    ControlContainerTool12.SharedPropsInternal.Caption = "Court Rooms"
    ControlContainerTool13.ControlName = "dtpEventTime"
    ControlContainerTool13.SharedPropsInternal.Caption = "Event Times"
    ControlContainerTool13.SharedPropsInternal.Width = 95
    Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupControlContainerTool1, LabelTool2, popupGalleryTool1, ControlContainerTool8, ControlContainerTool9, ControlContainerTool10, ControlContainerTool1, ButtonTool1, ControlContainerTool2, ControlContainerTool11, ComboBoxTool1, ControlContainerTool12, ControlContainerTool13})
    '
    '_frmNextEvent2_Toolbars_Dock_Area_Right
    '
    Me._frmNextEvent2_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmNextEvent2_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me._frmNextEvent2_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
    Me._frmNextEvent2_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmNextEvent2_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(921, 59)
    Me._frmNextEvent2_Toolbars_Dock_Area_Right.Name = "_frmNextEvent2_Toolbars_Dock_Area_Right"
    Me._frmNextEvent2_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 798)
    Me._frmNextEvent2_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
    '
    '_frmNextEvent2_Toolbars_Dock_Area_Top
    '
    Me._frmNextEvent2_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmNextEvent2_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me._frmNextEvent2_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
    Me._frmNextEvent2_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmNextEvent2_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 31)
    Me._frmNextEvent2_Toolbars_Dock_Area_Top.Name = "_frmNextEvent2_Toolbars_Dock_Area_Top"
    Me._frmNextEvent2_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(921, 28)
    Me._frmNextEvent2_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
    '
    '_frmNextEvent2_Toolbars_Dock_Area_Bottom
    '
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 857)
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.Name = "_frmNextEvent2_Toolbars_Dock_Area_Bottom"
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(921, 0)
    Me._frmNextEvent2_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
    '
    'dtpEventTime
    '
    Me.dtpEventTime.Checked = False
    Me.dtpEventTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
    Me.dtpEventTime.Location = New System.Drawing.Point(-10000, -10000)
    Me.dtpEventTime.Name = "dtpEventTime"
    Me.dtpEventTime.ShowCheckBox = True
    Me.dtpEventTime.ShowUpDown = True
    Me.dtpEventTime.Size = New System.Drawing.Size(95, 20)
    Me.dtpEventTime.TabIndex = 5
    Me.dtpEventTime.Value = New Date(2018, 9, 7, 12, 12, 25, 6)
    '
    'frmNextEvent2
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.ClientSize = New System.Drawing.Size(921, 857)
    Me.Controls.Add(Me.dtpEventTime)
    Me.Controls.Add(Me.frmNextEvent2_Fill_Panel)
    Me.Controls.Add(Me._frmNextEvent2_Toolbars_Dock_Area_Left)
    Me.Controls.Add(Me._frmNextEvent2_Toolbars_Dock_Area_Right)
    Me.Controls.Add(Me._frmNextEvent2_Toolbars_Dock_Area_Bottom)
    Me.Controls.Add(Me._frmNextEvent2_Toolbars_Dock_Area_Top)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmNextEvent2"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Select Event"
    Me.frmNextEvent2_Fill_Panel.ResumeLayout(False)
    Me.pnlMain.ResumeLayout(False)
    Me.spcGrids.Panel1.ResumeLayout(False)
    Me.spcGrids.Panel2.ResumeLayout(False)
    CType(Me.spcGrids, System.ComponentModel.ISupportInitialize).EndInit()
    Me.spcGrids.ResumeLayout(False)
    CType(Me.ugbAvailableEvents, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ugbAvailableEvents.ResumeLayout(False)
    Me.ugbAvailableEvents.PerformLayout()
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
    CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents frmNextEvent2_Fill_Panel As System.Windows.Forms.Panel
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
  Friend WithEvents pnlInsuranceInformation As System.Windows.Forms.Panel
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents pbRemove As System.Windows.Forms.PictureBox
  Friend WithEvents pbAdd As System.Windows.Forms.PictureBox
  Friend WithEvents lblSelectAllEvents As System.Windows.Forms.Label
  Private WithEvents cboOfficer As System.Windows.Forms.ComboBox
  Private WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
  Private WithEvents _frmNextEvent2_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Private WithEvents _frmNextEvent2_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Private WithEvents _frmNextEvent2_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Private WithEvents _frmNextEvent2_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
  Private WithEvents ugbAvailableEvents As Infragistics.Win.Misc.UltraGroupBox
  Private WithEvents ugbSelectedEvents As Infragistics.Win.Misc.UltraGroupBox
  Private WithEvents cboCourtRooms As System.Windows.Forms.ComboBox
  Friend WithEvents dtpEventTime As FENRIZA.Shared.NullableDateTimePicker
End Class
