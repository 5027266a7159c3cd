<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucImage
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim tbImage As New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbImage")
        Dim ccImagesRoot As New Infragistics.Win.UltraWinToolbars.ComboBoxTool("ccImages")
        Dim ccImagesInst As New Infragistics.Win.UltraWinToolbars.ComboBoxTool("ccImages")
        Dim firstRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("first")
        Dim firstInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("first")
        Dim previousRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("previous")
        Dim previousInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("previous")
        Dim nextRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("next")
        Dim nextInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("next")
        Dim lastRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("last")
        Dim lastInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("last")
        Dim fitwidthRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("fitwidth")
        Dim fitwidthInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("fitwidth")
        Dim fitheightRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("fitheight")
        Dim fitheightInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("fitheight")
        Dim printRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("print")
        Dim printInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("print")
        Dim scanRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("scan")
        Dim scanInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("scan")
        Dim importRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("import")
        Dim importInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("import")
        Dim deletepageRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("deletepage")
        Dim deletepageInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("deletepage")
        Dim vieworiginalRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("vieworiginal")
        Dim vieworiginalInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("vieworiginal")
        Dim redactRoot As New Infragistics.Win.UltraWinToolbars.ButtonTool("redact")
        Dim redactInst As New Infragistics.Win.UltraWinToolbars.ButtonTool("redact")
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.pnlView = New System.Windows.Forms.Panel()
        Me.IXView = New Drarivan.ImagXpressSdk.ImageXView(Me.components)
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlView.SuspendLayout()
        Me.SuspendLayout()
        '
        'utmMain
        '
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        tbImage.DockedColumn = 0
        tbImage.DockedRow = 0
        tbImage.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ccImagesInst, firstInst, previousInst, nextInst, lastInst, fitwidthInst, fitheightInst, printInst, scanInst, importInst, deletepageInst, vieworiginalInst, redactInst})
        tbImage.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        tbImage.Text = "tbImage"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {tbImage})
        ccImagesRoot.SharedPropsInternal.Caption = "Document"
        firstRoot.SharedPropsInternal.Caption = "First Page"
        previousRoot.SharedPropsInternal.Caption = "Previous Page"
        nextRoot.SharedPropsInternal.Caption = "Next Page"
        lastRoot.SharedPropsInternal.Caption = "Last Page"
        fitwidthRoot.SharedPropsInternal.Caption = "Fit Width"
        fitheightRoot.SharedPropsInternal.Caption = "Fit Height"
        printRoot.SharedPropsInternal.Caption = "Print"
        scanRoot.SharedPropsInternal.Caption = "Scan"
        importRoot.SharedPropsInternal.Caption = "Import"
        deletepageRoot.SharedPropsInternal.Caption = "Delete Page"
        vieworiginalRoot.SharedPropsInternal.Caption = "View Original"
        redactRoot.SharedPropsInternal.Caption = "Redact"
        ccImagesRoot.SharedPropsInternal.Visible = False
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ccImagesRoot, firstRoot, previousRoot, nextRoot, lastRoot, fitwidthRoot, fitheightRoot, printRoot, scanRoot, importRoot, deletepageRoot, vieworiginalRoot, redactRoot})
        '
        'pnlView
        '
        Me.pnlView.Controls.Add(Me.lblMessage)
        Me.pnlView.Controls.Add(Me.IXView)
        Me.pnlView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlView.Name = "pnlView"
        '
        'IXView
        '
        Me.IXView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IXView.Name = "IXView"
        Me.IXView.Workspace = Me.IXXP
        '
        'lblMessage
        '
        Me.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMessage.Visible = False
        '
        'lblPosition
        '
        Me.lblPosition.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(400, 18)
        Me.lblPosition.Text = "0 of 0"
        Me.lblPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucImage
        '
        Me.Controls.Add(Me.pnlView)
        Me.Controls.Add(Me.lblPosition)
        Me.Name = "ucImage"
        Me.Size = New System.Drawing.Size(400, 500)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlView.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Public WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents pnlView As System.Windows.Forms.Panel
    Public WithEvents IXView As Drarivan.ImagXpressSdk.ImageXView
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents IXXP As Drarivan.ImagXpressSdk.ImagXpress
End Class
