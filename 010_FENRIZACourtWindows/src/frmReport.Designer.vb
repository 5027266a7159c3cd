<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UltraToolbar8 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbSignature")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnSelectAll")
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("menuSignature")
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("remotesignature")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnFinalize")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPrint")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEdit")
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("menuSignature")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnFinalize")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPrint")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnSelectAll")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnEdit")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool8 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("remotesignature")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
        Me.crViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.fgDocuments = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2_Fill_Panel = New System.Windows.Forms.Panel()
        Me.pnlLoading = New System.Windows.Forms.Panel()
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.wb = New System.Windows.Forms.WebBrowser()
        Me._Panel2_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Panel2_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Panel2_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._Panel2_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.fgDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2_Fill_Panel.SuspendLayout()
        Me.pnlLoading.SuspendLayout()
        Me.SuspendLayout()
        '
        'crViewer
        '
        Me.crViewer.ActiveViewIndex = -1
        Me.crViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crViewer.DisplayGroupTree = False
        Me.crViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crViewer.Location = New System.Drawing.Point(0, 0)
        Me.crViewer.Name = "crViewer"
        Me.crViewer.SelectionFormula = ""
        Me.crViewer.Size = New System.Drawing.Size(852, 484)
        Me.crViewer.TabIndex = 0
        Me.crViewer.ViewTimeSelectionFormula = ""
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me.SplitContainer1.Panel2
        Me.utmMain.MdiMergeable = False
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar8.DockedColumn = 0
        UltraToolbar8.DockedRow = 0
        UltraToolbar8.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, PopupMenuTool6, PopupMenuTool7, ButtonTool2, ButtonTool3, ButtonTool4})
        UltraToolbar8.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar8.Text = "utbSignature"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar8})
        Appearance8.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Edit_Pen_32
        PopupMenuTool5.SharedPropsInternal.AppearancesLarge.Appearance = Appearance8
        Appearance7.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Edit_Pen_16
        PopupMenuTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        PopupMenuTool5.SharedPropsInternal.Caption = "Signatures"
        PopupMenuTool5.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        PopupMenuTool5.SharedPropsInternal.ToolTipText = "Signature Management"
        Appearance9.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Check_32
        ButtonTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9
        Appearance10.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Check_16
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10
        ButtonTool7.SharedPropsInternal.Caption = "Finalize Selected"
        ButtonTool7.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance11.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Printer_32
        ButtonTool5.SharedPropsInternal.AppearancesLarge.Appearance = Appearance11
        Appearance12.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Printer_16
        ButtonTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        ButtonTool5.SharedPropsInternal.Caption = "Print Selected"
        ButtonTool5.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool8.SharedPropsInternal.Caption = "Select All"
        ButtonTool8.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.TextOnlyAlways
        Appearance17.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Edit_16
        ButtonTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool6.SharedPropsInternal.Caption = "Edit Fields"
        ButtonTool6.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance6.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Contact_2_Check
        PopupMenuTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        PopupMenuTool8.SharedPropsInternal.Caption = "Remote Signature"
        PopupMenuTool8.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        PopupMenuTool8.SharedPropsInternal.ToolTipText = "Remote Signature"
        PopupMenuTool8.SharedPropsInternal.Visible = False
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool5, ButtonTool7, ButtonTool5, ButtonTool8, ButtonTool6, PopupMenuTool8})
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.fgDocuments)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2_Fill_Panel)
        Me.SplitContainer1.Panel2.Controls.Add(Me._Panel2_Toolbars_Dock_Area_Left)
        Me.SplitContainer1.Panel2.Controls.Add(Me._Panel2_Toolbars_Dock_Area_Right)
        Me.SplitContainer1.Panel2.Controls.Add(Me._Panel2_Toolbars_Dock_Area_Bottom)
        Me.SplitContainer1.Panel2.Controls.Add(Me._Panel2_Toolbars_Dock_Area_Top)
        Me.SplitContainer1.Size = New System.Drawing.Size(852, 601)
        Me.SplitContainer1.SplitterDistance = 85
        Me.SplitContainer1.TabIndex = 5
        '
        'fgDocuments
        '
        Me.fgDocuments.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDocuments.AllowEditing = False
        Me.fgDocuments.AllowFiltering = True
        Me.fgDocuments.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDocuments.ColumnInfo = resources.GetString("fgDocuments.ColumnInfo")
        Me.fgDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDocuments.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgDocuments.ExtendLastCol = True
        Me.fgDocuments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgDocuments.Location = New System.Drawing.Point(0, 0)
        Me.fgDocuments.Name = "fgDocuments"
        Me.fgDocuments.Rows.Count = 1
        Me.fgDocuments.Rows.DefaultSize = 19
        Me.fgDocuments.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgDocuments.Size = New System.Drawing.Size(852, 85)
        Me.fgDocuments.StyleInfo = resources.GetString("fgDocuments.StyleInfo")
        Me.fgDocuments.TabIndex = 5
        '
        'Panel2_Fill_Panel
        '
        Me.Panel2_Fill_Panel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2_Fill_Panel.Controls.Add(Me.pnlLoading)
        Me.Panel2_Fill_Panel.Controls.Add(Me.crViewer)
        Me.Panel2_Fill_Panel.Controls.Add(Me.wb)
        Me.Panel2_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.Panel2_Fill_Panel.Name = "Panel2_Fill_Panel"
        Me.Panel2_Fill_Panel.Size = New System.Drawing.Size(852, 484)
        Me.Panel2_Fill_Panel.TabIndex = 0
        '
        'pnlLoading
        '
        Me.pnlLoading.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlLoading.Controls.Add(Me.lblLoading)
        Me.pnlLoading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoading.Location = New System.Drawing.Point(0, 0)
        Me.pnlLoading.Name = "pnlLoading"
        Me.pnlLoading.Size = New System.Drawing.Size(852, 484)
        Me.pnlLoading.TabIndex = 3
        '
        'lblLoading
        '
        Me.lblLoading.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLoading.BackColor = System.Drawing.Color.AliceBlue
        Me.lblLoading.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.ForeColor = System.Drawing.Color.DarkGray
        Me.lblLoading.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.flash_progress
        Me.lblLoading.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLoading.Location = New System.Drawing.Point(8, 140)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(837, 41)
        Me.lblLoading.TabIndex = 1
        Me.lblLoading.Text = "Loading Report"
        Me.lblLoading.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'wb
        '
        Me.wb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wb.Location = New System.Drawing.Point(0, 0)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.Size = New System.Drawing.Size(852, 484)
        Me.wb.TabIndex = 1
        Me.wb.WebBrowserShortcutsEnabled = False
        '
        '_Panel2_Toolbars_Dock_Area_Left
        '
        Me._Panel2_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel2_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel2_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._Panel2_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel2_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._Panel2_Toolbars_Dock_Area_Left.Name = "_Panel2_Toolbars_Dock_Area_Left"
        Me._Panel2_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 484)
        Me._Panel2_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_Panel2_Toolbars_Dock_Area_Right
        '
        Me._Panel2_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel2_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel2_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._Panel2_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel2_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(852, 28)
        Me._Panel2_Toolbars_Dock_Area_Right.Name = "_Panel2_Toolbars_Dock_Area_Right"
        Me._Panel2_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 484)
        Me._Panel2_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_Panel2_Toolbars_Dock_Area_Top
        '
        Me._Panel2_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel2_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel2_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._Panel2_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel2_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._Panel2_Toolbars_Dock_Area_Top.Name = "_Panel2_Toolbars_Dock_Area_Top"
        Me._Panel2_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(852, 28)
        Me._Panel2_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_Panel2_Toolbars_Dock_Area_Bottom
        '
        Me._Panel2_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._Panel2_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._Panel2_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._Panel2_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Panel2_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 512)
        Me._Panel2_Toolbars_Dock_Area_Bottom.Name = "_Panel2_Toolbars_Dock_Area_Bottom"
        Me._Panel2_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(852, 0)
        Me._Panel2_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'frmReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(852, 601)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReport"
        Me.Text = "View Report"
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.fgDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2_Fill_Panel.ResumeLayout(False)
        Me.pnlLoading.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _Panel2_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel2_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel2_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _Panel2_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents fgDocuments As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents pnlLoading As System.Windows.Forms.Panel
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Private WithEvents crViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer

End Class
