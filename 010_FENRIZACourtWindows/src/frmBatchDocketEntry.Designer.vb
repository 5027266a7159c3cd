Imports Drarivan.ImagXpressSdk

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchDocketEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not CourtGlobal.HandleToMainForm Is Nothing AndAlso Not _docketTextBox Is Nothing Then
                CourtGlobal.HandleToMainForm.SpellChecker_SetActiveSpellChecking(_docketTextBox, False)
            End If
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                If Not IXXP Is Nothing Then
                    IXXP.Dispose()
                    IXXP = Nothing
                End If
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
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("UltraToolbar1")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("openbatch")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("nextdocument")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rejectdocument")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("splitdocument")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("queueinfo")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("documentinfo")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("caseinfo")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("nextdocument")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rejectdocument")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("splitdocument")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("documentinfo")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("queueinfo")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("caseinfo")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("openbatch")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchDocketEntry))
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.frmBatchScan_Fill_Panel = New System.Windows.Forms.Panel()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.fgNewDocket = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me._frmBatchScan_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmBatchScan_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmBatchScan_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmBatchScan_Fill_Panel.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.fgNewDocket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.MdiMergeable = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ButtonTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool4.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool5.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool8, ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, LabelTool1, ButtonTool5})
        UltraToolbar1.Text = "UltraToolbar1"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance14.Image = My.Resources.Resources.Document_16
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        ButtonTool7.SharedPropsInternal.Caption = "Next Document"
        ButtonTool7.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Appearance15.Image = My.Resources.Resources.Delete_16
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance15
        ButtonTool9.SharedPropsInternal.Caption = "Reject Document"
        ButtonTool9.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Appearance16.Image = My.Resources.Resources.Documents_16
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        ButtonTool10.SharedPropsInternal.Caption = "Split Document"
        ButtonTool10.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Appearance20.Image = My.Resources.Resources.Document_16
        LabelTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        LabelTool2.SharedPropsInternal.Caption = "Document#"
        Appearance17.FontData.BoldAsString = "True"
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool11.SharedPropsInternal.Caption = "QueueInfo   "
        ButtonTool11.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageOnlyOnToolbars
        Appearance18.Image = My.Resources.Resources.Folder_16
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        ButtonTool12.SharedPropsInternal.Caption = "Case Info:"
        ButtonTool12.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        ButtonTool12.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftO
        Appearance19.Image = My.Resources.Resources.Folder_16
        ButtonTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        ButtonTool13.SharedPropsInternal.Caption = "Open Batch"
        ButtonTool13.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool9, ButtonTool10, LabelTool2, ButtonTool11, ButtonTool12, ButtonTool13})
        '
        'frmBatchScan_Fill_Panel
        '
        Me.frmBatchScan_Fill_Panel.Controls.Add(Me.scMain)
        Me.frmBatchScan_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmBatchScan_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmBatchScan_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.frmBatchScan_Fill_Panel.Name = "frmBatchScan_Fill_Panel"
        Me.frmBatchScan_Fill_Panel.Size = New System.Drawing.Size(843, 610)
        Me.frmBatchScan_Fill_Panel.TabIndex = 0
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scMain.IsSplitterFixed = True
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.fgNewDocket)
        Me.scMain.Size = New System.Drawing.Size(843, 610)
        Me.scMain.SplitterDistance = 42
        Me.scMain.SplitterWidth = 1
        Me.scMain.TabIndex = 0
        '
        'fgNewDocket
        '
        Me.fgNewDocket.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgNewDocket.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgNewDocket.AutoGenerateColumns = False
        Me.fgNewDocket.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgNewDocket.ColumnInfo = resources.GetString("fgNewDocket.ColumnInfo")
        Me.fgNewDocket.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgNewDocket.ExtendLastCol = True
        Me.fgNewDocket.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgNewDocket.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgNewDocket.Location = New System.Drawing.Point(0, 0)
        Me.fgNewDocket.Name = "fgNewDocket"
        Me.fgNewDocket.Rows.Count = 2
        Me.fgNewDocket.Rows.DefaultSize = 17
        Me.fgNewDocket.Rows.MinSize = 21
        Me.fgNewDocket.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgNewDocket.ShowCursor = True
        Me.fgNewDocket.Size = New System.Drawing.Size(843, 42)
        Me.fgNewDocket.StyleInfo = resources.GetString("fgNewDocket.StyleInfo")
        Me.fgNewDocket.TabIndex = 1
        '
        '_frmBatchScan_Toolbars_Dock_Area_Left
        '
        Me._frmBatchScan_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBatchScan_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBatchScan_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmBatchScan_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBatchScan_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._frmBatchScan_Toolbars_Dock_Area_Left.Name = "_frmBatchScan_Toolbars_Dock_Area_Left"
        Me._frmBatchScan_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 610)
        Me._frmBatchScan_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmBatchScan_Toolbars_Dock_Area_Right
        '
        Me._frmBatchScan_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBatchScan_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBatchScan_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmBatchScan_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBatchScan_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(843, 28)
        Me._frmBatchScan_Toolbars_Dock_Area_Right.Name = "_frmBatchScan_Toolbars_Dock_Area_Right"
        Me._frmBatchScan_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 610)
        Me._frmBatchScan_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmBatchScan_Toolbars_Dock_Area_Top
        '
        Me._frmBatchScan_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBatchScan_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBatchScan_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmBatchScan_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBatchScan_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmBatchScan_Toolbars_Dock_Area_Top.Name = "_frmBatchScan_Toolbars_Dock_Area_Top"
        Me._frmBatchScan_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(843, 28)
        Me._frmBatchScan_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmBatchScan_Toolbars_Dock_Area_Bottom
        '
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 638)
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom.Name = "_frmBatchScan_Toolbars_Dock_Area_Bottom"
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(843, 0)
        Me._frmBatchScan_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'frmBatchDocketEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(843, 638)
        Me.Controls.Add(Me.frmBatchScan_Fill_Panel)
        Me.Controls.Add(Me._frmBatchScan_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmBatchScan_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmBatchScan_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmBatchScan_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmBatchDocketEntry"
        Me.Text = "Image Docket Entry"
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmBatchScan_Fill_Panel.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        CType(Me.fgNewDocket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmBatchScan_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents _frmBatchScan_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBatchScan_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBatchScan_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmBatchScan_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents fgNewDocket As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents IXXP As ImagXpress

End Class
