<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCheckOutItem
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ClearControl()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.DisposeToolbars(Me.utmMain)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCheckOutItem))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMain")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Search")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintGrid")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Search")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SearchByCase")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SearchByGroup")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SearchByCourtDocket")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SearchByCourtType")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SearchByCase")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SearchByGroup")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SearchByCourtDocket")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SearchByCourtType")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintGrid")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.spBottomVertical = New System.Windows.Forms.SplitContainer()
        Me.scGroup = New System.Windows.Forms.SplitContainer()
        Me.fgItems = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgGroup = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.pnlInfoBase = New System.Windows.Forms.Panel()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblHomeLoc = New System.Windows.Forms.Label()
        Me.btnHomeLoc = New System.Windows.Forms.Button()
        Me.cboPerson = New System.Windows.Forms.ComboBox()
        Me.lblPerson = New System.Windows.Forms.Label()
        Me.cboLocation = New System.Windows.Forms.ComboBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.pnlRequestBase = New System.Windows.Forms.Panel()
        Me.pnlRequest = New System.Windows.Forms.Panel()
        Me.txtRequestComment = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboPriority = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLocationRequest = New System.Windows.Forms.Label()
        Me.lblPersonRequest = New System.Windows.Forms.Label()
        Me.cboPersonRequest = New System.Windows.Forms.ComboBox()
        Me.cboLocationRequest = New System.Windows.Forms.ComboBox()
        Me.pnlCaseNumberEntryBase = New System.Windows.Forms.Panel()
        Me.pnlCaseNumberEntry = New System.Windows.Forms.Panel()
        Me.ugbActions = New Infragistics.Win.Misc.UltraGroupBox()
        Me.radGroup = New System.Windows.Forms.RadioButton()
        Me.radRequest = New System.Windows.Forms.RadioButton()
        Me.radTransfer = New System.Windows.Forms.RadioButton()
        Me.radCheckOUT = New System.Windows.Forms.RadioButton()
        Me.radCheckIN = New System.Windows.Forms.RadioButton()
        Me.radSetHome = New System.Windows.Forms.RadioButton()
        Me.txtEvidenceLabel = New System.Windows.Forms.TextBox()
        Me.lblEvidenceLabel = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.txtCaseNumberInput = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboStorageItemType = New System.Windows.Forms.ComboBox()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlBase.SuspendLayout()
        Me.spBottomVertical.Panel1.SuspendLayout()
        Me.spBottomVertical.Panel2.SuspendLayout()
        Me.spBottomVertical.SuspendLayout()
        Me.scGroup.Panel1.SuspendLayout()
        Me.scGroup.Panel2.SuspendLayout()
        Me.scGroup.SuspendLayout()
        CType(Me.fgItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlInfoBase.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.pnlRequestBase.SuspendLayout()
        Me.pnlRequest.SuspendLayout()
        Me.pnlCaseNumberEntryBase.SuspendLayout()
        Me.pnlCaseNumberEntry.SuspendLayout()
        CType(Me.ugbActions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbActions.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.spBottomVertical)
        Me.pnlBase.Controls.Add(Me.pnlInfoBase)
        Me.pnlBase.Controls.Add(Me.pnlRequestBase)
        Me.pnlBase.Controls.Add(Me.pnlCaseNumberEntryBase)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(2, 30)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(826, 474)
        Me.pnlBase.TabIndex = 0
        '
        'spBottomVertical
        '
        Me.spBottomVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spBottomVertical.Location = New System.Drawing.Point(0, 236)
        Me.spBottomVertical.Name = "spBottomVertical"
        '
        'spBottomVertical.Panel1
        '
        Me.spBottomVertical.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.spBottomVertical.Panel1.Controls.Add(Me.scGroup)
        Me.spBottomVertical.Panel1.Padding = New System.Windows.Forms.Padding(2, 0, 2, 2)
        '
        'spBottomVertical.Panel2
        '
        Me.spBottomVertical.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.spBottomVertical.Panel2.Controls.Add(Me.pnlDetail)
        Me.spBottomVertical.Panel2.Padding = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.spBottomVertical.Size = New System.Drawing.Size(826, 238)
        Me.spBottomVertical.SplitterDistance = 483
        Me.spBottomVertical.TabIndex = 3
        '
        'scGroup
        '
        Me.scGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scGroup.Location = New System.Drawing.Point(2, 0)
        Me.scGroup.Name = "scGroup"
        Me.scGroup.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scGroup.Panel1
        '
        Me.scGroup.Panel1.Controls.Add(Me.fgItems)
        Me.scGroup.Panel1.Padding = New System.Windows.Forms.Padding(1)
        '
        'scGroup.Panel2
        '
        Me.scGroup.Panel2.Controls.Add(Me.fgGroup)
        Me.scGroup.Panel2.Controls.Add(Me.Panel1)
        Me.scGroup.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.scGroup.Size = New System.Drawing.Size(479, 236)
        Me.scGroup.SplitterDistance = 142
        Me.scGroup.TabIndex = 10
        '
        'fgItems
        '
        Me.fgItems.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgItems.AllowEditing = False
        Me.fgItems.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgItems.ColumnInfo = resources.GetString("fgItems.ColumnInfo")
        Me.fgItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgItems.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgItems.ExtendLastCol = True
        Me.fgItems.Location = New System.Drawing.Point(1, 1)
        Me.fgItems.Name = "fgItems"
        Me.fgItems.Rows.Count = 1
        Me.fgItems.Rows.DefaultSize = 17
        Me.fgItems.Rows.MinSize = 20
        Me.fgItems.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgItems.ShowCursor = True
        Me.fgItems.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgItems.Size = New System.Drawing.Size(477, 140)
        Me.fgItems.StyleInfo = resources.GetString("fgItems.StyleInfo")
        Me.fgItems.TabIndex = 9
        '
        'fgGroup
        '
        Me.fgGroup.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgGroup.AllowEditing = False
        Me.fgGroup.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgGroup.ColumnInfo = resources.GetString("fgGroup.ColumnInfo")
        Me.fgGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgGroup.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgGroup.ExtendLastCol = True
        Me.fgGroup.Location = New System.Drawing.Point(1, 24)
        Me.fgGroup.Name = "fgGroup"
        Me.fgGroup.Rows.Count = 1
        Me.fgGroup.Rows.DefaultSize = 17
        Me.fgGroup.Rows.MinSize = 20
        Me.fgGroup.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgGroup.ShowCursor = True
        Me.fgGroup.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgGroup.Size = New System.Drawing.Size(477, 65)
        Me.fgGroup.StyleInfo = resources.GetString("fgGroup.StyleInfo")
        Me.fgGroup.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(477, 23)
        Me.Panel1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(201, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Group Items"
        '
        'pnlDetail
        '
        Me.pnlDetail.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(2, 0)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(335, 236)
        Me.pnlDetail.TabIndex = 0
        '
        'pnlInfoBase
        '
        Me.pnlInfoBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlInfoBase.Controls.Add(Me.pnlInfo)
        Me.pnlInfoBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlInfoBase.Location = New System.Drawing.Point(0, 166)
        Me.pnlInfoBase.Name = "pnlInfoBase"
        Me.pnlInfoBase.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.pnlInfoBase.Size = New System.Drawing.Size(826, 70)
        Me.pnlInfoBase.TabIndex = 2
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlInfo.Controls.Add(Me.txtComment)
        Me.pnlInfo.Controls.Add(Me.Label4)
        Me.pnlInfo.Controls.Add(Me.lblHomeLoc)
        Me.pnlInfo.Controls.Add(Me.btnHomeLoc)
        Me.pnlInfo.Controls.Add(Me.cboPerson)
        Me.pnlInfo.Controls.Add(Me.lblPerson)
        Me.pnlInfo.Controls.Add(Me.cboLocation)
        Me.pnlInfo.Controls.Add(Me.lblLocation)
        Me.pnlInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(826, 68)
        Me.pnlInfo.TabIndex = 0
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(402, 38)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(220, 20)
        Me.txtComment.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(336, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Comment:"
        '
        'lblHomeLoc
        '
        Me.lblHomeLoc.AutoEllipsis = True
        Me.lblHomeLoc.AutoSize = True
        Me.lblHomeLoc.Location = New System.Drawing.Point(182, 41)
        Me.lblHomeLoc.Name = "lblHomeLoc"
        Me.lblHomeLoc.Size = New System.Drawing.Size(110, 13)
        Me.lblHomeLoc.TabIndex = 5
        Me.lblHomeLoc.Text = "No Location Selected"
        '
        'btnHomeLoc
        '
        Me.btnHomeLoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHomeLoc.Location = New System.Drawing.Point(18, 36)
        Me.btnHomeLoc.Name = "btnHomeLoc"
        Me.btnHomeLoc.Size = New System.Drawing.Size(145, 23)
        Me.btnHomeLoc.TabIndex = 4
        Me.btnHomeLoc.Text = "Select Home Location"
        Me.btnHomeLoc.UseVisualStyleBackColor = True
        '
        'cboPerson
        '
        Me.cboPerson.FormattingEnabled = True
        Me.cboPerson.Location = New System.Drawing.Point(402, 9)
        Me.cboPerson.Name = "cboPerson"
        Me.cboPerson.Size = New System.Drawing.Size(220, 21)
        Me.cboPerson.TabIndex = 3
        '
        'lblPerson
        '
        Me.lblPerson.AutoSize = True
        Me.lblPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerson.Location = New System.Drawing.Point(329, 13)
        Me.lblPerson.Name = "lblPerson"
        Me.lblPerson.Size = New System.Drawing.Size(69, 13)
        Me.lblPerson.TabIndex = 2
        Me.lblPerson.Text = "To Person:"
        '
        'cboLocation
        '
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Location = New System.Drawing.Point(95, 9)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(220, 21)
        Me.cboLocation.TabIndex = 1
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(15, 12)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(79, 13)
        Me.lblLocation.TabIndex = 0
        Me.lblLocation.Text = "To Location:"
        '
        'pnlRequestBase
        '
        Me.pnlRequestBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlRequestBase.Controls.Add(Me.pnlRequest)
        Me.pnlRequestBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRequestBase.Location = New System.Drawing.Point(0, 96)
        Me.pnlRequestBase.Name = "pnlRequestBase"
        Me.pnlRequestBase.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.pnlRequestBase.Size = New System.Drawing.Size(826, 70)
        Me.pnlRequestBase.TabIndex = 1
        '
        'pnlRequest
        '
        Me.pnlRequest.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlRequest.Controls.Add(Me.txtRequestComment)
        Me.pnlRequest.Controls.Add(Me.Label3)
        Me.pnlRequest.Controls.Add(Me.Label6)
        Me.pnlRequest.Controls.Add(Me.cboPriority)
        Me.pnlRequest.Controls.Add(Me.Label5)
        Me.pnlRequest.Controls.Add(Me.lblLocationRequest)
        Me.pnlRequest.Controls.Add(Me.lblPersonRequest)
        Me.pnlRequest.Controls.Add(Me.cboPersonRequest)
        Me.pnlRequest.Controls.Add(Me.cboLocationRequest)
        Me.pnlRequest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRequest.Location = New System.Drawing.Point(0, 0)
        Me.pnlRequest.Name = "pnlRequest"
        Me.pnlRequest.Size = New System.Drawing.Size(826, 68)
        Me.pnlRequest.TabIndex = 0
        '
        'txtRequestComment
        '
        Me.txtRequestComment.Location = New System.Drawing.Point(402, 43)
        Me.txtRequestComment.Name = "txtRequestComment"
        Me.txtRequestComment.Size = New System.Drawing.Size(220, 20)
        Me.txtRequestComment.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(336, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Comment:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(44, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Priority:"
        '
        'cboPriority
        '
        Me.cboPriority.FormattingEnabled = True
        Me.cboPriority.Location = New System.Drawing.Point(95, 43)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.Size = New System.Drawing.Size(148, 21)
        Me.cboPriority.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(15, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "REQUEST"
        '
        'lblLocationRequest
        '
        Me.lblLocationRequest.AutoSize = True
        Me.lblLocationRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocationRequest.Location = New System.Drawing.Point(6, 21)
        Me.lblLocationRequest.Name = "lblLocationRequest"
        Me.lblLocationRequest.Size = New System.Drawing.Size(87, 13)
        Me.lblLocationRequest.TabIndex = 6
        Me.lblLocationRequest.Text = "Req Location:"
        '
        'lblPersonRequest
        '
        Me.lblPersonRequest.AutoSize = True
        Me.lblPersonRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersonRequest.Location = New System.Drawing.Point(329, 21)
        Me.lblPersonRequest.Name = "lblPersonRequest"
        Me.lblPersonRequest.Size = New System.Drawing.Size(69, 13)
        Me.lblPersonRequest.TabIndex = 5
        Me.lblPersonRequest.Text = "Requestor:"
        '
        'cboPersonRequest
        '
        Me.cboPersonRequest.FormattingEnabled = True
        Me.cboPersonRequest.Location = New System.Drawing.Point(402, 18)
        Me.cboPersonRequest.Name = "cboPersonRequest"
        Me.cboPersonRequest.Size = New System.Drawing.Size(220, 21)
        Me.cboPersonRequest.TabIndex = 4
        '
        'cboLocationRequest
        '
        Me.cboLocationRequest.FormattingEnabled = True
        Me.cboLocationRequest.Location = New System.Drawing.Point(95, 18)
        Me.cboLocationRequest.Name = "cboLocationRequest"
        Me.cboLocationRequest.Size = New System.Drawing.Size(220, 21)
        Me.cboLocationRequest.TabIndex = 2
        '
        'pnlCaseNumberEntryBase
        '
        Me.pnlCaseNumberEntryBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlCaseNumberEntryBase.Controls.Add(Me.pnlCaseNumberEntry)
        Me.pnlCaseNumberEntryBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCaseNumberEntryBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseNumberEntryBase.Name = "pnlCaseNumberEntryBase"
        Me.pnlCaseNumberEntryBase.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.pnlCaseNumberEntryBase.Size = New System.Drawing.Size(826, 96)
        Me.pnlCaseNumberEntryBase.TabIndex = 0
        '
        'pnlCaseNumberEntry
        '
        Me.pnlCaseNumberEntry.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlCaseNumberEntry.Controls.Add(Me.ugbActions)
        Me.pnlCaseNumberEntry.Controls.Add(Me.txtEvidenceLabel)
        Me.pnlCaseNumberEntry.Controls.Add(Me.lblEvidenceLabel)
        Me.pnlCaseNumberEntry.Controls.Add(Me.btnClear)
        Me.pnlCaseNumberEntry.Controls.Add(Me.btnProcess)
        Me.pnlCaseNumberEntry.Controls.Add(Me.txtCaseNumberInput)
        Me.pnlCaseNumberEntry.Controls.Add(Me.Label2)
        Me.pnlCaseNumberEntry.Controls.Add(Me.Label1)
        Me.pnlCaseNumberEntry.Controls.Add(Me.cboStorageItemType)
        Me.pnlCaseNumberEntry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseNumberEntry.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseNumberEntry.Name = "pnlCaseNumberEntry"
        Me.pnlCaseNumberEntry.Size = New System.Drawing.Size(826, 94)
        Me.pnlCaseNumberEntry.TabIndex = 0
        '
        'ugbActions
        '
        Me.ugbActions.Controls.Add(Me.radGroup)
        Me.ugbActions.Controls.Add(Me.radRequest)
        Me.ugbActions.Controls.Add(Me.radTransfer)
        Me.ugbActions.Controls.Add(Me.radCheckOUT)
        Me.ugbActions.Controls.Add(Me.radCheckIN)
        Me.ugbActions.Controls.Add(Me.radSetHome)
        Me.ugbActions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ugbActions.Location = New System.Drawing.Point(8, 30)
        Me.ugbActions.Name = "ugbActions"
        Me.ugbActions.Size = New System.Drawing.Size(256, 59)
        Me.ugbActions.TabIndex = 8
        Me.ugbActions.Text = "Actions"
        '
        'radGroup
        '
        Me.radGroup.AutoSize = True
        Me.radGroup.Location = New System.Drawing.Point(171, 16)
        Me.radGroup.Name = "radGroup"
        Me.radGroup.Size = New System.Drawing.Size(59, 17)
        Me.radGroup.TabIndex = 5
        Me.radGroup.TabStop = True
        Me.radGroup.Tag = "Group"
        Me.radGroup.Text = "Group"
        Me.radGroup.UseVisualStyleBackColor = True
        '
        'radRequest
        '
        Me.radRequest.AutoSize = True
        Me.radRequest.Location = New System.Drawing.Point(7, 16)
        Me.radRequest.Name = "radRequest"
        Me.radRequest.Size = New System.Drawing.Size(72, 17)
        Me.radRequest.TabIndex = 4
        Me.radRequest.TabStop = True
        Me.radRequest.Tag = "Request"
        Me.radRequest.Text = "Request"
        Me.radRequest.UseVisualStyleBackColor = True
        '
        'radTransfer
        '
        Me.radTransfer.AutoSize = True
        Me.radTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radTransfer.Location = New System.Drawing.Point(6, 37)
        Me.radTransfer.Name = "radTransfer"
        Me.radTransfer.Size = New System.Drawing.Size(72, 17)
        Me.radTransfer.TabIndex = 2
        Me.radTransfer.TabStop = True
        Me.radTransfer.Tag = "Transfer"
        Me.radTransfer.Text = "Transfer"
        Me.radTransfer.UseVisualStyleBackColor = True
        '
        'radCheckOUT
        '
        Me.radCheckOUT.AutoSize = True
        Me.radCheckOUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCheckOUT.Location = New System.Drawing.Point(83, 16)
        Me.radCheckOUT.Name = "radCheckOUT"
        Me.radCheckOUT.Size = New System.Drawing.Size(85, 17)
        Me.radCheckOUT.TabIndex = 0
        Me.radCheckOUT.TabStop = True
        Me.radCheckOUT.Tag = "CheckOUT"
        Me.radCheckOUT.Text = "Check Out"
        Me.radCheckOUT.UseVisualStyleBackColor = True
        '
        'radCheckIN
        '
        Me.radCheckIN.AutoSize = True
        Me.radCheckIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCheckIN.Location = New System.Drawing.Point(83, 39)
        Me.radCheckIN.Name = "radCheckIN"
        Me.radCheckIN.Size = New System.Drawing.Size(76, 17)
        Me.radCheckIN.TabIndex = 1
        Me.radCheckIN.TabStop = True
        Me.radCheckIN.Tag = "CheckIN"
        Me.radCheckIN.Text = "Check In"
        Me.radCheckIN.UseVisualStyleBackColor = True
        '
        'radSetHome
        '
        Me.radSetHome.AutoSize = True
        Me.radSetHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSetHome.Location = New System.Drawing.Point(171, 39)
        Me.radSetHome.Name = "radSetHome"
        Me.radSetHome.Size = New System.Drawing.Size(80, 17)
        Me.radSetHome.TabIndex = 3
        Me.radSetHome.TabStop = True
        Me.radSetHome.Tag = "SetHome"
        Me.radSetHome.Text = "Set Home"
        Me.radSetHome.UseVisualStyleBackColor = True
        '
        'txtEvidenceLabel
        '
        Me.txtEvidenceLabel.AcceptsReturn = True
        Me.txtEvidenceLabel.AcceptsTab = True
        Me.txtEvidenceLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEvidenceLabel.Location = New System.Drawing.Point(371, 29)
        Me.txtEvidenceLabel.Name = "txtEvidenceLabel"
        Me.txtEvidenceLabel.Size = New System.Drawing.Size(445, 20)
        Me.txtEvidenceLabel.TabIndex = 7
        '
        'lblEvidenceLabel
        '
        Me.lblEvidenceLabel.AutoSize = True
        Me.lblEvidenceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvidenceLabel.Location = New System.Drawing.Point(270, 32)
        Me.lblEvidenceLabel.Name = "lblEvidenceLabel"
        Me.lblEvidenceLabel.Size = New System.Drawing.Size(95, 13)
        Me.lblEvidenceLabel.TabIndex = 6
        Me.lblEvidenceLabel.Text = "Evidence Label"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(386, 61)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnProcess
        '
        Me.btnProcess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProcess.Location = New System.Drawing.Point(273, 61)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(96, 23)
        Me.btnProcess.TabIndex = 4
        Me.btnProcess.Text = "Process"
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'txtCaseNumberInput
        '
        Me.txtCaseNumberInput.AcceptsReturn = True
        Me.txtCaseNumberInput.AcceptsTab = True
        Me.txtCaseNumberInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCaseNumberInput.Location = New System.Drawing.Point(371, 7)
        Me.txtCaseNumberInput.Name = "txtCaseNumberInput"
        Me.txtCaseNumberInput.Size = New System.Drawing.Size(445, 20)
        Me.txtCaseNumberInput.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(250, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Case Number Entry"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Type"
        '
        'cboStorageItemType
        '
        Me.cboStorageItemType.FormattingEnabled = True
        Me.cboStorageItemType.Location = New System.Drawing.Point(52, 7)
        Me.cboStorageItemType.Name = "cboStorageItemType"
        Me.cboStorageItemType.Size = New System.Drawing.Size(137, 21)
        Me.cboStorageItemType.TabIndex = 0
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.SettingsKey = ""
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, ButtonTool1})
        UltraToolbar1.Text = "utbMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Me.utmMain.ToolbarSettings.Appearance = Appearance1
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        PopupMenuTool2.SharedPropsInternal.Caption = "Search"
        PopupMenuTool2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5})
        ButtonTool6.SharedPropsInternal.Caption = "Search By Case"
        ButtonTool7.SharedPropsInternal.Caption = "Search By Group"
        ButtonTool8.SharedPropsInternal.Caption = "Search By CourtDocket"
        ButtonTool9.SharedPropsInternal.Caption = "Search By CourtType"
        Appearance2.Image = My.Resources.Resources.Printer_32
        ButtonTool10.SharedPropsInternal.AppearancesLarge.Appearance = Appearance2
        Appearance3.Image = My.Resources.Resources.Printer_16
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool10.SharedPropsInternal.Caption = "Print Items"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool2, ButtonTool6, ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10})
        '
        '_ucCheckOutItem_Toolbars_Dock_Area_Left
        '
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(2, 30)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left.Name = "_ucCheckOutItem_Toolbars_Dock_Area_Left"
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 474)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucCheckOutItem_Toolbars_Dock_Area_Right
        '
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(828, 30)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right.Name = "_ucCheckOutItem_Toolbars_Dock_Area_Right"
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 474)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucCheckOutItem_Toolbars_Dock_Area_Top
        '
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(2, 2)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top.Name = "_ucCheckOutItem_Toolbars_Dock_Area_Top"
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(826, 28)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucCheckOutItem_Toolbars_Dock_Area_Bottom
        '
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(2, 504)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom.Name = "_ucCheckOutItem_Toolbars_Dock_Area_Bottom"
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(826, 0)
        Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'ucCheckOutItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._ucCheckOutItem_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucCheckOutItem_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucCheckOutItem_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._ucCheckOutItem_Toolbars_Dock_Area_Top)
        Me.Name = "ucCheckOutItem"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(830, 506)
        Me.pnlBase.ResumeLayout(False)
        Me.spBottomVertical.Panel1.ResumeLayout(False)
        Me.spBottomVertical.Panel2.ResumeLayout(False)
        Me.spBottomVertical.ResumeLayout(False)
        Me.scGroup.Panel1.ResumeLayout(False)
        Me.scGroup.Panel2.ResumeLayout(False)
        Me.scGroup.ResumeLayout(False)
        CType(Me.fgItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlInfoBase.ResumeLayout(False)
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        Me.pnlRequestBase.ResumeLayout(False)
        Me.pnlRequest.ResumeLayout(False)
        Me.pnlRequest.PerformLayout()
        Me.pnlCaseNumberEntryBase.ResumeLayout(False)
        Me.pnlCaseNumberEntry.ResumeLayout(False)
        Me.pnlCaseNumberEntry.PerformLayout()
        CType(Me.ugbActions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbActions.ResumeLayout(False)
        Me.ugbActions.PerformLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlCaseNumberEntryBase As System.Windows.Forms.Panel
    Friend WithEvents pnlCaseNumberEntry As System.Windows.Forms.Panel
    Friend WithEvents cboStorageItemType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlRequestBase As System.Windows.Forms.Panel
    Friend WithEvents txtCaseNumberInput As System.Windows.Forms.TextBox
    Friend WithEvents pnlRequest As System.Windows.Forms.Panel
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents radSetHome As System.Windows.Forms.RadioButton
    Friend WithEvents radTransfer As System.Windows.Forms.RadioButton
    Friend WithEvents radCheckIN As System.Windows.Forms.RadioButton
    Friend WithEvents radCheckOUT As System.Windows.Forms.RadioButton
    Friend WithEvents pnlInfoBase As System.Windows.Forms.Panel
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents cboPerson As System.Windows.Forms.ComboBox
    Friend WithEvents lblPerson As System.Windows.Forms.Label
    Friend WithEvents spBottomVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents fgItems As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnHomeLoc As System.Windows.Forms.Button
    Friend WithEvents txtEvidenceLabel As System.Windows.Forms.TextBox
    Friend WithEvents lblEvidenceLabel As System.Windows.Forms.Label
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents lblHomeLoc As System.Windows.Forms.Label
    Friend WithEvents lblLocationRequest As System.Windows.Forms.Label
    Friend WithEvents lblPersonRequest As System.Windows.Forms.Label
    Friend WithEvents cboPersonRequest As System.Windows.Forms.ComboBox
    Friend WithEvents cboLocationRequest As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ugbActions As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents radRequest As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRequestComment As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents radGroup As System.Windows.Forms.RadioButton
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucCheckOutItem_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCheckOutItem_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCheckOutItem_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCheckOutItem_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents scGroup As System.Windows.Forms.SplitContainer
    Friend WithEvents fgGroup As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
