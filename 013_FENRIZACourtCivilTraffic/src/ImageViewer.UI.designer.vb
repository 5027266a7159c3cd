Imports Drarivan.ImagXpressSdk
Imports Drarivan.NotateXpressSdk
Imports CourtConstants.Constants.FilePaths
Partial Class ImageViewer
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ToolbarsManager1_Toolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim scan1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("scan")
        Dim duplex As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("duplex")
        Dim print As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("print")
        Dim Tools4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tools")
        Dim fitheight As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitheight")
        Dim fitwidth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitwidth")
        Dim fitbest As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitbest")
        Dim btnRedact As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnredact")
        Dim Navigator As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("navigator")
        Dim btnSelect As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Select Highlight")
        Dim btnSave As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save Highlight")
        Dim btnDelete As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Highlight")
        Dim vieworiginal As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("vieworiginal")
        Dim btnscan As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("scan")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnduplex As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("duplex")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnrotate90 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate-90")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnrotateneg90 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate+90")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnfitheight As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitheight")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnfitwidth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitwidth")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnfitbest As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitbest")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ToolbarsManager1_Toolbar1_Tools_1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("navigator")
        Dim btnAdd As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("add")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnRemove As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("delete")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnRedact1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnredact")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnSelect1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Select Highlight")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim btnSave1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save Highlight")
        Dim btnDelete1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Highlight")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Tools")
        Dim btnRotateImgNeg90 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate-90")
        Dim btnRotateImgPos90 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate+90")
        Dim btnDespeckle1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Despeckle")
        Dim btnDeskew1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Deskew")
        Dim btnRestoreOriginal1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RestoreOriginal")
        Dim btnStamp1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("StampImage")
        Dim btnRemoveStamp1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveStamp")
        Dim mnuDelete As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuDelete")
        Dim btnDespeckle As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Despeckle")
        Dim btnDeskew As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Deskew")
        Dim btnRestoreOriginal As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RestoreOriginal")
        Dim Print1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("print")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PrintPage As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintPage")
        Dim PrintDocument As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintDocument")
        Dim PrintPage1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintPage")
        Dim PrintDocument1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintDocument")
        Dim StampImage As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("StampImage")
        Dim RemoveStamp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveStamp")
        Dim btnViewNonRedacted As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("vieworiginal")
        Dim mnuDelete1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuDelete")
        Dim DeletePage As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeletePage")
        Dim DeleteAllPages As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteAllPages")
        Dim DeletePage1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeletePage")
        Dim DeleteAllPages1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteAllPages")
        Me.tsNavigator = New System.Windows.Forms.ToolStrip()
        Me.btnMoveFirst = New System.Windows.Forms.ToolStripButton()
        Me.btnMovePrevious = New System.Windows.Forms.ToolStripButton()
        Me.txtPosition = New System.Windows.Forms.ToolStripTextBox()
        Me.btnMoveNext = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveLast = New System.Windows.Forms.ToolStripButton()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.ImageViewer_Fill_Panel = New System.Windows.Forms.Panel()
        Me.IXView = New Drarivan.ImagXpressSdk.ImageXView(Me.components)
        Me.lblError = New System.Windows.Forms.Label()
        Me.pnlMedia = New System.Windows.Forms.Panel()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.btnCancelStreamGetImage = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAmountRetrieved = New System.Windows.Forms.Label()
        Me.lblFileType = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picMedia = New System.Windows.Forms.PictureBox()
        Me._ImageViewer_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ImageViewer_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ImageViewer_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ImageViewer_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.IXNotate = New Drarivan.NotateXpressSdk.NotateXpress(Me.components)
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        Me.tsNavigator.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageViewer_Fill_Panel.SuspendLayout()
        Me.IXView.SuspendLayout()
        Me.pnlMedia.SuspendLayout()
        CType(Me.picMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsNavigator
        '
        Me.tsNavigator.Dock = System.Windows.Forms.DockStyle.None
        Me.tsNavigator.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMoveFirst, Me.btnMovePrevious, Me.txtPosition, Me.btnMoveNext, Me.btnMoveLast})
        Me.tsNavigator.Location = New System.Drawing.Point(0, 3)
        Me.tsNavigator.Name = "tsNavigator"
        Me.tsNavigator.Size = New System.Drawing.Size(147, 25)
        Me.tsNavigator.TabIndex = 16
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveFirst.Image = My.Resources.Resources.Navigation_Blue_First_16
        Me.btnMoveFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveFirst.ToolTipText = "Move First"
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMovePrevious.Enabled = False
        Me.btnMovePrevious.Image = My.Resources.Resources.Navigation_Blue_Previous_16
        Me.btnMovePrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(23, 22)
        Me.btnMovePrevious.ToolTipText = "Move Previous"
        '
        'txtPosition
        '
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(50, 25)
        Me.txtPosition.Text = "0 of 0"
        Me.txtPosition.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPosition.ToolTipText = "Position"
        '
        'btnMoveNext
        '
        Me.btnMoveNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveNext.Enabled = False
        Me.btnMoveNext.Image = My.Resources.Resources.Navigation_Blue_Next_16
        Me.btnMoveNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveNext.ToolTipText = "Move Next"
        '
        'btnMoveLast
        '
        Me.btnMoveLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveLast.Image = My.Resources.Resources.Navigation_Blue_Last_16
        Me.btnMoveLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveLast.ToolTipText = "Move Last"
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        ToolbarsManager1_Toolbar2.DockedColumn = 0
        ToolbarsManager1_Toolbar2.DockedRow = 0
        scan1.InstanceProps.IsFirstInGroup = True
        print.InstanceProps.IsFirstInGroup = True
        Tools4.InstanceProps.IsFirstInGroup = True
        fitheight.InstanceProps.IsFirstInGroup = True
        btnRedact.InstanceProps.IsFirstInGroup = True
        Navigator.ControlName = "tsNavigator"
        Navigator.InstanceProps.IsFirstInGroup = True
        Navigator.InstanceProps.Width = 147
        btnSelect.InstanceProps.IsFirstInGroup = True
        ToolbarsManager1_Toolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {scan1, duplex, print, Tools4, fitheight, fitwidth, fitbest, btnRedact, Navigator, btnSelect, btnSave, btnDelete, vieworiginal})
        ToolbarsManager1_Toolbar2.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        ToolbarsManager1_Toolbar2.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        ToolbarsManager1_Toolbar2.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        ToolbarsManager1_Toolbar2.Text = "utmMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {ToolbarsManager1_Toolbar2})
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Appearance1.Image = My.Resources.Resources.Document_16
        btnscan.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
        btnscan.SharedPropsInternal.Caption = "Scan"
        btnscan.SharedPropsInternal.Visible = False
        Appearance13.Image = My.Resources.Resources.Edit_Pen_16
        btnduplex.SharedPropsInternal.AppearancesSmall.Appearance = Appearance13
        btnduplex.SharedPropsInternal.Caption = "Scan Duplex"
        btnduplex.SharedPropsInternal.Visible = False
        Appearance14.Image = My.Resources.Resources.Rotate_90_16
        btnrotate90.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        btnrotate90.SharedPropsInternal.Caption = "Rotate -90"
        Appearance15.Image = My.Resources.Resources.Rotate90_16
        btnrotateneg90.SharedPropsInternal.AppearancesSmall.Appearance = Appearance15
        btnrotateneg90.SharedPropsInternal.Caption = "Rotate 90"
        Appearance16.Image = My.Resources.Resources.Fit_to_Height
        btnfitheight.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        btnfitheight.SharedPropsInternal.Caption = "Fit Height"
        Appearance17.Image = My.Resources.Resources.Fit_to_Width
        btnfitwidth.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        btnfitwidth.SharedPropsInternal.Caption = "Fit Width"
        Appearance18.Image = My.Resources.Resources.Fit_to_Size
        btnfitbest.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        btnfitbest.SharedPropsInternal.Caption = "Fit Best"
        ToolbarsManager1_Toolbar1_Tools_1.ControlName = "tsNavigator"
        ToolbarsManager1_Toolbar1_Tools_1.SharedPropsInternal.Caption = "Navigator"
        ToolbarsManager1_Toolbar1_Tools_1.SharedPropsInternal.Width = 147
        Appearance2.Image = My.Resources.Resources.Citation_Add_16
        btnAdd.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        btnAdd.SharedPropsInternal.Caption = "Add Citation"
        Appearance3.Image = My.Resources.Resources.Citation_Delete_16
        btnRemove.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        btnRemove.SharedPropsInternal.Caption = "Delete Citation"
        Appearance19.Image = My.Resources.Resources.Edit_Pen_16
        btnRedact1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        btnRedact1.SharedPropsInternal.Caption = "Redact Image"
        btnRedact1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance20.Image = My.Resources.Resources.Edit_Pen_16
        btnSelect1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        btnSelect1.SharedPropsInternal.Caption = "Select Highlight"
        btnSelect1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        btnSelect1.SharedPropsInternal.Visible = False
        btnSave1.SharedPropsInternal.Caption = "Save Highlight"
        btnSave1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        btnSave1.SharedPropsInternal.Visible = False
        btnDelete1.SharedPropsInternal.Caption = "Delete Highlight"
        btnDelete1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        btnDelete1.SharedPropsInternal.Visible = False
        PopupMenuTool1.SharedPropsInternal.Caption = "Tools"
        btnStamp1.InstanceProps.IsFirstInGroup = True
        PopupMenuTool1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnRotateImgNeg90, btnRotateImgPos90, btnDespeckle1, btnDeskew1, btnRestoreOriginal1, btnStamp1, btnRemoveStamp1, mnuDelete})
        btnDespeckle.SharedPropsInternal.Caption = "Despeckle"
        btnDeskew.SharedPropsInternal.Caption = "Deskew"
        btnRestoreOriginal.SharedPropsInternal.Caption = "Restore Original Image"
        Appearance4.Image = My.Resources.Resources.Printer_16
        Print1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        Print1.SharedPropsInternal.Caption = "Print"
        Print1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyInMenus
        Print1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PrintPage, PrintDocument})
        PrintPage1.SharedPropsInternal.Caption = "Print Page"
        PrintDocument1.SharedPropsInternal.Caption = "Print Document"
        StampImage.SharedPropsInternal.Caption = "Stamp Image"
        RemoveStamp.SharedPropsInternal.Caption = "Remove Stamp"
        btnViewNonRedacted.SharedPropsInternal.Caption = "View Original"
        btnViewNonRedacted.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        mnuDelete1.SharedPropsInternal.Caption = "Delete"
        mnuDelete1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {DeletePage, DeleteAllPages})
        DeletePage1.SharedPropsInternal.Caption = "Delete Page"
        DeleteAllPages1.SharedPropsInternal.Caption = "Delete All Pages"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnscan, btnduplex, btnrotate90, btnrotateneg90, btnfitheight, btnfitwidth, btnfitbest, ToolbarsManager1_Toolbar1_Tools_1, btnAdd, btnRemove, btnRedact1, btnSelect1, btnSave1, btnDelete1, PopupMenuTool1, btnDespeckle, btnDeskew, btnRestoreOriginal, Print1, PrintPage1, PrintDocument1, StampImage, RemoveStamp, btnViewNonRedacted, mnuDelete1, DeletePage1, DeleteAllPages1})
        '
        'ImageViewer_Fill_Panel
        '
        Me.ImageViewer_Fill_Panel.Controls.Add(Me.IXView)
        Me.ImageViewer_Fill_Panel.Controls.Add(Me.pnlMedia)
        Me.ImageViewer_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageViewer_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageViewer_Fill_Panel.Location = New System.Drawing.Point(0, 78)
        Me.ImageViewer_Fill_Panel.Name = "ImageViewer_Fill_Panel"
        Me.ImageViewer_Fill_Panel.Size = New System.Drawing.Size(530, 534)
        Me.ImageViewer_Fill_Panel.TabIndex = 0
        '
        'IXView
        '
        Me.IXView.AutoScroll = True
        Me.IXView.BackColor = System.Drawing.Color.AliceBlue
        Me.IXView.Controls.Add(Me.lblError)
        Me.IXView.Controls.Add(Me.tsNavigator)
        Me.IXView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IXView.Location = New System.Drawing.Point(0, 0)
        Me.IXView.Name = "IXView"
        Me.IXView.Size = New System.Drawing.Size(530, 534)
        Me.IXView.TabIndex = 0
        '
        'lblError
        '
        Me.lblError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.Location = New System.Drawing.Point(3, 42)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(524, 474)
        Me.lblError.TabIndex = 17
        Me.lblError.Text = "image not found"
        Me.lblError.Visible = False
        '
        'pnlMedia
        '
        Me.pnlMedia.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMedia.Controls.Add(Me.pb)
        Me.pnlMedia.Controls.Add(Me.btnCancelStreamGetImage)
        Me.pnlMedia.Controls.Add(Me.lblTotal)
        Me.pnlMedia.Controls.Add(Me.Label2)
        Me.pnlMedia.Controls.Add(Me.lblAmountRetrieved)
        Me.pnlMedia.Controls.Add(Me.lblFileType)
        Me.pnlMedia.Controls.Add(Me.Label1)
        Me.pnlMedia.Controls.Add(Me.picMedia)
        Me.pnlMedia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMedia.Location = New System.Drawing.Point(0, 0)
        Me.pnlMedia.Name = "pnlMedia"
        Me.pnlMedia.Size = New System.Drawing.Size(530, 534)
        Me.pnlMedia.TabIndex = 1
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(135, 297)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(225, 23)
        Me.pb.TabIndex = 7
        '
        'btnCancelStreamGetImage
        '
        Me.btnCancelStreamGetImage.Location = New System.Drawing.Point(210, 356)
        Me.btnCancelStreamGetImage.Name = "btnCancelStreamGetImage"
        Me.btnCancelStreamGetImage.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelStreamGetImage.TabIndex = 6
        Me.btnCancelStreamGetImage.Text = "Cancel"
        Me.btnCancelStreamGetImage.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(261, 323)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(62, 13)
        Me.lblTotal.TabIndex = 5
        Me.lblTotal.Text = "393300 MB"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(239, 323)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "of"
        '
        'lblAmountRetrieved
        '
        Me.lblAmountRetrieved.Location = New System.Drawing.Point(129, 323)
        Me.lblAmountRetrieved.Name = "lblAmountRetrieved"
        Me.lblAmountRetrieved.Size = New System.Drawing.Size(99, 13)
        Me.lblAmountRetrieved.TabIndex = 3
        Me.lblAmountRetrieved.Text = "4"
        Me.lblAmountRetrieved.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFileType
        '
        Me.lblFileType.AutoSize = True
        Me.lblFileType.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileType.Location = New System.Drawing.Point(217, 160)
        Me.lblFileType.Name = "lblFileType"
        Me.lblFileType.Size = New System.Drawing.Size(61, 25)
        Me.lblFileType.TabIndex = 2
        Me.lblFileType.Text = "wav"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(203, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "File Type:"
        '
        'picMedia
        '
        Me.picMedia.Image = My.Resources.Resources.Play_48
        Me.picMedia.Location = New System.Drawing.Point(223, 208)
        Me.picMedia.Name = "picMedia"
        Me.picMedia.Size = New System.Drawing.Size(48, 48)
        Me.picMedia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMedia.TabIndex = 0
        Me.picMedia.TabStop = False
        '
        '_ImageViewer_Toolbars_Dock_Area_Left
        '
        Me._ImageViewer_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ImageViewer_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ImageViewer_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ImageViewer_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ImageViewer_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 78)
        Me._ImageViewer_Toolbars_Dock_Area_Left.Name = "_ImageViewer_Toolbars_Dock_Area_Left"
        Me._ImageViewer_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 534)
        Me._ImageViewer_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ImageViewer_Toolbars_Dock_Area_Right
        '
        Me._ImageViewer_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ImageViewer_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ImageViewer_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ImageViewer_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ImageViewer_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(530, 78)
        Me._ImageViewer_Toolbars_Dock_Area_Right.Name = "_ImageViewer_Toolbars_Dock_Area_Right"
        Me._ImageViewer_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 534)
        Me._ImageViewer_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ImageViewer_Toolbars_Dock_Area_Top
        '
        Me._ImageViewer_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ImageViewer_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ImageViewer_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ImageViewer_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ImageViewer_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ImageViewer_Toolbars_Dock_Area_Top.Name = "_ImageViewer_Toolbars_Dock_Area_Top"
        Me._ImageViewer_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(530, 78)
        Me._ImageViewer_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ImageViewer_Toolbars_Dock_Area_Bottom
        '
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 612)
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.Name = "_ImageViewer_Toolbars_Dock_Area_Bottom"
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(530, 0)
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'IXNotate
        '
        Me.IXNotate.AllowPaint = True
        Me.IXNotate.FontScaling = Drarivan.NotateXpressSdk.FontScaling.Normal
        Me.IXNotate.ImagXpressLoad = True
        Me.IXNotate.ImagXpressSave = True
        Me.IXNotate.InteractMode = Drarivan.NotateXpressSdk.AnnotationMode.Edit
        Me.IXNotate.LineScaling = Drarivan.NotateXpressSdk.LineScaling.Normal
        Me.IXNotate.MultiLineEdit = False
        Me.IXNotate.RecalibrateXdpi = -1
        Me.IXNotate.RecalibrateYdpi = -1
        Me.IXNotate.ToolTipTimeEdit = 0
        Me.IXNotate.ToolTipTimeInteractive = 0
        '
        'ImageViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ImageViewer_Fill_Panel)
        Me.Controls.Add(Me._ImageViewer_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ImageViewer_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ImageViewer_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._ImageViewer_Toolbars_Dock_Area_Top)
        Me.Name = "ImageViewer"
        Me.Size = New System.Drawing.Size(530, 612)
        Me.tsNavigator.ResumeLayout(False)
        Me.tsNavigator.PerformLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageViewer_Fill_Panel.ResumeLayout(False)
        Me.IXView.ResumeLayout(False)
        Me.IXView.PerformLayout()
        Me.pnlMedia.ResumeLayout(False)
        Me.pnlMedia.PerformLayout()
        CType(Me.picMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
