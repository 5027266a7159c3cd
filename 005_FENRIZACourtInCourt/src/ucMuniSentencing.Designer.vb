<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMuniSentencing
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMuniSentencing))
        Me.pnlViewer = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlImageSide = New System.Windows.Forms.Panel()
        Me.ugbImageControl = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlFlyout = New System.Windows.Forms.Panel()
        Me.UltraSplitter2 = New Infragistics.Win.Misc.UltraSplitter()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlSentencingSide = New System.Windows.Forms.Panel()
        Me.pnlDetails = New System.Windows.Forms.Panel()
        Me.UltraSplitter1 = New Infragistics.Win.Misc.UltraSplitter()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.ChargesPanel = New System.Windows.Forms.Panel()
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.flpChargeButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.CopySentencingButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.PasteSentencingButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnApplyCourtTypeTemplate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnJudgeTemplates = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnApplyAllTemplate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnRecommendation = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.chkLayout = New System.Windows.Forms.CheckBox()
        Me.pnlMain.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        Me.pnlImageSide.SuspendLayout()
        CType(Me.ugbImageControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbImageControl.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnlSentencingSide.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.ChargesPanel.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.flpChargeButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlViewer
        '
        Me.pnlViewer.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlViewer.Location = New System.Drawing.Point(0, 24)
        Me.pnlViewer.Name = "pnlViewer"
        Me.pnlViewer.Size = New System.Drawing.Size(658, 537)
        Me.pnlViewer.TabIndex = 0
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlRight)
        Me.pnlMain.Controls.Add(Me.UltraSplitter2)
        Me.pnlMain.Controls.Add(Me.pnlLeft)
        Me.pnlMain.Controls.Add(Me.UltraSplitter1)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1083, 700)
        Me.pnlMain.TabIndex = 0
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlImageSide)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(425, 139)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(658, 561)
        Me.pnlRight.TabIndex = 249
        '
        'pnlImageSide
        '
        Me.pnlImageSide.Controls.Add(Me.ugbImageControl)
        Me.pnlImageSide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImageSide.Location = New System.Drawing.Point(0, 0)
        Me.pnlImageSide.Name = "pnlImageSide"
        Me.pnlImageSide.Size = New System.Drawing.Size(658, 561)
        Me.pnlImageSide.TabIndex = 1
        '
        'ugbImageControl
        '
        Me.ugbImageControl.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Etched
        Me.ugbImageControl.Controls.Add(Me.pnlFlyout)
        Me.ugbImageControl.Controls.Add(Me.pnlViewer)
        Me.ugbImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.Gainsboro
        Appearance1.BackColor2 = System.Drawing.Color.DimGray
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.FontData.SizeInPoints = 13.0!
        Me.ugbImageControl.HeaderAppearance = Appearance1
        Me.ugbImageControl.Location = New System.Drawing.Point(0, 0)
        Me.ugbImageControl.Name = "ugbImageControl"
        Me.ugbImageControl.Size = New System.Drawing.Size(658, 561)
        Me.ugbImageControl.TabIndex = 1
        Me.ugbImageControl.Text = " "
        '
        'pnlFlyout
        '
        Me.pnlFlyout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFlyout.BackColor = System.Drawing.Color.Transparent
        Me.pnlFlyout.Location = New System.Drawing.Point(0, 0)
        Me.pnlFlyout.Name = "pnlFlyout"
        Me.pnlFlyout.Size = New System.Drawing.Size(656, 24)
        Me.pnlFlyout.TabIndex = 1
        '
        'UltraSplitter2
        '
        Appearance2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter2.Appearance = Appearance2
        Me.UltraSplitter2.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance3.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter2.ButtonAppearance = Appearance3
        Me.UltraSplitter2.Location = New System.Drawing.Point(415, 139)
        Me.UltraSplitter2.Name = "UltraSplitter2"
        Me.UltraSplitter2.RestoreExtent = 341
        Me.UltraSplitter2.Size = New System.Drawing.Size(10, 561)
        Me.UltraSplitter2.TabIndex = 248
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.pnlSentencingSide)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 139)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(415, 561)
        Me.pnlLeft.TabIndex = 247
        '
        'pnlSentencingSide
        '
        Me.pnlSentencingSide.Controls.Add(Me.pnlDetails)
        Me.pnlSentencingSide.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSentencingSide.Location = New System.Drawing.Point(0, 0)
        Me.pnlSentencingSide.Name = "pnlSentencingSide"
        Me.pnlSentencingSide.Size = New System.Drawing.Size(415, 561)
        Me.pnlSentencingSide.TabIndex = 0
        '
        'pnlDetails
        '
        Me.pnlDetails.AutoScroll = True
        Me.pnlDetails.AutoScrollMinSize = New System.Drawing.Size(0, 1063)
        Me.pnlDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetails.Location = New System.Drawing.Point(0, 0)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(415, 561)
        Me.pnlDetails.TabIndex = 0
        '
        'UltraSplitter1
        '
        Appearance4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter1.Appearance = Appearance4
        Me.UltraSplitter1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance11.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter1.ButtonAppearance = Appearance11
        Me.UltraSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraSplitter1.Location = New System.Drawing.Point(0, 129)
        Me.UltraSplitter1.Name = "UltraSplitter1"
        Me.UltraSplitter1.RestoreExtent = 129
        Me.UltraSplitter1.Size = New System.Drawing.Size(1083, 10)
        Me.UltraSplitter1.TabIndex = 246
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.ChargesPanel)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1083, 129)
        Me.pnlTop.TabIndex = 0
        '
        'ChargesPanel
        '
        Me.ChargesPanel.BackColor = System.Drawing.Color.AliceBlue
        Me.ChargesPanel.Controls.Add(Me.fgCharges)
        Me.ChargesPanel.Controls.Add(Me.Panel15)
        Me.ChargesPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChargesPanel.Location = New System.Drawing.Point(0, 0)
        Me.ChargesPanel.Name = "ChargesPanel"
        Me.ChargesPanel.Size = New System.Drawing.Size(1083, 129)
        Me.ChargesPanel.TabIndex = 2
        '
        'fgCharges
        '
        Me.fgCharges.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCharges.AutoGenerateColumns = False
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.fgCharges.Location = New System.Drawing.Point(0, 44)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.Count = 13
        Me.fgCharges.Rows.DefaultSize = 20
        Me.fgCharges.Rows.MinSize = 30
        Me.fgCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgCharges.Size = New System.Drawing.Size(1083, 85)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 11
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.flpChargeButtons)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel15.Location = New System.Drawing.Point(0, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(1083, 44)
        Me.Panel15.TabIndex = 12
        '
        'flpChargeButtons
        '
        Me.flpChargeButtons.BackColor = System.Drawing.Color.Gainsboro
        Me.flpChargeButtons.Controls.Add(Me.CopySentencingButton)
        Me.flpChargeButtons.Controls.Add(Me.PasteSentencingButton)
        Me.flpChargeButtons.Controls.Add(Me.btnApplyCourtTypeTemplate)
        Me.flpChargeButtons.Controls.Add(Me.btnJudgeTemplates)
        Me.flpChargeButtons.Controls.Add(Me.btnApplyAllTemplate)
        Me.flpChargeButtons.Controls.Add(Me.btnRecommendation)
        Me.flpChargeButtons.Controls.Add(Me.chkLayout)
        Me.flpChargeButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpChargeButtons.Location = New System.Drawing.Point(0, 0)
        Me.flpChargeButtons.Name = "flpChargeButtons"
        Me.flpChargeButtons.Size = New System.Drawing.Size(1083, 44)
        Me.flpChargeButtons.TabIndex = 0
        '
        'CopySentencingButton
        '
        Me.CopySentencingButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.CopySentencingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.CopySentencingButton.ForeColor = System.Drawing.Color.Black
        Me.CopySentencingButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.CopySentencingButton.Location = New System.Drawing.Point(3, 3)
        Me.CopySentencingButton.Name = "CopySentencingButton"
        Me.CopySentencingButton.Size = New System.Drawing.Size(100, 38)
        Me.CopySentencingButton.TabIndex = 223
        Me.CopySentencingButton.Tag = "False"
        Me.CopySentencingButton.Text = "COPY"
        '
        'PasteSentencingButton
        '
        Me.PasteSentencingButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.PasteSentencingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.PasteSentencingButton.ForeColor = System.Drawing.Color.Black
        Me.PasteSentencingButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.PasteSentencingButton.Location = New System.Drawing.Point(109, 3)
        Me.PasteSentencingButton.Name = "PasteSentencingButton"
        Me.PasteSentencingButton.Size = New System.Drawing.Size(100, 38)
        Me.PasteSentencingButton.TabIndex = 224
        Me.PasteSentencingButton.Tag = "False"
        Me.PasteSentencingButton.Text = "PASTE"
        '
        'btnApplyCourtTypeTemplate
        '
        Me.btnApplyCourtTypeTemplate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnApplyCourtTypeTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnApplyCourtTypeTemplate.ForeColor = System.Drawing.Color.Black
        Me.btnApplyCourtTypeTemplate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnApplyCourtTypeTemplate.Location = New System.Drawing.Point(215, 3)
        Me.btnApplyCourtTypeTemplate.Name = "btnApplyCourtTypeTemplate"
        Me.btnApplyCourtTypeTemplate.Size = New System.Drawing.Size(136, 38)
        Me.btnApplyCourtTypeTemplate.TabIndex = 225
        Me.btnApplyCourtTypeTemplate.Tag = "False"
        Me.btnApplyCourtTypeTemplate.Text = "{0} TEMPLATES"
        '
        'btnJudgeTemplates
        '
        Me.btnJudgeTemplates.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnJudgeTemplates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnJudgeTemplates.ForeColor = System.Drawing.Color.Black
        Me.btnJudgeTemplates.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnJudgeTemplates.Location = New System.Drawing.Point(357, 3)
        Me.btnJudgeTemplates.Name = "btnJudgeTemplates"
        Me.btnJudgeTemplates.Size = New System.Drawing.Size(136, 38)
        Me.btnJudgeTemplates.TabIndex = 226
        Me.btnJudgeTemplates.Tag = "False"
        Me.btnJudgeTemplates.Text = "JUDGE TEMPLATES"
        '
        'btnApplyAllTemplate
        '
        Me.btnApplyAllTemplate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnApplyAllTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnApplyAllTemplate.ForeColor = System.Drawing.Color.Black
        Me.btnApplyAllTemplate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnApplyAllTemplate.Location = New System.Drawing.Point(499, 3)
        Me.btnApplyAllTemplate.Name = "btnApplyAllTemplate"
        Me.btnApplyAllTemplate.Size = New System.Drawing.Size(136, 38)
        Me.btnApplyAllTemplate.TabIndex = 227
        Me.btnApplyAllTemplate.Tag = "False"
        Me.btnApplyAllTemplate.Text = "ALL TEMPLATES"
        '
        'btnRecommendation
        '
        Me.btnRecommendation.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRecommendation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnRecommendation.ForeColor = System.Drawing.Color.Black
        Me.btnRecommendation.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRecommendation.Location = New System.Drawing.Point(641, 3)
        Me.btnRecommendation.Name = "btnRecommendation"
        Me.btnRecommendation.Size = New System.Drawing.Size(133, 38)
        Me.btnRecommendation.TabIndex = 228
        Me.btnRecommendation.Tag = "False"
        Me.btnRecommendation.Text = "RECOMMENDATION"
        '
        'chkLayout
        '
        Me.chkLayout.AutoSize = True
        Me.chkLayout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLayout.Location = New System.Drawing.Point(780, 3)
        Me.chkLayout.Name = "chkLayout"
        Me.chkLayout.Padding = New System.Windows.Forms.Padding(10, 10, 0, 0)
        Me.chkLayout.Size = New System.Drawing.Size(119, 30)
        Me.chkLayout.TabIndex = 229
        Me.chkLayout.Text = "Image On Left"
        Me.chkLayout.UseVisualStyleBackColor = True
        '
        'ucMuniSentencing
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucMuniSentencing"
        Me.Size = New System.Drawing.Size(1083, 700)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlImageSide.ResumeLayout(False)
        CType(Me.ugbImageControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbImageControl.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlSentencingSide.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.ChargesPanel.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.flpChargeButtons.ResumeLayout(False)
        Me.flpChargeButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents ChargesPanel As System.Windows.Forms.Panel
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents flpChargeButtons As System.Windows.Forms.FlowLayoutPanel
    Private WithEvents CopySentencingButton As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents PasteSentencingButton As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnApplyCourtTypeTemplate As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnApplyAllTemplate As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnRecommendation As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents pnlImageSide As System.Windows.Forms.Panel
    Friend WithEvents pnlSentencingSide As System.Windows.Forms.Panel
    Friend WithEvents pnlViewer As System.Windows.Forms.Panel
    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents chkLayout As System.Windows.Forms.CheckBox
    Friend WithEvents pnlFlyout As System.Windows.Forms.Panel
    Private WithEvents btnJudgeTemplates As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents UltraSplitter2 As Infragistics.Win.Misc.UltraSplitter
    Private WithEvents UltraSplitter1 As Infragistics.Win.Misc.UltraSplitter
    Private WithEvents ugbImageControl As Infragistics.Win.Misc.UltraGroupBox
End Class
