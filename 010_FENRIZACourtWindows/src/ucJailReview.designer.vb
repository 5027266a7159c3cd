<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucJailReview
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucJailReview))
        Me.pnlInitial = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlSummary = New System.Windows.Forms.Panel()
        Me.lblSubmittedBy = New System.Windows.Forms.Label()
        Me.lblRejectedDate = New System.Windows.Forms.Label()
        Me.lblAcceptedDate = New System.Windows.Forms.Label()
        Me.lblPaymentType = New System.Windows.Forms.Label()
        Me.lblCaseType = New System.Windows.Forms.Label()
        Me.lblCourtType = New System.Windows.Forms.Label()
        Me.lblSubmissionDate = New System.Windows.Forms.Label()
        Me.chkPaymentWaiver = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblFileDate = New System.Windows.Forms.Label()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.scParties = New System.Windows.Forms.SplitContainer()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlSearchResults = New System.Windows.Forms.Panel()
        Me.fgDetail = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlSentencing = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.fgDocs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.browser = New System.Windows.Forms.WebBrowser()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.lblInstruction = New System.Windows.Forms.Label()
        Me.lblPending = New System.Windows.Forms.Label()
        Me.pnlInitial.SuspendLayout()
        Me.pnlSummary.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.scParties.Panel1.SuspendLayout()
        Me.scParties.Panel2.SuspendLayout()
        Me.scParties.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSentencing.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.fgDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlInitial
        '
        Me.pnlInitial.Controls.Add(Me.pnlSummary)
        Me.pnlInitial.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlInitial.Name = "pnlInitial"
        Me.pnlInitial.Size = New System.Drawing.Size(976, 577)
        '
        'pnlSummary
        '
        Me.pnlSummary.BackColor = System.Drawing.Color.Transparent
        Me.pnlSummary.Controls.Add(Me.lblSubmittedBy)
        Me.pnlSummary.Controls.Add(Me.lblRejectedDate)
        Me.pnlSummary.Controls.Add(Me.lblAcceptedDate)
        Me.pnlSummary.Controls.Add(Me.lblPaymentType)
        Me.pnlSummary.Controls.Add(Me.lblCaseType)
        Me.pnlSummary.Controls.Add(Me.lblCourtType)
        Me.pnlSummary.Controls.Add(Me.lblSubmissionDate)
        Me.pnlSummary.Controls.Add(Me.chkPaymentWaiver)
        Me.pnlSummary.Controls.Add(Me.PictureBox2)
        Me.pnlSummary.Controls.Add(Me.Label7)
        Me.pnlSummary.Controls.Add(Me.Label6)
        Me.pnlSummary.Controls.Add(Me.PictureBox1)
        Me.pnlSummary.Controls.Add(Me.Label29)
        Me.pnlSummary.Controls.Add(Me.Label5)
        Me.pnlSummary.Controls.Add(Me.Label3)
        Me.pnlSummary.Controls.Add(Me.Label2)
        Me.pnlSummary.Controls.Add(Me.Label1)
        Me.pnlSummary.Controls.Add(Me.Label4)
        Me.pnlSummary.Controls.Add(Me.lblFileDate)
        Me.pnlSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSummary.Location = New System.Drawing.Point(0, 0)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(976, 577)
        Me.pnlSummary.TabIndex = 0
        '
        'lblSubmittedBy
        '
        Me.lblSubmittedBy.AutoSize = True
        Me.lblSubmittedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubmittedBy.Location = New System.Drawing.Point(400, 78)
        Me.lblSubmittedBy.Name = "lblSubmittedBy"
        Me.lblSubmittedBy.Size = New System.Drawing.Size(11, 13)
        Me.lblSubmittedBy.TabIndex = 112
        Me.lblSubmittedBy.Text = " "
        '
        'lblRejectedDate
        '
        Me.lblRejectedDate.AutoSize = True
        Me.lblRejectedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRejectedDate.Location = New System.Drawing.Point(400, 55)
        Me.lblRejectedDate.Name = "lblRejectedDate"
        Me.lblRejectedDate.Size = New System.Drawing.Size(11, 13)
        Me.lblRejectedDate.TabIndex = 111
        Me.lblRejectedDate.Text = " "
        '
        'lblAcceptedDate
        '
        Me.lblAcceptedDate.AutoSize = True
        Me.lblAcceptedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcceptedDate.Location = New System.Drawing.Point(400, 33)
        Me.lblAcceptedDate.Name = "lblAcceptedDate"
        Me.lblAcceptedDate.Size = New System.Drawing.Size(11, 13)
        Me.lblAcceptedDate.TabIndex = 110
        Me.lblAcceptedDate.Text = " "
        '
        'lblPaymentType
        '
        Me.lblPaymentType.AutoSize = True
        Me.lblPaymentType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentType.Location = New System.Drawing.Point(121, 153)
        Me.lblPaymentType.Name = "lblPaymentType"
        Me.lblPaymentType.Size = New System.Drawing.Size(11, 13)
        Me.lblPaymentType.TabIndex = 109
        Me.lblPaymentType.Text = " "
        '
        'lblCaseType
        '
        Me.lblCaseType.AutoSize = True
        Me.lblCaseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseType.Location = New System.Drawing.Point(121, 78)
        Me.lblCaseType.Name = "lblCaseType"
        Me.lblCaseType.Size = New System.Drawing.Size(11, 13)
        Me.lblCaseType.TabIndex = 108
        Me.lblCaseType.Text = " "
        '
        'lblCourtType
        '
        Me.lblCourtType.AutoSize = True
        Me.lblCourtType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCourtType.Location = New System.Drawing.Point(121, 55)
        Me.lblCourtType.Name = "lblCourtType"
        Me.lblCourtType.Size = New System.Drawing.Size(11, 13)
        Me.lblCourtType.TabIndex = 107
        Me.lblCourtType.Text = " "
        '
        'lblSubmissionDate
        '
        Me.lblSubmissionDate.AutoSize = True
        Me.lblSubmissionDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubmissionDate.Location = New System.Drawing.Point(121, 33)
        Me.lblSubmissionDate.Name = "lblSubmissionDate"
        Me.lblSubmissionDate.Size = New System.Drawing.Size(11, 13)
        Me.lblSubmissionDate.TabIndex = 106
        Me.lblSubmissionDate.Text = " "
        '
        'chkPaymentWaiver
        '
        Me.chkPaymentWaiver.AutoSize = True
        Me.chkPaymentWaiver.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPaymentWaiver.Enabled = False
        Me.chkPaymentWaiver.Location = New System.Drawing.Point(295, 153)
        Me.chkPaymentWaiver.Name = "chkPaymentWaiver"
        Me.chkPaymentWaiver.Size = New System.Drawing.Size(115, 17)
        Me.chkPaymentWaiver.TabIndex = 105
        Me.chkPaymentWaiver.Text = "Waiver Requested"
        Me.chkPaymentWaiver.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.blue_line
        Me.PictureBox2.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 103
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(13, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 16)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "Filing Information"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "Payment Type:"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.blue_line
        Me.PictureBox1.Location = New System.Drawing.Point(16, 142)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 99
        Me.PictureBox1.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(13, 126)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(145, 16)
        Me.Label29.TabIndex = 98
        Me.Label29.Text = "Payment Information"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(321, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "Submitted By:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(315, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 94
        Me.Label3.Text = "Rejected Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(312, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Accepted Date:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Court Type:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(54, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Case Type:"
        '
        'lblFileDate
        '
        Me.lblFileDate.AutoSize = True
        Me.lblFileDate.Location = New System.Drawing.Point(26, 33)
        Me.lblFileDate.Name = "lblFileDate"
        Me.lblFileDate.Size = New System.Drawing.Size(89, 13)
        Me.lblFileDate.TabIndex = 87
        Me.lblFileDate.Text = "Submission Date:"
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.scParties)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(976, 577)
        '
        'scParties
        '
        Me.scParties.BackColor = System.Drawing.Color.Transparent
        Me.scParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scParties.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scParties.Location = New System.Drawing.Point(0, 0)
        Me.scParties.Name = "scParties"
        Me.scParties.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scParties.Panel1
        '
        Me.scParties.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scParties.Panel1.Controls.Add(Me.fg)
        Me.scParties.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'scParties.Panel2
        '
        Me.scParties.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scParties.Panel2.Controls.Add(Me.pnlSearchResults)
        Me.scParties.Panel2.Controls.Add(Me.fgDetail)
        Me.scParties.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.scParties.Size = New System.Drawing.Size(976, 577)
        Me.scParties.SplitterDistance = 100
        Me.scParties.TabIndex = 8
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 13
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(976, 99)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 7
        '
        'pnlSearchResults
        '
        Me.pnlSearchResults.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSearchResults.Location = New System.Drawing.Point(0, 473)
        Me.pnlSearchResults.Name = "pnlSearchResults"
        Me.pnlSearchResults.Size = New System.Drawing.Size(976, 0)
        Me.pnlSearchResults.TabIndex = 8
        '
        'fgDetail
        '
        Me.fgDetail.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDetail.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgDetail.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDetail.BackColor = System.Drawing.Color.AliceBlue
        Me.fgDetail.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDetail.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.fgDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDetail.ExtendLastCol = True
        Me.fgDetail.Location = New System.Drawing.Point(0, 1)
        Me.fgDetail.Name = "fgDetail"
        Me.fgDetail.Rows.Count = 13
        Me.fgDetail.Rows.DefaultSize = 17
        Me.fgDetail.Rows.Fixed = 0
        Me.fgDetail.Rows.MinSize = 20
        Me.fgDetail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDetail.Size = New System.Drawing.Size(976, 472)
        Me.fgDetail.StyleInfo = resources.GetString("fgDetail.StyleInfo")
        Me.fgDetail.TabIndex = 8
        '
        'pnlSentencing
        '
        Me.pnlSentencing.AutoScroll = True
        Me.pnlSentencing.Controls.Add(Me.SplitContainer1)
        Me.pnlSentencing.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlSentencing.Name = "pnlSentencing"
        Me.pnlSentencing.Size = New System.Drawing.Size(976, 577)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.fgDocs)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.SplitContainer1.Panel2.Controls.Add(Me.browser)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.SplitContainer1.Size = New System.Drawing.Size(976, 577)
        Me.SplitContainer1.SplitterDistance = 402
        Me.SplitContainer1.TabIndex = 0
        '
        'fgDocs
        '
        Me.fgDocs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDocs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgDocs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDocs.BackColor = System.Drawing.Color.White
        Me.fgDocs.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDocs.ColumnInfo = "10,1,0,0,0,95,Columns:"
        Me.fgDocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDocs.ExtendLastCol = True
        Me.fgDocs.Location = New System.Drawing.Point(0, 0)
        Me.fgDocs.Name = "fgDocs"
        Me.fgDocs.Rows.Count = 13
        Me.fgDocs.Rows.DefaultSize = 17
        Me.fgDocs.Rows.MinSize = 20
        Me.fgDocs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDocs.Size = New System.Drawing.Size(402, 577)
        Me.fgDocs.StyleInfo = resources.GetString("fgDocs.StyleInfo")
        Me.fgDocs.TabIndex = 8
        '
        'browser
        '
        Me.browser.AllowWebBrowserDrop = False
        Me.browser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.browser.IsWebBrowserContextMenuEnabled = False
        Me.browser.Location = New System.Drawing.Point(1, 0)
        Me.browser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.browser.Name = "browser"
        Me.browser.Size = New System.Drawing.Size(569, 577)
        Me.browser.TabIndex = 0
        Me.browser.Url = New System.Uri("about:blank", System.UriKind.Absolute)
        Me.browser.WebBrowserShortcutsEnabled = False
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(976, 577)
        '
        'lblInstruction
        '
        Me.lblInstruction.AutoSize = True
        Me.lblInstruction.Location = New System.Drawing.Point(3, 12)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.Size = New System.Drawing.Size(100, 13)
        Me.lblInstruction.TabIndex = 0
        Me.lblInstruction.Text = "Instruction to user..."
        '
        'lblPending
        '
        Me.lblPending.AutoSize = True
        Me.lblPending.Location = New System.Drawing.Point(3, 35)
        Me.lblPending.Name = "lblPending"
        Me.lblPending.Size = New System.Drawing.Size(0, 13)
        Me.lblPending.TabIndex = 1
        '
        'ucJailReview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblPending)
        Me.Controls.Add(Me.lblInstruction)
        Me.Name = "ucJailReview"
        Me.Size = New System.Drawing.Size(980, 600)
        Me.pnlInitial.ResumeLayout(False)
        Me.pnlSummary.ResumeLayout(False)
        Me.pnlSummary.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.scParties.Panel1.ResumeLayout(False)
        Me.scParties.Panel2.ResumeLayout(False)
        Me.scParties.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSentencing.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.fgDocs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents utc As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents pnlSentencing As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlInitial As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlSummary As System.Windows.Forms.Panel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents lblFileDate As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkPaymentWaiver As System.Windows.Forms.CheckBox
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents scParties As System.Windows.Forms.SplitContainer
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgDetail As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblSubmittedBy As System.Windows.Forms.Label
    Friend WithEvents lblRejectedDate As System.Windows.Forms.Label
    Friend WithEvents lblAcceptedDate As System.Windows.Forms.Label
    Friend WithEvents lblPaymentType As System.Windows.Forms.Label
    Friend WithEvents lblCaseType As System.Windows.Forms.Label
    Friend WithEvents lblCourtType As System.Windows.Forms.Label
    Friend WithEvents lblSubmissionDate As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents fgDocs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents browser As System.Windows.Forms.WebBrowser
    Friend WithEvents viewer As FENRIZA.Court.CivilTraffic.ImageViewer
    Friend WithEvents pnlSearchResults As System.Windows.Forms.Panel
    Friend WithEvents lblInstruction As System.Windows.Forms.Label
    Friend WithEvents lblPending As System.Windows.Forms.Label

End Class
