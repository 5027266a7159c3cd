<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseDocketsControl
    Inherits DradaNo.FENRIZABaseCollectionUC


    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlImageControl = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlDocketTree = New System.Windows.Forms.Panel()
        Me.tvDocketCodes = New System.Windows.Forms.TreeView()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.pnlDockets = New System.Windows.Forms.Panel()
        Me.splVerticalMain = New System.Windows.Forms.Splitter()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.utcRightSide = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.pnlDocketTree.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        CType(Me.utcRightSide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcRightSide.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.pnlImageControl)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 22)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(308, 424)
        '
        'pnlImageControl
        '
        Me.pnlImageControl.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImageControl.Location = New System.Drawing.Point(0, 0)
        Me.pnlImageControl.Name = "pnlImageControl"
        Me.pnlImageControl.Size = New System.Drawing.Size(308, 424)
        Me.pnlImageControl.TabIndex = 2
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.pnlDocketTree)
        Me.UltraTabPageControl2.Controls.Add(Me.pnlData)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(308, 424)
        '
        'pnlDocketTree
        '
        Me.pnlDocketTree.Controls.Add(Me.tvDocketCodes)
        Me.pnlDocketTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDocketTree.Location = New System.Drawing.Point(0, 0)
        Me.pnlDocketTree.Name = "pnlDocketTree"
        Me.pnlDocketTree.Size = New System.Drawing.Size(308, 424)
        Me.pnlDocketTree.TabIndex = 1
        '
        'tvDocketCodes
        '
        Me.tvDocketCodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvDocketCodes.Location = New System.Drawing.Point(0, 0)
        Me.tvDocketCodes.Name = "tvDocketCodes"
        Me.tvDocketCodes.Size = New System.Drawing.Size(308, 424)
        Me.tvDocketCodes.TabIndex = 0
        '
        'pnlData
        '
        Me.pnlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlData.Location = New System.Drawing.Point(0, 0)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(308, 424)
        Me.pnlData.TabIndex = 0
        '
        'pnlDockets
        '
        Me.pnlDockets.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDockets.Location = New System.Drawing.Point(0, 0)
        Me.pnlDockets.Name = "pnlDockets"
        Me.pnlDockets.Size = New System.Drawing.Size(619, 447)
        Me.pnlDockets.TabIndex = 0
        '
        'splVerticalMain
        '
        Me.splVerticalMain.Location = New System.Drawing.Point(619, 0)
        Me.splVerticalMain.Name = "splVerticalMain"
        Me.splVerticalMain.Size = New System.Drawing.Size(3, 447)
        Me.splVerticalMain.TabIndex = 1
        Me.splVerticalMain.TabStop = False
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.utcRightSide)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(622, 0)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(310, 447)
        Me.pnlRight.TabIndex = 3
        '
        'utcRightSide
        '
        Me.utcRightSide.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcRightSide.Controls.Add(Me.UltraTabPageControl1)
        Me.utcRightSide.Controls.Add(Me.UltraTabPageControl2)
        Me.utcRightSide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcRightSide.Location = New System.Drawing.Point(0, 0)
        Me.utcRightSide.Name = "utcRightSide"
        Me.utcRightSide.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcRightSide.Size = New System.Drawing.Size(310, 447)
        Me.utcRightSide.TabIndex = 0
        UltraTab1.Key = "Image"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Image"
        UltraTab2.Key = "Data"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Data"
        Me.utcRightSide.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.utcRightSide.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(308, 424)
        '
        'ucCaseDocketsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClassType = GetType(FENRIZA.Court.Business.cCaseDockets)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.splVerticalMain)
        Me.Controls.Add(Me.pnlDockets)
        Me.Name = "ucCaseDocketsControl"
        Me.Size = New System.Drawing.Size(932, 447)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.pnlDocketTree.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        CType(Me.utcRightSide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcRightSide.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDockets As System.Windows.Forms.Panel
    Friend WithEvents splVerticalMain As System.Windows.Forms.Splitter
    Friend WithEvents pnlImageControl As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents utcRightSide As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents pnlDocketTree As System.Windows.Forms.Panel
    Friend WithEvents tvDocketCodes As System.Windows.Forms.TreeView
End Class
