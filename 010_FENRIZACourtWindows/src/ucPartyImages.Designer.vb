<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPartyImages
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ClearControl()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPartyImages))
        Me.scImages = New System.Windows.Forms.SplitContainer
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlPanel2Base = New System.Windows.Forms.Panel
        Me.scSubMainVertical = New System.Windows.Forms.SplitContainer
        Me.fgDoc = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.utmMain = New FENRIZA.Court.CourtControls.ucToolBar
        Me.pic1 = New System.Windows.Forms.PictureBox
        Me.pic2 = New System.Windows.Forms.PictureBox
        Me.pic3 = New System.Windows.Forms.PictureBox
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblMugshots = New System.Windows.Forms.Label
        Me.scImages.Panel1.SuspendLayout()
        Me.scImages.Panel2.SuspendLayout()
        Me.scImages.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPanel2Base.SuspendLayout()
        Me.scSubMainVertical.Panel1.SuspendLayout()
        Me.scSubMainVertical.Panel2.SuspendLayout()
        Me.scSubMainVertical.SuspendLayout()
        CType(Me.fgDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'scImages
        '
        Me.scImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scImages.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scImages.Location = New System.Drawing.Point(0, 0)
        Me.scImages.Name = "scImages"
        Me.scImages.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scImages.Panel1
        '
        Me.scImages.Panel1.Controls.Add(Me.fg)
        '
        'scImages.Panel2
        '
        Me.scImages.Panel2.AutoScroll = True
        Me.scImages.Panel2.Controls.Add(Me.pnlPanel2Base)
        Me.scImages.Panel2.Controls.Add(Me.pnlHeader)
        Me.scImages.Size = New System.Drawing.Size(588, 533)
        Me.scImages.SplitterDistance = 185
        Me.scImages.TabIndex = 11
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 13
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(588, 185)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 5
        '
        'pnlPanel2Base
        '
        Me.pnlPanel2Base.Controls.Add(Me.scSubMainVertical)
        Me.pnlPanel2Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel2Base.Location = New System.Drawing.Point(0, 23)
        Me.pnlPanel2Base.Name = "pnlPanel2Base"
        Me.pnlPanel2Base.Size = New System.Drawing.Size(588, 321)
        Me.pnlPanel2Base.TabIndex = 11
        '
        'scSubMainVertical
        '
        Me.scSubMainVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scSubMainVertical.Location = New System.Drawing.Point(0, 0)
        Me.scSubMainVertical.Name = "scSubMainVertical"
        '
        'scSubMainVertical.Panel1
        '
        Me.scSubMainVertical.Panel1.Controls.Add(Me.fgDoc)
        Me.scSubMainVertical.Panel1.Controls.Add(Me.utmMain)
        '
        'scSubMainVertical.Panel2
        '
        Me.scSubMainVertical.Panel2.Controls.Add(Me.pic1)
        Me.scSubMainVertical.Panel2.Controls.Add(Me.pic2)
        Me.scSubMainVertical.Panel2.Controls.Add(Me.pic3)
        Me.scSubMainVertical.Size = New System.Drawing.Size(588, 321)
        Me.scSubMainVertical.SplitterDistance = 199
        Me.scSubMainVertical.TabIndex = 12
        '
        'fgDoc
        '
        Me.fgDoc.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDoc.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgDoc.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDoc.BackColor = System.Drawing.Color.AliceBlue
        Me.fgDoc.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDoc.ColumnInfo = resources.GetString("fgDoc.ColumnInfo")
        Me.fgDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDoc.ExtendLastCol = True
        Me.fgDoc.Location = New System.Drawing.Point(0, 28)
        Me.fgDoc.Name = "fgDoc"
        Me.fgDoc.Rows.Count = 13
        Me.fgDoc.Rows.DefaultSize = 17
        Me.fgDoc.Rows.MinSize = 20
        Me.fgDoc.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDoc.Size = New System.Drawing.Size(199, 293)
        Me.fgDoc.StyleInfo = resources.GetString("fgDoc.StyleInfo")
        Me.fgDoc.TabIndex = 11
        '
        'utmMain
        '
        Me.utmMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(199, 28)
        Me.utmMain.TabIndex = 12
        '
        'pic1
        '
        Me.pic1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic1.Image = CType(resources.GetObject("pic1.Image"), System.Drawing.Image)
        Me.pic1.InitialImage = CType(resources.GetObject("pic1.InitialImage"), System.Drawing.Image)
        Me.pic1.Location = New System.Drawing.Point(16, 6)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(262, 312)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic1.TabIndex = 8
        Me.pic1.TabStop = False
        '
        'pic2
        '
        Me.pic2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic2.Image = CType(resources.GetObject("pic2.Image"), System.Drawing.Image)
        Me.pic2.InitialImage = CType(resources.GetObject("pic2.InitialImage"), System.Drawing.Image)
        Me.pic2.Location = New System.Drawing.Point(220, 6)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(150, 150)
        Me.pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic2.TabIndex = 9
        Me.pic2.TabStop = False
        '
        'pic3
        '
        Me.pic3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic3.Image = CType(resources.GetObject("pic3.Image"), System.Drawing.Image)
        Me.pic3.InitialImage = CType(resources.GetObject("pic3.InitialImage"), System.Drawing.Image)
        Me.pic3.Location = New System.Drawing.Point(220, 168)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(150, 150)
        Me.pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic3.TabIndex = 10
        Me.pic3.TabStop = False
        '
        'pnlHeader
        '
        Me.pnlHeader.BackgroundImage = My.Resources.Resources.gridPartiesHeader
        Me.pnlHeader.Controls.Add(Me.lblMugshots)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(588, 23)
        Me.pnlHeader.TabIndex = 7
        '
        'lblMugshots
        '
        Me.lblMugshots.AutoSize = True
        Me.lblMugshots.BackColor = System.Drawing.Color.Transparent
        Me.lblMugshots.Location = New System.Drawing.Point(4, 5)
        Me.lblMugshots.Name = "lblMugshots"
        Me.lblMugshots.Size = New System.Drawing.Size(72, 13)
        Me.lblMugshots.TabIndex = 0
        Me.lblMugshots.Text = "Party Pictures"
        '
        'ucPartyImages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.scImages)
        Me.Name = "ucPartyImages"
        Me.Size = New System.Drawing.Size(588, 533)
        Me.scImages.Panel1.ResumeLayout(False)
        Me.scImages.Panel2.ResumeLayout(False)
        Me.scImages.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPanel2Base.ResumeLayout(False)
        Me.scSubMainVertical.Panel1.ResumeLayout(False)
        Me.scSubMainVertical.Panel2.ResumeLayout(False)
        Me.scSubMainVertical.ResumeLayout(False)
        CType(Me.fgDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblMugshots As System.Windows.Forms.Label
    Friend WithEvents scImages As System.Windows.Forms.SplitContainer
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlPanel2Base As System.Windows.Forms.Panel
    Friend WithEvents fgDoc As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents scSubMainVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents utmMain As CourtControls.ucToolBar

End Class
