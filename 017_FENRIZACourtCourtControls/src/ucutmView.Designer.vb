Imports Infragistics.Win.UltraWinToolbars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucutmView
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            DisposeToolbars(utmView)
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
        Dim Ribbon_Tab1_Group4 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utnView1")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveFront")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveEnd")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IndexDown")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IndexUp")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Position")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("ScanOptions")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("HideDoc")
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removepage")
        Dim Ribbon_Tab2_Group4 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbImageTools")
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuTools")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate90")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate-90")
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitheight")
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("bestfit")
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitwidth")
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveFront")
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveEnd")
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IndexDown")
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IndexUp")
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Position")
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ScanDocument")
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RescanDocument")
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ScanUI")
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RescanPage")
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Append")
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Insert")
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeletePage")
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteDocument")
        Dim ButtonTool46 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("HideDoc")
        Dim ButtonTool47 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom50")
        Dim ButtonTool48 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom75")
        Dim ButtonTool49 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom100")
        Dim ButtonTool50 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom125")
        Dim ButtonTool51 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom150")
        Dim ButtonTool52 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom200")
        Dim ButtonTool53 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate90")
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool54 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate-90")
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool55 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitheight")
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool56 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("bestfit")
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool57 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitwidth")
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("ScanOptions")
        Dim ButtonTool58 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ScanUI")
        Dim ButtonTool59 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ScanDocument")
        Dim ButtonTool60 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Append")
        Dim ButtonTool61 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Insert")
        Dim ButtonTool62 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RescanDocument")
        Dim ButtonTool63 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RescanPage")
        Dim ButtonTool64 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeletePage")
        Dim ButtonTool65 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteDocument")
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuTools")
        Dim PopupMenuTool8 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuZoom")
        Dim PopupMenuTool9 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuZoom")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom50")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom75")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom100")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom125")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom150")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("zoom200")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("removepage")
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.utmView = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucutmView_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucutmView_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucutmView_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucutmView_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.utmView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'utmView
        '
        Me.utmView.DesignerFlags = 1
        Me.utmView.DockWithinContainer = Me
        Me.utmView.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        Ribbon_Tab1_Group4.DockedColumn = 0
        Ribbon_Tab1_Group4.DockedRow = 0
        ButtonTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool3.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.IsFirstInGroup = True
        PopupMenuTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool15.InstanceProps.IsFirstInGroup = True
        CType(Ribbon_Tab1_Group4, Infragistics.Win.UltraWinToolbars.UltraToolbarBase).NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, LabelTool1, PopupMenuTool1, ButtonTool15, ButtonTool33})
        Ribbon_Tab1_Group4.Text = "utnView1"
        Ribbon_Tab2_Group4.DockedColumn = 0
        Ribbon_Tab2_Group4.DockedRow = 1
        CType(Ribbon_Tab2_Group4, Infragistics.Win.UltraWinToolbars.UltraToolbarBase).NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool5, ButtonTool28, ButtonTool29, ButtonTool30, ButtonTool31, ButtonTool32})
        Ribbon_Tab2_Group4.Text = "utbImageTools"
        Me.utmView.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {Ribbon_Tab1_Group4, Ribbon_Tab2_Group4})
        Me.utmView.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmView.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmView.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmView.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmView.ToolbarSettings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmView.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmView.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Appearance92.BackColor = System.Drawing.Color.AliceBlue
        Appearance92.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance92.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Me.utmView.ToolbarSettings.Appearance = Appearance92
        Me.utmView.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmView.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Separate
        Appearance93.Image = My.Resources.Resources.Navigation_Blue_Previous_16
        ButtonTool34.SharedPropsInternal.AppearancesSmall.Appearance = Appearance93
        ButtonTool34.SharedPropsInternal.Caption = "Navigate Toward Front"
        ButtonTool34.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.AltUpArrow
        Appearance94.Image = My.Resources.Resources.Navigation_Blue_Next_16
        ButtonTool35.SharedPropsInternal.AppearancesSmall.Appearance = Appearance94
        ButtonTool35.SharedPropsInternal.Caption = "Navigate Toward End"
        ButtonTool35.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.AltDownArrow
        Appearance95.Image = My.Resources.Resources.Navigation_Blue_Up_16
        ButtonTool36.SharedPropsInternal.AppearancesSmall.Appearance = Appearance95
        ButtonTool36.SharedPropsInternal.Caption = "Move This Image Toward Front"
        Appearance96.Image = My.Resources.Resources.Navigation_Blue_Down_16
        ButtonTool37.SharedPropsInternal.AppearancesSmall.Appearance = Appearance96
        ButtonTool37.SharedPropsInternal.Caption = "Move This Image Toward Back"
        LabelTool2.SharedPropsInternal.Caption = "Position"
        ButtonTool38.SharedPropsInternal.Caption = "Scan Document"
        ButtonTool38.SharedPropsInternal.Category = "NoDocuments"
        ButtonTool39.SharedPropsInternal.Caption = "Rescan Document"
        ButtonTool39.SharedPropsInternal.Category = "ExistingDocuments"
        Appearance97.Image = My.Resources.Resources.Check_16
        ButtonTool40.SharedPropsInternal.AppearancesSmall.Appearance = Appearance97
        ButtonTool40.SharedPropsInternal.Caption = "Scan With UI"
        ButtonTool40.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool41.SharedPropsInternal.Caption = "Rescan Page"
        ButtonTool41.SharedPropsInternal.Category = "ExistingDocuments"
        ButtonTool42.SharedPropsInternal.Caption = "Append"
        ButtonTool42.SharedPropsInternal.Category = "ExistingDocuments"
        ButtonTool43.SharedPropsInternal.Caption = "Insert"
        ButtonTool43.SharedPropsInternal.Category = "ExistingDocuments"
        ButtonTool44.SharedPropsInternal.Caption = "Delete Page"
        ButtonTool44.SharedPropsInternal.Category = "ExistingDocuments"
        ButtonTool45.SharedPropsInternal.Caption = "Delete Document"
        ButtonTool45.SharedPropsInternal.Category = "ExistingDocuments"
        ButtonTool46.SharedPropsInternal.Caption = "HIDE"
        ButtonTool46.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool47.SharedPropsInternal.Caption = "50"
        ButtonTool48.SharedPropsInternal.Caption = "75"
        ButtonTool49.SharedPropsInternal.Caption = "100"
        ButtonTool50.SharedPropsInternal.Caption = "125"
        ButtonTool51.SharedPropsInternal.Caption = "150"
        ButtonTool52.SharedPropsInternal.Caption = "200"
        Appearance98.Image = My.Resources.Resources.Rotate90_16
        ButtonTool53.SharedPropsInternal.AppearancesSmall.Appearance = Appearance98
        ButtonTool53.SharedPropsInternal.Caption = "Rotate 90"
        Appearance99.Image = My.Resources.Resources.Rotate_90_16
        ButtonTool54.SharedPropsInternal.AppearancesSmall.Appearance = Appearance99
        ButtonTool54.SharedPropsInternal.Caption = "Rotate -90"
        Appearance100.Image = My.Resources.Resources.FittoHeight_16
        ButtonTool55.SharedPropsInternal.AppearancesSmall.Appearance = Appearance100
        ButtonTool55.SharedPropsInternal.Caption = "Fit Height"
        Appearance101.Image = My.Resources.Resources.FittoSize_16
        ButtonTool56.SharedPropsInternal.AppearancesSmall.Appearance = Appearance101
        ButtonTool56.SharedPropsInternal.Caption = "Best Fit"
        Appearance102.Image = My.Resources.Resources.FittoWidth_16
        ButtonTool57.SharedPropsInternal.AppearancesSmall.Appearance = Appearance102
        ButtonTool57.SharedPropsInternal.Caption = "Fit Width"
        PopupMenuTool6.SharedPropsInternal.Caption = "Scan Options"
        ButtonTool59.InstanceProps.IsFirstInGroup = True
        ButtonTool62.InstanceProps.IsFirstInGroup = True
        ButtonTool64.InstanceProps.IsFirstInGroup = True
        PopupMenuTool6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool58, ButtonTool59, ButtonTool60, ButtonTool61, ButtonTool62, ButtonTool63, ButtonTool64, ButtonTool65})
        PopupMenuTool7.SharedPropsInternal.Caption = "Tools"
        PopupMenuTool7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool8})
        PopupMenuTool9.SharedPropsInternal.Caption = "Zoom"
        PopupMenuTool9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool12, ButtonTool14, ButtonTool13, ButtonTool16, ButtonTool17, ButtonTool18})
        Appearance103.ForeColor = System.Drawing.Color.Red
        ButtonTool19.SharedPropsInternal.AppearancesSmall.Appearance = Appearance103
        ButtonTool19.SharedPropsInternal.Caption = "Remove Page"
        ButtonTool19.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.utmView.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool34, ButtonTool35, ButtonTool36, ButtonTool37, LabelTool2, ButtonTool38, ButtonTool39, ButtonTool40, ButtonTool41, ButtonTool42, ButtonTool43, ButtonTool44, ButtonTool45, ButtonTool46, ButtonTool47, ButtonTool48, ButtonTool49, ButtonTool50, ButtonTool51, ButtonTool52, ButtonTool53, ButtonTool54, ButtonTool55, ButtonTool56, ButtonTool57, PopupMenuTool6, PopupMenuTool7, PopupMenuTool9, ButtonTool19})
        '
        '_ucutmView_Toolbars_Dock_Area_Left
        '
        Me._ucutmView_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucutmView_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucutmView_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucutmView_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucutmView_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 105)
        Me._ucutmView_Toolbars_Dock_Area_Left.Name = "_ucutmView_Toolbars_Dock_Area_Left"
        Me._ucutmView_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 0)
        Me._ucutmView_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmView
        '
        '_ucutmView_Toolbars_Dock_Area_Right
        '
        Me._ucutmView_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucutmView_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucutmView_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucutmView_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucutmView_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(462, 105)
        Me._ucutmView_Toolbars_Dock_Area_Right.Name = "_ucutmView_Toolbars_Dock_Area_Right"
        Me._ucutmView_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 0)
        Me._ucutmView_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmView
        '
        '_ucutmView_Toolbars_Dock_Area_Top
        '
        Me._ucutmView_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucutmView_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucutmView_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucutmView_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucutmView_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucutmView_Toolbars_Dock_Area_Top.Name = "_ucutmView_Toolbars_Dock_Area_Top"
        Me._ucutmView_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(462, 105)
        Me._ucutmView_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmView
        '
        '_ucutmView_Toolbars_Dock_Area_Bottom
        '
        Me._ucutmView_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucutmView_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucutmView_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucutmView_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucutmView_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 57)
        Me._ucutmView_Toolbars_Dock_Area_Bottom.Name = "_ucutmView_Toolbars_Dock_Area_Bottom"
        Me._ucutmView_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(462, 0)
        Me._ucutmView_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmView
        '
        'ucutmView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._ucutmView_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucutmView_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucutmView_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._ucutmView_Toolbars_Dock_Area_Top)
        Me.Name = "ucutmView"
        Me.Size = New System.Drawing.Size(462, 57)
        CType(Me.utmView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmView As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucutmView_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucutmView_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucutmView_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucutmView_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
