<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPartyImage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPartyImage))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.scSubMainVertical = New System.Windows.Forms.SplitContainer()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New FENRIZA.Court.CourtControls.ucToolBar()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.pic2 = New System.Windows.Forms.PictureBox()
        Me.pic3 = New System.Windows.Forms.PictureBox()
        Me.pnlBase.SuspendLayout()
        Me.scSubMainVertical.Panel1.SuspendLayout()
        Me.scSubMainVertical.Panel2.SuspendLayout()
        Me.scSubMainVertical.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.scSubMainVertical)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(683, 401)
        Me.pnlBase.TabIndex = 0
        '
        'scSubMainVertical
        '
        Me.scSubMainVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scSubMainVertical.Location = New System.Drawing.Point(0, 0)
        Me.scSubMainVertical.Name = "scSubMainVertical"
        '
        'scSubMainVertical.Panel1
        '
        Me.scSubMainVertical.Panel1.Controls.Add(Me.fg)
        Me.scSubMainVertical.Panel1.Controls.Add(Me.utmMain)
        '
        'scSubMainVertical.Panel2
        '
        Me.scSubMainVertical.Panel2.Controls.Add(Me.pic1)
        Me.scSubMainVertical.Panel2.Controls.Add(Me.pic2)
        Me.scSubMainVertical.Panel2.Controls.Add(Me.pic3)
        Me.scSubMainVertical.Size = New System.Drawing.Size(683, 401)
        Me.scSubMainVertical.SplitterDistance = 310
        Me.scSubMainVertical.TabIndex = 13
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
        Me.fg.Location = New System.Drawing.Point(0, 28)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(310, 373)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 11
        '
        'utmMain
        '
        Me.utmMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(310, 28)
        Me.utmMain.TabIndex = 12
        '
        'pic1
        '
        Me.pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic1.Image = CType(resources.GetObject("pic1.Image"), System.Drawing.Image)
        Me.pic1.InitialImage = CType(resources.GetObject("pic1.InitialImage"), System.Drawing.Image)
        Me.pic1.Location = New System.Drawing.Point(16, 91)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(300, 225)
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
        Me.pic2.Location = New System.Drawing.Point(204, 14)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(150, 112)
        Me.pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic2.TabIndex = 9
        Me.pic2.TabStop = False
        '
        'pic3
        '
        Me.pic3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic3.Image = CType(resources.GetObject("pic3.Image"), System.Drawing.Image)
        Me.pic3.InitialImage = CType(resources.GetObject("pic3.InitialImage"), System.Drawing.Image)
        Me.pic3.Location = New System.Drawing.Point(204, 276)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(150, 112)
        Me.pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic3.TabIndex = 10
        Me.pic3.TabStop = False
        '
        'ucPartyImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucPartyImage"
        Me.Size = New System.Drawing.Size(683, 401)
        Me.pnlBase.ResumeLayout(False)
        Me.scSubMainVertical.Panel1.ResumeLayout(False)
        Me.scSubMainVertical.Panel2.ResumeLayout(False)
        Me.scSubMainVertical.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents scSubMainVertical As System.Windows.Forms.SplitContainer
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents utmMain As FENRIZA.Court.CourtControls.ucToolBar
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox

End Class
