<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAppeal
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAppeal))
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmRecord1")
        Dim EntryUp1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EntryUp")
        Dim EntryDown1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EntryDown")
        Dim RemoveEntry As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveEntry")
        Dim AddTransacript As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddTransacript")
        Dim Save As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim EntryUp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EntryUp")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim EntryDown As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EntryDown")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RemoveEntry1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveEntry")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Save1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim AddTransacript1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddTransacript")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmEntry1")
        Dim AddEntry As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddEntry")
        Dim UseDocketInfo As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("UseDocketInfo")
        Dim AddCase As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddCase")
        Dim AddEntry1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddEntry")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UseDocketInfo1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("UseDocketInfo")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim AddCase1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddCase")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar5 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmView1")
        Dim AddtoSelected As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddtoSelected")
        Dim AddtoNew As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddtoNew")
        Dim MoveFront As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveFront")
        Dim MoveEnd As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveEnd")
        Dim Ignore As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Ignore")
        Dim IndexDown As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IndexDown")
        Dim IndexUp As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IndexUp")
        Dim Remove As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Remove")
        Dim ToggleView As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ToggleView")
        Dim Status As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Status")
        Dim Position As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Position")
        Dim AddtoNew1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddtoNew")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim AddtoSelected1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddtoSelected")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim MoveFront1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveFront")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Ignore1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Ignore")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim IndexDown1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IndexDown")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim IndexUp1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("IndexUp")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Remove1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Remove")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ToggleView1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ToggleView")
        Dim MoveEnd1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("MoveEnd")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Status1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Status")
        Dim Position1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Position")
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.spMainVertical = New System.Windows.Forms.SplitContainer
        Me.pnlBasePanel1 = New System.Windows.Forms.Panel
        Me.pnlBasePanel1_Fill_Panel = New System.Windows.Forms.Panel
        Me.fgEntry = New C1.Win.C1FlexGrid.C1FlexGrid
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmRecord = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.spcRightHorizontalMain = New System.Windows.Forms.SplitContainer
        Me.Panel1_Fill_Panel_utmentry = New System.Windows.Forms.Panel
        Me.chkTranscript = New System.Windows.Forms.CheckBox
        Me.lblDocketEntryCaseNumber = New System.Windows.Forms.Label
        Me.lblNewEntryCaseNumber = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkMerge = New System.Windows.Forms.CheckBox
        Me.txtDocketText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDocketDate = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNewEntryText = New System.Windows.Forms.TextBox
        Me.dtpNewEntryDate = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboCases = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._Panel1_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmEntry = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._Panel1_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Panel1_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Panel1_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.Panel2_Fill_Panel_utmview = New System.Windows.Forms.Panel
        Me.pnlEntryView = New System.Windows.Forms.Panel
        Me.pnlCaseView = New System.Windows.Forms.Panel
        Me._Panel2_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmView = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._Panel2_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Panel2_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._Panel2_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        Me.IXNotate = New Drarivan.NotateXpressSdk.NotateXpress(Me.components)
        Me._frmAppeal_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmAppeal_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmAppeal_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmAppeal_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlBase.SuspendLayout()
        Me.spMainVertical.Panel1.SuspendLayout()
        Me.spMainVertical.Panel2.SuspendLayout()
        Me.spMainVertical.SuspendLayout()
        Me.pnlBasePanel1.SuspendLayout()
        Me.pnlBasePanel1_Fill_Panel.SuspendLayout()
        CType(Me.fgEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcRightHorizontalMain.Panel1.SuspendLayout()
        Me.spcRightHorizontalMain.Panel2.SuspendLayout()
        Me.spcRightHorizontalMain.SuspendLayout()
        Me.Panel1_Fill_Panel_utmentry.SuspendLayout()
        CType(Me.utmEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2_Fill_Panel_utmview.SuspendLayout()
        CType(Me.utmView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.spMainVertical)
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1020, 608)
        Me.pnlBase.TabIndex = 0
        '
        'spMainVertical
        '
        Me.spMainVertical.BackColor = System.Drawing.Color.AliceBlue
        Me.spMainVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMainVertical.Location = New System.Drawing.Point(0, 0)
        Me.spMainVertical.Name = "spMainVertical"
        '
        'spMainVertical.Panel1
        '
        Me.spMainVertical.Panel1.Controls.Add(Me.pnlBasePanel1)
        '
        'spMainVertical.Panel2
        '
        Me.spMainVertical.Panel2.Controls.Add(Me.spcRightHorizontalMain)
        Me.spMainVertical.Size = New System.Drawing.Size(1020, 608)
        Me.spMainVertical.SplitterDistance = 358
        Me.spMainVertical.SplitterWidth = 3
        Me.spMainVertical.TabIndex = 0
        '
        'pnlBasePanel1
        '
        Me.pnlBasePanel1.Controls.Add(Me.pnlBasePanel1_Fill_Panel)
        Me.pnlBasePanel1.Controls.Add(Me._pnlBasePanel1_Toolbars_Dock_Area_Left)
        Me.pnlBasePanel1.Controls.Add(Me._pnlBasePanel1_Toolbars_Dock_Area_Right)
        Me.pnlBasePanel1.Controls.Add(Me._pnlBasePanel1_Toolbars_Dock_Area_Top)
        Me.pnlBasePanel1.Controls.Add(Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom)
        Me.pnlBasePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBasePanel1.Location = New System.Drawing.Point(0, 0)
        Me.pnlBasePanel1.Name = "pnlBasePanel1"
        Me.pnlBasePanel1.Size = New System.Drawing.Size(358, 608)
        Me.pnlBasePanel1.TabIndex = 0
        '
        'pnlBasePanel1_Fill_Panel
        '
        Me.pnlBasePanel1_Fill_Panel.Controls.Add(Me.fgEntry)
        Me.pnlBasePanel1_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlBasePanel1_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBasePanel1_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.pnlBasePanel1_Fill_Panel.Name = "pnlBasePanel1_Fill_Panel"
        Me.pnlBasePanel1_Fill_Panel.Size = New System.Drawing.Size(358, 580)
        Me.pnlBasePanel1_Fill_Panel.TabIndex = 0
        '
        'fgEntry
        '
        Me.fgEntry.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgEntry.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgEntry.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgEntry.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEntry.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgEntry.ColumnInfo = resources.GetString("fgEntry.ColumnInfo")
        Me.fgEntry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgEntry.ExtendLastCol = True
        Me.fgEntry.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEntry.Location = New System.Drawing.Point(0, 0)
        Me.fgEntry.Name = "fgEntry"
        Me.fgEntry.Rows.Count = 1
        Me.fgEntry.Rows.DefaultSize = 17
        Me.fgEntry.Rows.MinSize = 20
        Me.fgEntry.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgEntry.Size = New System.Drawing.Size(358, 580)
        Me.fgEntry.StyleInfo = resources.GetString("fgEntry.StyleInfo")
        Me.fgEntry.TabIndex = 5
        '
        '_pnlBasePanel1_Toolbars_Dock_Area_Left
        '
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left.Name = "_pnlBasePanel1_Toolbars_Dock_Area_Left"
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 580)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmRecord
        '
        'utmRecord
        '
        Me.utmRecord.DesignerFlags = 1
        Me.utmRecord.DockWithinContainer = Me.pnlBasePanel1
        Me.utmRecord.ShowFullMenusDelay = 500
        Me.utmRecord.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        Save.InstanceProps.IsFirstInGroup = True
        UltraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {EntryUp1, EntryDown1, RemoveEntry, AddTransacript, Save})
        UltraToolbar2.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar2.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar2.Text = "utmRecord1"
        Me.utmRecord.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar2})
        Appearance1.Image = My.Resources.Resources.Navigation_Blue_Up_32
        EntryUp.SharedPropsInternal.AppearancesLarge.Appearance = Appearance1
        Appearance2.Image = My.Resources.Resources.Navigation_Blue_Up_16
        EntryUp.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        EntryUp.SharedPropsInternal.Caption = "Move Entry Up"
        Appearance3.Image = My.Resources.Resources.Navigation_Blue_Down_32
        EntryDown.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3
        Appearance4.Image = My.Resources.Resources.Navigation_Blue_Down_16
        EntryDown.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        EntryDown.SharedPropsInternal.Caption = "Move Entry Down"
        Appearance5.Image = My.Resources.Resources.Delete_32
        RemoveEntry1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance5
        Appearance6.Image = My.Resources.Resources.Delete_16
        RemoveEntry1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        RemoveEntry1.SharedPropsInternal.Caption = "Remove Entry"
        Appearance7.Image = My.Resources.Resources.Save_32
        Save1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance7
        Appearance8.Image = My.Resources.Resources.Save_16
        Save1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        Save1.SharedPropsInternal.Caption = "Save Index"
        Appearance9.Image = My.Resources.Resources.AddCharge_32
        AddTransacript1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9
        Appearance10.Image = My.Resources.Resources.AddCharge_16
        AddTransacript1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10
        AddTransacript1.SharedPropsInternal.Caption = "Add Transacript"
        Me.utmRecord.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {EntryUp, EntryDown, RemoveEntry1, Save1, AddTransacript1})
        '
        '_pnlBasePanel1_Toolbars_Dock_Area_Right
        '
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(358, 28)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right.Name = "_pnlBasePanel1_Toolbars_Dock_Area_Right"
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 580)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmRecord
        '
        '_pnlBasePanel1_Toolbars_Dock_Area_Top
        '
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top.Name = "_pnlBasePanel1_Toolbars_Dock_Area_Top"
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(358, 28)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmRecord
        '
        '_pnlBasePanel1_Toolbars_Dock_Area_Bottom
        '
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 608)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom.Name = "_pnlBasePanel1_Toolbars_Dock_Area_Bottom"
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(358, 0)
        Me._pnlBasePanel1_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmRecord
        '
        'spcRightHorizontalMain
        '
        Me.spcRightHorizontalMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcRightHorizontalMain.Location = New System.Drawing.Point(0, 0)
        Me.spcRightHorizontalMain.Name = "spcRightHorizontalMain"
        Me.spcRightHorizontalMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcRightHorizontalMain.Panel1
        '
        Me.spcRightHorizontalMain.Panel1.Controls.Add(Me.Panel1_Fill_Panel_utmentry)
        Me.spcRightHorizontalMain.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Left)
        Me.spcRightHorizontalMain.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Right)
        Me.spcRightHorizontalMain.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Top)
        Me.spcRightHorizontalMain.Panel1.Controls.Add(Me._Panel1_Toolbars_Dock_Area_Bottom)
        '
        'spcRightHorizontalMain.Panel2
        '
        Me.spcRightHorizontalMain.Panel2.Controls.Add(Me.Panel2_Fill_Panel_utmview)
        Me.spcRightHorizontalMain.Panel2.Controls.Add(Me._Panel2_Toolbars_Dock_Area_Left)
        Me.spcRightHorizontalMain.Panel2.Controls.Add(Me._Panel2_Toolbars_Dock_Area_Right)
        Me.spcRightHorizontalMain.Panel2.Controls.Add(Me._Panel2_Toolbars_Dock_Area_Top)
        Me.spcRightHorizontalMain.Panel2.Controls.Add(Me._Panel2_Toolbars_Dock_Area_Bottom)
        Me.spcRightHorizontalMain.Size = New System.Drawing.Size(659, 608)
        Me.spcRightHorizontalMain.SplitterDistance = 25
        Me.spcRightHorizontalMain.TabIndex = 0
        '
        'Panel1_Fill_Panel_utmentry
        '
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.chkTranscript)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.lblDocketEntryCaseNumber)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.lblNewEntryCaseNumber)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.Label8)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.chkMerge)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.txtDocketText)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.Label1)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.lblDocketDate)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.Label5)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.Label7)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.txtNewEntryText)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.dtpNewEntryDate)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.Label6)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.Label4)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.cboCases)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.Label3)
        Me.Panel1_Fill_Panel_utmentry.Controls.Add(Me.Label2)
        Me.Panel1_Fill_Panel_utmentry.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1_Fill_Panel_utmentry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1_Fill_Panel_utmentry.Location = New System.Drawing.Point(0, 28)
        Me.Panel1_Fill_Panel_utmentry.Name = "Panel1_Fill_Panel_utmentry"
        Me.Panel1_Fill_Panel_utmentry.Size = New System.Drawing.Size(659, 0)
        Me.Panel1_Fill_Panel_utmentry.TabIndex = 0
        '
        'chkTranscript
        '
        Me.chkTranscript.AutoSize = True
        Me.chkTranscript.Location = New System.Drawing.Point(435, 8)
        Me.chkTranscript.Name = "chkTranscript"
        Me.chkTranscript.Size = New System.Drawing.Size(73, 17)
        Me.chkTranscript.TabIndex = 18
        Me.chkTranscript.Text = "Transcript"
        Me.chkTranscript.UseVisualStyleBackColor = True
        '
        'lblDocketEntryCaseNumber
        '
        Me.lblDocketEntryCaseNumber.AutoSize = True
        Me.lblDocketEntryCaseNumber.Location = New System.Drawing.Point(11, 146)
        Me.lblDocketEntryCaseNumber.Name = "lblDocketEntryCaseNumber"
        Me.lblDocketEntryCaseNumber.Size = New System.Drawing.Size(86, 13)
        Me.lblDocketEntryCaseNumber.TabIndex = 17
        Me.lblDocketEntryCaseNumber.Text = "2008-000111-CF"
        '
        'lblNewEntryCaseNumber
        '
        Me.lblNewEntryCaseNumber.AutoSize = True
        Me.lblNewEntryCaseNumber.Location = New System.Drawing.Point(11, 32)
        Me.lblNewEntryCaseNumber.Name = "lblNewEntryCaseNumber"
        Me.lblNewEntryCaseNumber.Size = New System.Drawing.Size(86, 13)
        Me.lblNewEntryCaseNumber.TabIndex = 16
        Me.lblNewEntryCaseNumber.Text = "2008-000111-CF"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(162, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Text"
        '
        'chkMerge
        '
        Me.chkMerge.AutoSize = True
        Me.chkMerge.Location = New System.Drawing.Point(14, 117)
        Me.chkMerge.Name = "chkMerge"
        Me.chkMerge.Size = New System.Drawing.Size(88, 17)
        Me.chkMerge.TabIndex = 14
        Me.chkMerge.Text = "Merge Cases"
        Me.chkMerge.UseVisualStyleBackColor = True
        '
        'txtDocketText
        '
        Me.txtDocketText.Location = New System.Drawing.Point(159, 139)
        Me.txtDocketText.Multiline = True
        Me.txtDocketText.Name = "txtDocketText"
        Me.txtDocketText.ReadOnly = True
        Me.txtDocketText.Size = New System.Drawing.Size(420, 54)
        Me.txtDocketText.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 163)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Date"
        '
        'lblDocketDate
        '
        Me.lblDocketDate.AutoSize = True
        Me.lblDocketDate.Location = New System.Drawing.Point(11, 179)
        Me.lblDocketDate.Name = "lblDocketDate"
        Me.lblDocketDate.Size = New System.Drawing.Size(59, 13)
        Me.lblDocketDate.TabIndex = 11
        Me.lblDocketDate.Text = "5/29/2009"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Case Number"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(223, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(249, 20)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "DOCKET ENTRY FOR IMAGE"
        '
        'txtNewEntryText
        '
        Me.txtNewEntryText.Location = New System.Drawing.Point(159, 29)
        Me.txtNewEntryText.Multiline = True
        Me.txtNewEntryText.Name = "txtNewEntryText"
        Me.txtNewEntryText.Size = New System.Drawing.Size(420, 54)
        Me.txtNewEntryText.TabIndex = 10
        '
        'dtpNewEntryDate
        '
        Me.dtpNewEntryDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNewEntryDate.Location = New System.Drawing.Point(14, 62)
        Me.dtpNewEntryDate.Name = "dtpNewEntryDate"
        Me.dtpNewEntryDate.Size = New System.Drawing.Size(101, 20)
        Me.dtpNewEntryDate.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(223, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(173, 20)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "NEW INDEX ENTRY"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(648, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "______________________________________________________________________________________________________________"
        '
        'cboCases
        '
        Me.cboCases.AccessibleDescription = ""
        Me.cboCases.FormattingEnabled = True
        Me.cboCases.Location = New System.Drawing.Point(88, 94)
        Me.cboCases.Name = "cboCases"
        Me.cboCases.Size = New System.Drawing.Size(134, 21)
        Me.cboCases.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(162, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Text"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Date"
        '
        '_Panel1_Toolbars_Dock_Area_Left
        '
        Me._Panel1_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel1_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel1_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Panel1_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel1_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._Panel1_Toolbars_Dock_Area_Left.Name = "_Panel1_Toolbars_Dock_Area_Left"
        Me._Panel1_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 0)
        Me._Panel1_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmEntry
        '
        'utmEntry
        '
        Me.utmEntry.DesignerFlags = 1
        Me.utmEntry.DockWithinContainer = Me.spcRightHorizontalMain.Panel1
        Me.utmEntry.ShowFullMenusDelay = 500
        Me.utmEntry.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {AddEntry, UseDocketInfo, AddCase})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar1.Text = "utmEntry1"
        Me.utmEntry.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance11.Image = My.Resources.Resources.ArrowLeft_32
        AddEntry1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance11
        Appearance12.Image = My.Resources.Resources.ArrowLeft_16
        AddEntry1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        AddEntry1.SharedPropsInternal.Caption = "Add This Entry"
        Appearance13.Image = My.Resources.Resources.ArrowUp_32
        UseDocketInfo1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = My.Resources.Resources.ArrowUp_16
        UseDocketInfo1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        UseDocketInfo1.SharedPropsInternal.Caption = "Use Docket Info"
        Appearance15.Image = My.Resources.Resources.Add_32
        AddCase1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance15
        Appearance16.Image = My.Resources.Resources.Add_16
        AddCase1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        AddCase1.SharedPropsInternal.Caption = "Add Case"
        Me.utmEntry.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {AddEntry1, UseDocketInfo1, AddCase1})
        '
        '_Panel1_Toolbars_Dock_Area_Right
        '
        Me._Panel1_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel1_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel1_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Panel1_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel1_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(659, 28)
        Me._Panel1_Toolbars_Dock_Area_Right.Name = "_Panel1_Toolbars_Dock_Area_Right"
        Me._Panel1_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 0)
        Me._Panel1_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmEntry
        '
        '_Panel1_Toolbars_Dock_Area_Top
        '
        Me._Panel1_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel1_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel1_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Panel1_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel1_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._Panel1_Toolbars_Dock_Area_Top.Name = "_Panel1_Toolbars_Dock_Area_Top"
        Me._Panel1_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(659, 28)
        Me._Panel1_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmEntry
        '
        '_Panel1_Toolbars_Dock_Area_Bottom
        '
        Me._Panel1_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel1_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel1_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Panel1_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel1_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 25)
        Me._Panel1_Toolbars_Dock_Area_Bottom.Name = "_Panel1_Toolbars_Dock_Area_Bottom"
        Me._Panel1_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(659, 0)
        Me._Panel1_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmEntry
        '
        'Panel2_Fill_Panel_utmview
        '
        Me.Panel2_Fill_Panel_utmview.Controls.Add(Me.pnlEntryView)
        Me.Panel2_Fill_Panel_utmview.Controls.Add(Me.pnlCaseView)
        Me.Panel2_Fill_Panel_utmview.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2_Fill_Panel_utmview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2_Fill_Panel_utmview.Location = New System.Drawing.Point(0, 28)
        Me.Panel2_Fill_Panel_utmview.Name = "Panel2_Fill_Panel_utmview"
        Me.Panel2_Fill_Panel_utmview.Size = New System.Drawing.Size(659, 551)
        Me.Panel2_Fill_Panel_utmview.TabIndex = 0
        '
        'pnlEntryView
        '
        Me.pnlEntryView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEntryView.Location = New System.Drawing.Point(0, 0)
        Me.pnlEntryView.Name = "pnlEntryView"
        Me.pnlEntryView.Size = New System.Drawing.Size(659, 551)
        Me.pnlEntryView.TabIndex = 1
        '
        'pnlCaseView
        '
        Me.pnlCaseView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseView.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseView.Name = "pnlCaseView"
        Me.pnlCaseView.Size = New System.Drawing.Size(659, 551)
        Me.pnlCaseView.TabIndex = 0
        '
        '_Panel2_Toolbars_Dock_Area_Left
        '
        Me._Panel2_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel2_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel2_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Panel2_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel2_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._Panel2_Toolbars_Dock_Area_Left.Name = "_Panel2_Toolbars_Dock_Area_Left"
        Me._Panel2_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 551)
        Me._Panel2_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmView
        '
        'utmView
        '
        Me.utmView.DesignerFlags = 1
        Me.utmView.DockWithinContainer = Me.spcRightHorizontalMain.Panel2
        Me.utmView.ShowFullMenusDelay = 500
        Me.utmView.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar5.DockedColumn = 0
        UltraToolbar5.DockedRow = 0
        AddtoNew.InstanceProps.IsFirstInGroup = True
        MoveFront.InstanceProps.IsFirstInGroup = True
        IndexDown.InstanceProps.IsFirstInGroup = True
        ToggleView.InstanceProps.IsFirstInGroup = True
        Status.InstanceProps.IsFirstInGroup = True
        Position.InstanceProps.IsFirstInGroup = True
        UltraToolbar5.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {AddtoSelected, AddtoNew, MoveFront, MoveEnd, Ignore, IndexDown, IndexUp, Remove, ToggleView, Status, Position})
        UltraToolbar5.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar5.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar5.Text = "utmView1"
        Me.utmView.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar5})
        Appearance17.Image = My.Resources.Resources.ArrowUp_32
        AddtoNew1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance17
        Appearance18.Image = My.Resources.Resources.ArrowUp_16
        AddtoNew1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        AddtoNew1.SharedPropsInternal.Caption = "Add to New Entry"
        Appearance19.Image = My.Resources.Resources.ArrowLeft_32
        AddtoSelected1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance19
        Appearance20.Image = My.Resources.Resources.ArrowLeft_16
        AddtoSelected1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        AddtoSelected1.SharedPropsInternal.Caption = "Add to Selected Entry in grid"
        Appearance21.Image = My.Resources.Resources.Navigation_Blue_Up_32
        MoveFront1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance21
        Appearance22.Image = My.Resources.Resources.Navigation_Blue_First_16
        MoveFront1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance22
        MoveFront1.SharedPropsInternal.Caption = "Move Toward Beginning"
        Appearance23.Image = My.Resources.Resources.Stop_16
        Ignore1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance23
        Ignore1.SharedPropsInternal.Caption = "Ignore This Image"
        Appearance24.Image = My.Resources.Resources.Navigation_Blue_Up_32
        IndexDown1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance24
        Appearance25.Image = My.Resources.Resources.Navigation_Blue_Up_16
        IndexDown1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance25
        IndexDown1.SharedPropsInternal.Caption = "Move Toward Front"
        Appearance26.Image = My.Resources.Resources.Navigation_Blue_Down_32
        IndexUp1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance26
        Appearance27.Image = My.Resources.Resources.Navigation_Blue_Down_16
        IndexUp1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance27
        IndexUp1.SharedPropsInternal.Caption = "Move Toward Back"
        Appearance28.Image = My.Resources.Resources.Delete_32
        Remove1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance28
        Appearance29.Image = My.Resources.Resources.Delete_16
        Remove1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance29
        Remove1.SharedPropsInternal.Caption = "Remove this Image"
        ToggleView1.SharedPropsInternal.Caption = "Show Selection Images"
        ToggleView1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance30.Image = My.Resources.Resources.Navigation_Blue_Last_16
        MoveEnd1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance30
        MoveEnd1.SharedPropsInternal.Caption = "Move Toward End"
        Status1.SharedPropsInternal.Caption = "Status"
        Status1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Position1.SharedPropsInternal.Caption = "1 of 3"
        Position1.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Me.utmView.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {AddtoNew1, AddtoSelected1, MoveFront1, Ignore1, IndexDown1, IndexUp1, Remove1, ToggleView1, MoveEnd1, Status1, Position1})
        '
        '_Panel2_Toolbars_Dock_Area_Right
        '
        Me._Panel2_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel2_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel2_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Panel2_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel2_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(659, 28)
        Me._Panel2_Toolbars_Dock_Area_Right.Name = "_Panel2_Toolbars_Dock_Area_Right"
        Me._Panel2_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 551)
        Me._Panel2_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmView
        '
        '_Panel2_Toolbars_Dock_Area_Top
        '
        Me._Panel2_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel2_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel2_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Panel2_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel2_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._Panel2_Toolbars_Dock_Area_Top.Name = "_Panel2_Toolbars_Dock_Area_Top"
        Me._Panel2_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(659, 28)
        Me._Panel2_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmView
        '
        '_Panel2_Toolbars_Dock_Area_Bottom
        '
        Me._Panel2_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel2_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel2_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Panel2_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel2_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 579)
        Me._Panel2_Toolbars_Dock_Area_Bottom.Name = "_Panel2_Toolbars_Dock_Area_Bottom"
        Me._Panel2_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(659, 0)
        Me._Panel2_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmView
        '
        'IXNotate
        '
        Me.IXNotate.AllowPaint = True
        Me.IXNotate.FontScaling = Drarivan.NotateXpressSdk.FontScaling.Normal
        Me.IXNotate.ImagXpressLoad = True
        Me.IXNotate.ImagXpressSave = False
        Me.IXNotate.InteractMode = Drarivan.NotateXpressSdk.AnnotationMode.Edit
        Me.IXNotate.LineScaling = Drarivan.NotateXpressSdk.LineScaling.Normal
        Me.IXNotate.MultiLineEdit = False
        Me.IXNotate.RecalibrateXdpi = -1
        Me.IXNotate.RecalibrateYdpi = -1
        Me.IXNotate.ToolTipTimeEdit = 0
        Me.IXNotate.ToolTipTimeInteractive = 0
        '
        '_frmAppeal_Toolbars_Dock_Area_Right
        '
        Me._frmAppeal_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmAppeal_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmAppeal_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmAppeal_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmAppeal_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1032, 0)
        Me._frmAppeal_Toolbars_Dock_Area_Right.Name = "_frmAppeal_Toolbars_Dock_Area_Right"
        Me._frmAppeal_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 620)
        '
        '_frmAppeal_Toolbars_Dock_Area_Left
        '
        Me._frmAppeal_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmAppeal_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmAppeal_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmAppeal_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmAppeal_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._frmAppeal_Toolbars_Dock_Area_Left.Name = "_frmAppeal_Toolbars_Dock_Area_Left"
        Me._frmAppeal_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 620)
        '
        '_frmAppeal_Toolbars_Dock_Area_Bottom
        '
        Me._frmAppeal_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmAppeal_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmAppeal_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmAppeal_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmAppeal_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 620)
        Me._frmAppeal_Toolbars_Dock_Area_Bottom.Name = "_frmAppeal_Toolbars_Dock_Area_Bottom"
        Me._frmAppeal_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1032, 0)
        '
        '_frmAppeal_Toolbars_Dock_Area_Top
        '
        Me._frmAppeal_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmAppeal_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.AliceBlue
        Me._frmAppeal_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmAppeal_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmAppeal_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmAppeal_Toolbars_Dock_Area_Top.Name = "_frmAppeal_Toolbars_Dock_Area_Top"
        Me._frmAppeal_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1032, 0)
        '
        'frmAppeal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1032, 620)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._frmAppeal_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmAppeal_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmAppeal_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmAppeal_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmAppeal"
        Me.Text = "Appeal"
        Me.pnlBase.ResumeLayout(False)
        Me.spMainVertical.Panel1.ResumeLayout(False)
        Me.spMainVertical.Panel2.ResumeLayout(False)
        Me.spMainVertical.ResumeLayout(False)
        Me.pnlBasePanel1.ResumeLayout(False)
        Me.pnlBasePanel1_Fill_Panel.ResumeLayout(False)
        CType(Me.fgEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcRightHorizontalMain.Panel1.ResumeLayout(False)
        Me.spcRightHorizontalMain.Panel2.ResumeLayout(False)
        Me.spcRightHorizontalMain.ResumeLayout(False)
        Me.Panel1_Fill_Panel_utmentry.ResumeLayout(False)
        Me.Panel1_Fill_Panel_utmentry.PerformLayout()
        CType(Me.utmEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2_Fill_Panel_utmview.ResumeLayout(False)
        CType(Me.utmView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents spMainVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents spcRightHorizontalMain As System.Windows.Forms.SplitContainer
    Friend WithEvents IXXP As Drarivan.ImagXpressSdk.ImagXpress
    Friend WithEvents IXNotate As Drarivan.NotateXpressSdk.NotateXpress
    Friend WithEvents Panel1_Fill_Panel_utmentry As System.Windows.Forms.Panel
    Friend WithEvents _Panel1_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmEntry As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _Panel1_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel1_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel1_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents Panel2_Fill_Panel_utmview As System.Windows.Forms.Panel
    Friend WithEvents _Panel2_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmView As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _Panel2_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel2_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel2_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmRecord As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmAppeal_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmAppeal_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmAppeal_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmAppeal_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlBasePanel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlBasePanel1_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _pnlBasePanel1_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBasePanel1_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBasePanel1_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBasePanel1_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents fgEntry As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCases As System.Windows.Forms.ComboBox
    Friend WithEvents dtpNewEntryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDocketText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDocketDate As System.Windows.Forms.Label
    Friend WithEvents txtNewEntryText As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkMerge As System.Windows.Forms.CheckBox
    Friend WithEvents pnlEntryView As System.Windows.Forms.Panel
    Friend WithEvents pnlCaseView As System.Windows.Forms.Panel
    Friend WithEvents lblDocketEntryCaseNumber As System.Windows.Forms.Label
    Friend WithEvents lblNewEntryCaseNumber As System.Windows.Forms.Label
    Friend WithEvents chkTranscript As System.Windows.Forms.CheckBox
End Class
