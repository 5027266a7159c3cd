<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDocumentQueue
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
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("viewcase")
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("sign")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("viewcase")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("sign")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("signfromfile")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fromsignpad")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("signfromonfile")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("signfromfile")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fromsignpad")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("signfromonfile")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocumentQueue))
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlDocuments = New System.Windows.Forms.Panel()
        Me.scLeft = New System.Windows.Forms.SplitContainer()
        Me.sc = New System.Windows.Forms.SplitContainer()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.pnlDocuments.SuspendLayout()
        Me.scLeft.SuspendLayout()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.pnlDocuments)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(20, 1)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(313, 688)
        '
        'pnlDocuments
        '
        Me.pnlDocuments.AutoScroll = True
        Me.pnlDocuments.Controls.Add(Me.scLeft)
        Me.pnlDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDocuments.Location = New System.Drawing.Point(0, 0)
        Me.pnlDocuments.Name = "pnlDocuments"
        Me.pnlDocuments.Size = New System.Drawing.Size(313, 688)
        Me.pnlDocuments.TabIndex = 0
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
        Me.scLeft.Panel1.AutoScroll = True
        Me.scLeft.Panel1.BackColor = System.Drawing.Color.AliceBlue
        '
        'scLeft.Panel2
        '
        Me.scLeft.Panel2.AutoScroll = True
        Me.scLeft.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.scLeft.Size = New System.Drawing.Size(313, 688)
        Me.scLeft.SplitterDistance = 287
        Me.scLeft.TabIndex = 0
        '
        'sc
        '
        Me.sc.BackColor = System.Drawing.Color.AliceBlue
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.Location = New System.Drawing.Point(0, 26)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.sc.Panel1.Controls.Add(Me.UltraTabControl1)
        Me.sc.Panel1.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.sc.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.sc.Size = New System.Drawing.Size(916, 690)
        Me.sc.SplitterDistance = 338
        Me.sc.TabIndex = 0
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(4, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(334, 690)
        Me.UltraTabControl1.Style = CType(9, Infragistics.Win.UltraWinTabControl.UltraTabControlStyle)
        Me.UltraTabControl1.TabIndex = 0
        Me.UltraTabControl1.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.LeftTop
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackGradientStyle = CType(4, Infragistics.Win.GradientStyle)
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "False"
        Appearance3.FontData.Name = "Verdana"
        Appearance3.FontData.SizeInPoints = 10.0!
        UltraTab1.Appearance = Appearance3
        UltraTab1.FixedWidth = 150
        UltraTab1.Key = "warrants"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Process Actions"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(313, 688)
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.MdiMergeable = False
        Me.utmMain.Style = CType(5, Infragistics.Win.UltraWinToolbars.ToolbarStyle)
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        UltraToolbar2.Text = "utmMain"
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool9, PopupMenuTool4})
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar2})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Standard
        Appearance4.Image = My.Resources.Resources.Folder_Documents_16
        ButtonTool19.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool19.SharedPropsInternal.Caption = "View Case"
        ButtonTool19.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        PopupMenuTool1.Settings.ToolDisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance11.Image = My.Resources.Resources.Edit_Pen_16
        PopupMenuTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        PopupMenuTool1.SharedPropsInternal.Caption = "Sign Document"
        PopupMenuTool1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool1, ButtonTool16})
        Appearance7.Image = My.Resources.Resources.Folder_16
        ButtonTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool13.SharedPropsInternal.Caption = "From File"
        Appearance8.Image = My.Resources.Resources.Edit_Pen_16
        ButtonTool17.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        ButtonTool17.SharedPropsInternal.Caption = "From Sign Pad"
        Appearance5.Image = My.Resources.Resources.FolderEdit_16
        ButtonTool18.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool18.SharedPropsInternal.Caption = "Use Signature on File"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool19, PopupMenuTool1, ButtonTool13, ButtonTool17, ButtonTool18})
        '
        '_frmDocumentQueue_Toolbars_Dock_Area_Left
        '
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 26)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left.Name = "_frmDocumentQueue_Toolbars_Dock_Area_Left"
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 690)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmDocumentQueue_Toolbars_Dock_Area_Right
        '
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(916, 26)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right.Name = "_frmDocumentQueue_Toolbars_Dock_Area_Right"
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 690)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmDocumentQueue_Toolbars_Dock_Area_Top
        '
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top.Name = "_frmDocumentQueue_Toolbars_Dock_Area_Top"
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(916, 26)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmDocumentQueue_Toolbars_Dock_Area_Bottom
        '
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 716)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom.Name = "_frmDocumentQueue_Toolbars_Dock_Area_Bottom"
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(916, 0)
        Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'frmDocumentQueue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(916, 716)
        Me.Controls.Add(Me.sc)
        Me.Controls.Add(Me._frmDocumentQueue_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmDocumentQueue_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmDocumentQueue_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmDocumentQueue_Toolbars_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDocumentQueue"
        Me.Text = "Documents to Review/Sign"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.pnlDocuments.ResumeLayout(False)
        Me.scLeft.ResumeLayout(False)
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sc As System.Windows.Forms.SplitContainer
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlDocuments As System.Windows.Forms.Panel
    Friend WithEvents scLeft As System.Windows.Forms.SplitContainer
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmDocumentQueue_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDocumentQueue_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDocumentQueue_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDocumentQueue_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
End Class
