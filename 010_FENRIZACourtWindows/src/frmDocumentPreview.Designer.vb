<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDocumentPreview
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
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("sign")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("print")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("sign")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("print")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocumentPreview))
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlViewer = New System.Windows.Forms.Panel()
        Me.viewer = New System.Windows.Forms.WebBrowser()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.pnlViewer.SuspendLayout()
        Me.SuspendLayout()
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.WindowsXPCommand
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.Text = "utmMain"
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance1.Image = My.Resources.Resources.Edit_Pen_16
        ButtonTool3.SharedProps.AppearancesSmall.Appearance = Appearance1
        ButtonTool3.SharedProps.Caption = "Sign Document"
        Appearance2.Image = My.Resources.Resources.Printer_16
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool4.SharedProps.Caption = "Print"
        ButtonTool4.SharedProps.Visible = False
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4})
        '
        '_frmDocumentPreview_Toolbars_Dock_Area_Left
        '
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 26)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left.Name = "_frmDocumentPreview_Toolbars_Dock_Area_Left"
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 710)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmDocumentPreview_Toolbars_Dock_Area_Right
        '
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(819, 26)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right.Name = "_frmDocumentPreview_Toolbars_Dock_Area_Right"
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 710)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmDocumentPreview_Toolbars_Dock_Area_Top
        '
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top.Name = "_frmDocumentPreview_Toolbars_Dock_Area_Top"
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(819, 26)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmDocumentPreview_Toolbars_Dock_Area_Bottom
        '
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 736)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom.Name = "_frmDocumentPreview_Toolbars_Dock_Area_Bottom"
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(819, 0)
        Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pnlViewer)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 26)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(819, 710)
        Me.Panel2.TabIndex = 6
        '
        'pnlViewer
        '
        Me.pnlViewer.BackColor = System.Drawing.Color.White
        Me.pnlViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlViewer.Controls.Add(Me.viewer)
        Me.pnlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlViewer.Location = New System.Drawing.Point(5, 5)
        Me.pnlViewer.Name = "pnlViewer"
        Me.pnlViewer.Size = New System.Drawing.Size(809, 700)
        Me.pnlViewer.TabIndex = 2
        '
        'viewer
        '
        Me.viewer.AllowNavigation = False
        Me.viewer.AllowWebBrowserDrop = False
        Me.viewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.viewer.Location = New System.Drawing.Point(0, 0)
        Me.viewer.MinimumSize = New System.Drawing.Size(20, 20)
        Me.viewer.Name = "viewer"
        Me.viewer.Size = New System.Drawing.Size(807, 698)
        Me.viewer.TabIndex = 0
        Me.viewer.Url = New System.Uri("http://google.com", System.UriKind.Absolute)
        Me.viewer.WebBrowserShortcutsEnabled = False
        '
        'frmDocumentPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(819, 736)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me._frmDocumentPreview_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmDocumentPreview_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmDocumentPreview_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmDocumentPreview_Toolbars_Dock_Area_Bottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmDocumentPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Document Preview"
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.pnlViewer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmDocumentPreview_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDocumentPreview_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDocumentPreview_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDocumentPreview_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents pnlViewer As System.Windows.Forms.Panel
    Private WithEvents viewer As System.Windows.Forms.WebBrowser
End Class
