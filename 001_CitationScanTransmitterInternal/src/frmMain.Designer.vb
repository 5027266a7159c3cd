<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim UltraStatusPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim Tool1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("mainmenu")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("file")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("batch")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("scan")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("help")
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("batchtoolbar")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("newbatch")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("openbatch")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("clear")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("changeagency")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("changeofficer")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeBranch")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("add")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("delete")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("uploadbatch")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("printsummary")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("scanningtoolbar")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("scanpage")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addpage")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("scanui")
        Dim StateButtonTool1 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("scanduplex", "")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Select Scanner")
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("file")
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("print")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Auto Number Citations")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("exit")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("new")
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("print")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("print_wrapper")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("print_summary")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("exit")
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("scan")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("startbatchscan")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("startbatchscan")
        Dim PopupMenuTool8 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("batch")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("new")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("upload")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("upload")
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("print_wrapper")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("print_summary")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("add")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("delete")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("scanpage")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addpage")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("uploadbatch")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("printsummary")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("openbatch")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool9 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("help")
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("about")
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("about")
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("newbatch")
        Dim Appearance23_2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("clear")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("changeagency")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ChangeBranch")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("scanui")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim StateButtonTool2 As Infragistics.Win.UltraWinToolbars.StateButtonTool = New Infragistics.Win.UltraWinToolbars.StateButtonTool("scanduplex", "")
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Select Scanner")
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("changeofficer")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Get Signature")
        Dim ButtonTool46 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Auto Number Citations")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.scLeft = New System.Windows.Forms.SplitContainer()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BatchInfo1 = New CitationScanTransmitterInternal.BatchInfo()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.ugbCitations = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtTargetCount = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CitationGrid1 = New CitationScanTransmitterInternal.CitationGrid()
        Me.ugbViewer = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlViewer = New System.Windows.Forms.Panel()
        Me.ImageViewer1 = New CitationScanTransmitterInternal.ImageViewer()
        Me.topLine = New System.Windows.Forms.Splitter()
        Me.utStatus = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
        Me._frmMain_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmMain_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmMain_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmMain_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.Scan1 = New CitationScanTransmitterInternal.Scan(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.scLeft.Panel1.SuspendLayout()
        Me.scLeft.Panel2.SuspendLayout()
        Me.scLeft.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.ugbCitations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCitations.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.ugbViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbViewer.SuspendLayout()
        Me.pnlViewer.SuspendLayout()
        CType(Me.utStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMain.Controls.Add(Me.scMain)
        Me.pnlMain.Controls.Add(Me.topLine)
        Me.pnlMain.Controls.Add(Me.utStatus)
        Me.pnlMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 50)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(868, 684)
        Me.pnlMain.TabIndex = 0
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 1)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.scMain.Panel1.Controls.Add(Me.scLeft)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.scMain.Panel2.Controls.Add(Me.ugbViewer)
        Me.scMain.Panel2.Padding = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.scMain.Size = New System.Drawing.Size(868, 660)
        Me.scMain.SplitterDistance = 319
        Me.scMain.TabIndex = 2
        Me.scMain.Visible = False
        '
        'scLeft
        '
        Me.scLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scLeft.Location = New System.Drawing.Point(0, 0)
        Me.scLeft.Name = "scLeft"
        Me.scLeft.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scLeft.Panel1
        '
        Me.scLeft.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scLeft.Panel1.Controls.Add(Me.pnlTop)
        Me.scLeft.Panel1MinSize = 245
        '
        'scLeft.Panel2
        '
        Me.scLeft.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scLeft.Panel2.Controls.Add(Me.pnlBottom)
        Me.scLeft.Size = New System.Drawing.Size(319, 660)
        Me.scLeft.SplitterDistance = 245
        Me.scLeft.TabIndex = 0
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlTop.Controls.Add(Me.UltraGroupBox1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.pnlTop.Size = New System.Drawing.Size(319, 245)
        Me.pnlTop.TabIndex = 0
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.Panel1)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance6
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(316, 242)
        Me.UltraGroupBox1.TabIndex = 5
        Me.UltraGroupBox1.Text = "Batch Information"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BatchInfo1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(310, 218)
        Me.Panel1.TabIndex = 1
        '
        'BatchInfo1
        '
        Me.BatchInfo1.BackColor = System.Drawing.Color.AliceBlue
        Me.BatchInfo1.Batch = Nothing
        Me.BatchInfo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BatchInfo1.Location = New System.Drawing.Point(0, 0)
        Me.BatchInfo1.Name = "BatchInfo1"
        Me.BatchInfo1.Size = New System.Drawing.Size(310, 218)
        Me.BatchInfo1.TabIndex = 0
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBottom.Controls.Add(Me.ugbCitations)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 0)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.pnlBottom.Size = New System.Drawing.Size(319, 411)
        Me.pnlBottom.TabIndex = 1
        '
        'ugbCitations
        '
        Me.ugbCitations.Controls.Add(Me.txtTargetCount)
        Me.ugbCitations.Controls.Add(Me.Label1)
        Me.ugbCitations.Controls.Add(Me.Panel3)
        Me.ugbCitations.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.Name = "Tahoma"
        Me.ugbCitations.HeaderAppearance = Appearance7
        Me.ugbCitations.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbCitations.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCitations.Location = New System.Drawing.Point(3, 0)
        Me.ugbCitations.Name = "ugbCitations"
        Me.ugbCitations.Size = New System.Drawing.Size(316, 408)
        Me.ugbCitations.TabIndex = 4
        Me.ugbCitations.Text = "Citations"
        Me.ugbCitations.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'txtTargetCount
        '
        Me.txtTargetCount.Location = New System.Drawing.Point(255, 1)
        Me.txtTargetCount.Name = "txtTargetCount"
        Me.txtTargetCount.Size = New System.Drawing.Size(47, 20)
        Me.txtTargetCount.TabIndex = 1
        Me.txtTargetCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(168, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Target Count"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CitationGrid1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(310, 384)
        Me.Panel3.TabIndex = 1
        '
        'CitationGrid1
        '
        Me.CitationGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CitationGrid1.Loading = False
        Me.CitationGrid1.Location = New System.Drawing.Point(0, 0)
        Me.CitationGrid1.Name = "CitationGrid1"
        Me.CitationGrid1.Size = New System.Drawing.Size(310, 384)
        Me.CitationGrid1.TabIndex = 0
        Me.CitationGrid1.ValidateCitationNumber = True
        '
        'ugbViewer
        '
        Me.ugbViewer.Controls.Add(Me.pnlViewer)
        Me.ugbViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbViewer.HeaderAppearance = Appearance3
        Me.ugbViewer.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbViewer.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbViewer.Location = New System.Drawing.Point(0, 3)
        Me.ugbViewer.Name = "ugbViewer"
        Me.ugbViewer.Size = New System.Drawing.Size(542, 654)
        Me.ugbViewer.TabIndex = 6
        Me.ugbViewer.Text = "Image Viewer"
        Me.ugbViewer.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlViewer
        '
        Me.pnlViewer.Controls.Add(Me.ImageViewer1)
        Me.pnlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlViewer.Location = New System.Drawing.Point(3, 21)
        Me.pnlViewer.Name = "pnlViewer"
        Me.pnlViewer.Size = New System.Drawing.Size(536, 630)
        Me.pnlViewer.TabIndex = 1
        '
        'ImageViewer1
        '
        Me.ImageViewer1.CurrentPage = Nothing
        Me.ImageViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageViewer1.Images = Nothing
        Me.ImageViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ImageViewer1.Name = "ImageViewer1"
        Me.ImageViewer1.Size = New System.Drawing.Size(536, 630)
        Me.ImageViewer1.TabIndex = 0
        '
        'topLine
        '
        Me.topLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.topLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.topLine.Location = New System.Drawing.Point(0, 0)
        Me.topLine.Name = "topLine"
        Me.topLine.Size = New System.Drawing.Size(868, 1)
        Me.topLine.TabIndex = 1
        Me.topLine.TabStop = False
        '
        'utStatus
        '
        Me.utStatus.Location = New System.Drawing.Point(0, 661)
        Me.utStatus.Name = "utStatus"
        Me.utStatus.Padding = New Infragistics.Win.UltraWinStatusBar.UIElementMargins(0, 2, 0, 2)
        UltraStatusPanel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        UltraStatusPanel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        UltraStatusPanel1.Text = "Logged In User"
        UltraStatusPanel2.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic
        UltraStatusPanel2.Text = "Test Message"
        Me.utStatus.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2, UltraStatusPanel3})
        Me.utStatus.Size = New System.Drawing.Size(868, 23)
        Me.utStatus.TabIndex = 0
        Me.utStatus.ViewStyle = Infragistics.Win.UltraWinStatusBar.ViewStyle.Office2007
        '
        '_frmMain_Toolbars_Dock_Area_Left
        '
        Me._frmMain_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmMain_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
        Me._frmMain_Toolbars_Dock_Area_Left.Name = "_frmMain_Toolbars_Dock_Area_Left"
        Me._frmMain_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 684)
        Me._frmMain_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.MdiMergeable = False
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        Tool1.DockedColumn = 0
        Tool1.DockedRow = 0
        Tool1.IsMainMenuBar = True
        Tool1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, PopupMenuTool1, PopupMenuTool2, PopupMenuTool3})
        Tool1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Tool1.Text = "Main Menu"
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 1
        ButtonTool5.InstanceProps.IsFirstInGroup = True
        ButtonTool8.InstanceProps.IsFirstInGroup = True
        ButtonTool10.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10, ButtonTool11})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Text = "Batch ToolBar"
        UltraToolbar2.DockedColumn = 1
        UltraToolbar2.DockedRow = 1
        ButtonTool12.InstanceProps.IsFirstInGroup = True
        ButtonTool14.InstanceProps.IsFirstInGroup = True
        StateButtonTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool15.InstanceProps.IsFirstInGroup = True
        UltraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool12, ButtonTool13, ButtonTool14, StateButtonTool1, ButtonTool15})
        UltraToolbar2.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Text = "Scanning Toolbar"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {Tool1, UltraToolbar1, UltraToolbar2})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.NoGlyph
        PopupMenuTool4.SharedProps.Caption = "&File"
        ButtonTool16.InstanceProps.IsFirstInGroup = True
        ButtonTool17.InstanceProps.IsFirstInGroup = True
        PopupMenuTool4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool5, ButtonTool16, ButtonTool17})
        ButtonTool18.SharedProps.Caption = "&New"
        ButtonTool18.SharedProps.Visible = False
        PopupMenuTool6.SharedProps.Caption = "&Print"
        PopupMenuTool6.SharedProps.Enabled = False
        PopupMenuTool6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool19, ButtonTool20})
        ButtonTool21.SharedProps.Caption = "E&xit"
        PopupMenuTool7.SharedProps.Caption = "Scan"
        PopupMenuTool7.SharedProps.Visible = False
        PopupMenuTool7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool22})
        ButtonTool23.SharedProps.Caption = "Scan Page"
        ButtonTool23.SharedProps.Enabled = False
        PopupMenuTool8.SharedProps.Caption = "Batch"
        PopupMenuTool8.SharedProps.Visible = False
        PopupMenuTool8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool24, ButtonTool25})
        ButtonTool26.SharedProps.Caption = "&Upload"
        ButtonTool26.SharedProps.Enabled = False
        ButtonTool27.SharedProps.Caption = "Batch Wrapper"
        ButtonTool27.SharedProps.Visible = False
        ButtonTool28.SharedProps.Caption = "Batch Summary"
        Appearance23.Image = My.Resources.Resources.Citation_Add_16
        ButtonTool29.SharedProps.AppearancesSmall.Appearance = Appearance23
        ButtonTool29.SharedProps.Caption = "Add Citation"
        ButtonTool29.SharedProps.Shortcut = System.Windows.Forms.Shortcut.F9
        Appearance12.Image = My.Resources.Resources.Citation_Delete_16
        ButtonTool30.SharedProps.AppearancesSmall.Appearance = Appearance12
        ButtonTool30.SharedProps.Caption = "Delete Citation"
        Appearance18.Image = My.Resources.Resources.Document_16
        ButtonTool31.SharedProps.AppearancesSmall.Appearance = Appearance18
        ButtonTool31.SharedProps.Caption = "Scan Page(s)"
        Appearance21.Image = My.Resources.Resources.Documents_16
        ButtonTool32.SharedProps.AppearancesSmall.Appearance = Appearance21
        ButtonTool32.SharedProps.Caption = "Add Page(s)"
        Appearance16.Image = My.Resources.Resources.Save_Batch
        ButtonTool33.SharedProps.AppearancesSmall.Appearance = Appearance16
        ButtonTool33.SharedProps.Caption = "Upload Batch"
        Appearance19.Image = My.Resources.Resources.Printer
        ButtonTool34.SharedProps.AppearancesSmall.Appearance = Appearance19
        ButtonTool34.SharedProps.Caption = "Print Batch Summary"
        Appearance13.Image = My.Resources.Resources.Folder
        ButtonTool35.SharedProps.AppearancesSmall.Appearance = Appearance13
        ButtonTool35.SharedProps.Caption = "Open Batch"
        PopupMenuTool9.SharedProps.Caption = "Help"
        PopupMenuTool9.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        PopupMenuTool9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool36})
        ButtonTool37.SharedProps.Caption = "About"
        Appearance23_2.Image = My.Resources.Resources.Folder_Add
        ButtonTool38.SharedProps.AppearancesSmall.Appearance = Appearance23_2
        ButtonTool38.SharedProps.Caption = "Create New Batch"
        Appearance4.Image = My.Resources.Resources.Folder_Disabled
        ButtonTool39.SharedProps.AppearancesSmall.Appearance = Appearance4
        ButtonTool39.SharedProps.Caption = "Clear"
        Appearance5.Image = My.Resources.Resources.party_officer_16
        ButtonTool40.SharedProps.AppearancesSmall.Appearance = Appearance5
        ButtonTool40.SharedProps.Caption = "Change Agency"
        Appearance15.Image = My.Resources.Resources.CountyBranch_32
        ButtonTool41.SharedProps.AppearancesLarge.Appearance = Appearance15
        Appearance22.Image = My.Resources.Resources.CountyBranch_16
        ButtonTool41.SharedProps.AppearancesSmall.Appearance = Appearance22
        ButtonTool41.SharedProps.Caption = "Change Branch"
        Appearance24.Image = My.Resources.Resources.Toolbox_Metal_32
        ButtonTool42.SharedProps.AppearancesLarge.Appearance = Appearance24
        Appearance8.Image = My.Resources.Resources.Toolbox_Metal_16
        ButtonTool42.SharedProps.AppearancesSmall.Appearance = Appearance8
        ButtonTool42.SharedProps.Caption = "Show UI ON"
        ButtonTool42.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        StateButtonTool2.SharedProps.Caption = "Scan Duplex"
        StateButtonTool2.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool43.SharedProps.Caption = "Select Scanner"
        ButtonTool43.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance28.Image = CType(resources.GetObject("Appearance28.Image"), Object)
        ButtonTool44.SharedProps.AppearancesSmall.Appearance = Appearance28
        ButtonTool44.SharedProps.Caption = "Change Officer"
        ButtonTool45.SharedProps.Caption = "Get Signature"
        ButtonTool45.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool46.SharedProps.Caption = "Auto Number Citations"
        ButtonTool46.SharedProps.Visible = False
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool4, ButtonTool18, PopupMenuTool6, ButtonTool21, PopupMenuTool7, ButtonTool23, PopupMenuTool8, ButtonTool26, ButtonTool27, ButtonTool28, ButtonTool29, ButtonTool30, ButtonTool31, ButtonTool32, ButtonTool33, ButtonTool34, ButtonTool35, PopupMenuTool9, ButtonTool37, ButtonTool38, ButtonTool39, ButtonTool40, ButtonTool41, ButtonTool42, StateButtonTool2, ButtonTool43, ButtonTool44, ButtonTool45, ButtonTool46})
        '
        '_frmMain_Toolbars_Dock_Area_Right
        '
        Me._frmMain_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmMain_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(868, 50)
        Me._frmMain_Toolbars_Dock_Area_Right.Name = "_frmMain_Toolbars_Dock_Area_Right"
        Me._frmMain_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 684)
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
        Me._frmMain_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(868, 50)
        Me._frmMain_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmMain_Toolbars_Dock_Area_Bottom
        '
        Me._frmMain_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmMain_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 734)
        Me._frmMain_Toolbars_Dock_Area_Bottom.Name = "_frmMain_Toolbars_Dock_Area_Bottom"
        Me._frmMain_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(868, 0)
        Me._frmMain_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'Scan1
        '
        Me.Scan1.ScanDuplex = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 734)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Citation Scan Transmitter"
        Me.pnlMain.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.scLeft.Panel1.ResumeLayout(False)
        Me.scLeft.Panel2.ResumeLayout(False)
        Me.scLeft.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.ugbCitations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCitations.ResumeLayout(False)
        Me.ugbCitations.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.ugbViewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbViewer.ResumeLayout(False)
        Me.pnlViewer.ResumeLayout(False)
        CType(Me.utStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utStatus As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents topLine As System.Windows.Forms.Splitter
    Friend WithEvents Scan1 As CitationScanTransmitterInternal.Scan
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents ImageViewer1 As CitationScanTransmitterInternal.ImageViewer
    Friend WithEvents scLeft As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents CitationGrid1 As CitationScanTransmitterInternal.CitationGrid
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ugbCitations As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ugbViewer As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlViewer As System.Windows.Forms.Panel
    Friend WithEvents BatchInfo1 As CitationScanTransmitterInternal.BatchInfo
    Friend WithEvents txtTargetCount As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
