<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCheckItem
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            For Each c As Control In Me.Controls
                RemoveHandler c.MouseDown, AddressOf ucCheckItem_MouseDown
            Next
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCheckItem))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblReissueID = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCheckNumber = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPartyName = New System.Windows.Forms.Label()
        Me.chkSelect = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.sc = New System.Windows.Forms.SplitContainer()
        Me.pbCheck = New System.Windows.Forms.PictureBox()
        Me.fgApprovals = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlHeader.SuspendLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        CType(Me.pbCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgApprovals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.White
        Me.pnlHeader.Controls.Add(Me.lblReissueID)
        Me.pnlHeader.Controls.Add(Me.lblStatus)
        Me.pnlHeader.Controls.Add(Me.Label5)
        Me.pnlHeader.Controls.Add(Me.lblCheckNumber)
        Me.pnlHeader.Controls.Add(Me.lblAddress)
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.lblPartyName)
        Me.pnlHeader.Controls.Add(Me.chkSelect)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.pic1)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(979, 21)
        Me.pnlHeader.TabIndex = 2
        '
        'lblReissueID
        '
        Me.lblReissueID.Location = New System.Drawing.Point(300, 4)
        Me.lblReissueID.Name = "lblReissueID"
        Me.lblReissueID.Size = New System.Drawing.Size(76, 13)
        Me.lblReissueID.TabIndex = 14
        Me.lblReissueID.Text = "RESISSUEID"
        Me.lblReissueID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReissueID.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(240, 4)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(60, 13)
        Me.lblStatus.TabIndex = 13
        Me.lblStatus.Text = "PENDING"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(105, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "11/22/2007"
        Me.Label5.Visible = False
        '
        'lblCheckNumber
        '
        Me.lblCheckNumber.Location = New System.Drawing.Point(170, 4)
        Me.lblCheckNumber.Name = "lblCheckNumber"
        Me.lblCheckNumber.Size = New System.Drawing.Size(70, 13)
        Me.lblCheckNumber.TabIndex = 11
        Me.lblCheckNumber.Text = "CHECK#"
        Me.lblCheckNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCheckNumber.Visible = False
        '
        'lblAddress
        '
        Me.lblAddress.AutoEllipsis = True
        Me.lblAddress.Location = New System.Drawing.Point(596, 4)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(280, 13)
        Me.lblAddress.TabIndex = 10
        Me.lblAddress.Text = "100 SAMPLE ST, ANYTOWN, FL 00000"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAddress.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(876, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "100000.00"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label3.Visible = False
        '
        'lblPartyName
        '
        Me.lblPartyName.AutoEllipsis = True
        Me.lblPartyName.Location = New System.Drawing.Point(376, 4)
        Me.lblPartyName.Name = "lblPartyName"
        Me.lblPartyName.Size = New System.Drawing.Size(220, 13)
        Me.lblPartyName.TabIndex = 8
        Me.lblPartyName.Text = "SAMPLE PAYEE NAME"
        Me.lblPartyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPartyName.Visible = False
        '
        'chkSelect
        '
        Me.chkSelect.AutoSize = True
        Me.chkSelect.Location = New System.Drawing.Point(23, 4)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(15, 14)
        Me.chkSelect.TabIndex = 7
        Me.chkSelect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "11/22/2007"
        Me.Label1.Visible = False
        '
        'pic1
        '
        Me.pic1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pic1.Image = CType(resources.GetObject("pic1.Image"), System.Drawing.Image)
        Me.pic1.InitialImage = CType(resources.GetObject("pic1.InitialImage"), System.Drawing.Image)
        Me.pic1.Location = New System.Drawing.Point(6, 5)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(11, 11)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic1.TabIndex = 5
        Me.pic1.TabStop = False
        '
        'sc
        '
        Me.sc.BackColor = System.Drawing.Color.AliceBlue
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.IsSplitterFixed = True
        Me.sc.Location = New System.Drawing.Point(0, 21)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.sc.Panel1.Controls.Add(Me.pbCheck)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.Controls.Add(Me.fgApprovals)
        Me.sc.Panel2.Controls.Add(Me.fg)
        Me.sc.Size = New System.Drawing.Size(979, 171)
        Me.sc.SplitterDistance = 60
        Me.sc.SplitterWidth = 1
        Me.sc.TabIndex = 3
        '
        'pbCheck
        '
        Me.pbCheck.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Checkbook_32
        Me.pbCheck.Location = New System.Drawing.Point(12, 3)
        Me.pbCheck.Name = "pbCheck"
        Me.pbCheck.Size = New System.Drawing.Size(35, 33)
        Me.pbCheck.TabIndex = 0
        Me.pbCheck.TabStop = False
        '
        'fgApprovals
        '
        Me.fgApprovals.AllowEditing = False
        Me.fgApprovals.ColumnInfo = "6,0,0,0,0,85,Columns:0{Width:245;Style:""TextAlign:LeftCenter;"";StyleFixed:""TextAl" &
    "ign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgApprovals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgApprovals.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgApprovals.ExtendLastCol = True
        Me.fgApprovals.Location = New System.Drawing.Point(0, 57)
        Me.fgApprovals.Name = "fgApprovals"
        Me.fgApprovals.Rows.DefaultSize = 17
        Me.fgApprovals.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.fgApprovals.Size = New System.Drawing.Size(918, 114)
        Me.fgApprovals.TabIndex = 2
        '
        'fg
        '
        Me.fg.ColumnInfo = "10,0,0,0,0,85,Columns:"
        Me.fg.Dock = System.Windows.Forms.DockStyle.Top
        Me.fg.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 17
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.fg.Size = New System.Drawing.Size(918, 57)
        Me.fg.TabIndex = 1
        '
        'ucCheckItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Controls.Add(Me.sc)
        Me.Controls.Add(Me.pnlHeader)
        Me.MinimumSize = New System.Drawing.Size(800, 21)
        Me.Name = "ucCheckItem"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.Size = New System.Drawing.Size(979, 193)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel2.ResumeLayout(False)
        Me.sc.ResumeLayout(False)
        CType(Me.pbCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgApprovals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents pic1 As System.Windows.Forms.PictureBox
    Private WithEvents sc As System.Windows.Forms.SplitContainer
    Private WithEvents chkSelect As System.Windows.Forms.CheckBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents lblAddress As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents lblPartyName As System.Windows.Forms.Label
    Private WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblCheckNumber As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblReissueID As System.Windows.Forms.Label
    Private WithEvents fgApprovals As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pbCheck As System.Windows.Forms.PictureBox
End Class
