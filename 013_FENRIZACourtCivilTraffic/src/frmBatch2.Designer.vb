<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatch2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatch2))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.pnlPanel1Base = New System.Windows.Forms.Panel()
        Me.chkShowCompletedBatches = New System.Windows.Forms.CheckBox()
        Me.grpSworn = New System.Windows.Forms.GroupBox()
        Me.rdoShowAll = New System.Windows.Forms.RadioButton()
        Me.rdoBothHaveSworn = New System.Windows.Forms.RadioButton()
        Me.rdoMagNeedsToSwear = New System.Windows.Forms.RadioButton()
        Me.rdoBothNeedToSwear = New System.Windows.Forms.RadioButton()
        Me.cboOfficerID = New System.Windows.Forms.ComboBox()
        Me.lblOfficerLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboCountyBranchCode = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboCitationNumber = New System.Windows.Forms.ComboBox()
        Me.txtCitationNumber = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCompleteDateRange = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCompleteDate = New System.Windows.Forms.TextBox()
        Me.txtCheckOutDateRange = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCheckOutDate = New System.Windows.Forms.TextBox()
        Me.txtCreateDateRange = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCreateDate = New System.Windows.Forms.TextBox()
        Me.cboUserLogin = New System.Windows.Forms.ComboBox()
        Me.txtUserLogin = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblAgency = New System.Windows.Forms.Label()
        Me.cboAgency = New System.Windows.Forms.ComboBox()
        Me.fgBatches = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlNoResults = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.pnlPanel1Base.SuspendLayout()
        Me.grpSworn.SuspendLayout()
        CType(Me.fgBatches, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNoResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.scMain)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(985, 440)
        Me.pnlBase.TabIndex = 0
        '
        'scMain
        '
        Me.scMain.BackColor = System.Drawing.Color.AliceBlue
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.pnlPanel1Base)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.AutoScroll = True
        Me.scMain.Panel2.Controls.Add(Me.fgBatches)
        Me.scMain.Panel2.Controls.Add(Me.pnlNoResults)
        Me.scMain.Size = New System.Drawing.Size(985, 440)
        Me.scMain.SplitterDistance = 196
        Me.scMain.TabIndex = 2
        '
        'pnlPanel1Base
        '
        Me.pnlPanel1Base.Controls.Add(Me.chkShowCompletedBatches)
        Me.pnlPanel1Base.Controls.Add(Me.grpSworn)
        Me.pnlPanel1Base.Controls.Add(Me.cboOfficerID)
        Me.pnlPanel1Base.Controls.Add(Me.lblOfficerLabel)
        Me.pnlPanel1Base.Controls.Add(Me.Label4)
        Me.pnlPanel1Base.Controls.Add(Me.cboCountyBranchCode)
        Me.pnlPanel1Base.Controls.Add(Me.Label7)
        Me.pnlPanel1Base.Controls.Add(Me.cboCitationNumber)
        Me.pnlPanel1Base.Controls.Add(Me.txtCitationNumber)
        Me.pnlPanel1Base.Controls.Add(Me.Label3)
        Me.pnlPanel1Base.Controls.Add(Me.txtCompleteDateRange)
        Me.pnlPanel1Base.Controls.Add(Me.Label2)
        Me.pnlPanel1Base.Controls.Add(Me.txtCompleteDate)
        Me.pnlPanel1Base.Controls.Add(Me.txtCheckOutDateRange)
        Me.pnlPanel1Base.Controls.Add(Me.Label1)
        Me.pnlPanel1Base.Controls.Add(Me.txtCheckOutDate)
        Me.pnlPanel1Base.Controls.Add(Me.txtCreateDateRange)
        Me.pnlPanel1Base.Controls.Add(Me.Label9)
        Me.pnlPanel1Base.Controls.Add(Me.txtCreateDate)
        Me.pnlPanel1Base.Controls.Add(Me.cboUserLogin)
        Me.pnlPanel1Base.Controls.Add(Me.txtUserLogin)
        Me.pnlPanel1Base.Controls.Add(Me.Label5)
        Me.pnlPanel1Base.Controls.Add(Me.btnSearch)
        Me.pnlPanel1Base.Controls.Add(Me.lblAgency)
        Me.pnlPanel1Base.Controls.Add(Me.cboAgency)
        Me.pnlPanel1Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPanel1Base.Location = New System.Drawing.Point(0, 0)
        Me.pnlPanel1Base.Name = "pnlPanel1Base"
        Me.pnlPanel1Base.Size = New System.Drawing.Size(985, 196)
        Me.pnlPanel1Base.TabIndex = 6
        '
        'chkShowCompletedBatches
        '
        Me.chkShowCompletedBatches.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowCompletedBatches.AutoSize = True
        Me.chkShowCompletedBatches.Location = New System.Drawing.Point(825, 164)
        Me.chkShowCompletedBatches.Name = "chkShowCompletedBatches"
        Me.chkShowCompletedBatches.Size = New System.Drawing.Size(148, 17)
        Me.chkShowCompletedBatches.TabIndex = 70
        Me.chkShowCompletedBatches.Text = "Show Completed Batches"
        Me.chkShowCompletedBatches.UseVisualStyleBackColor = True
        '
        'grpSworn
        '
        Me.grpSworn.Controls.Add(Me.rdoShowAll)
        Me.grpSworn.Controls.Add(Me.rdoBothHaveSworn)
        Me.grpSworn.Controls.Add(Me.rdoMagNeedsToSwear)
        Me.grpSworn.Controls.Add(Me.rdoBothNeedToSwear)
        Me.grpSworn.Location = New System.Drawing.Point(628, 12)
        Me.grpSworn.Name = "grpSworn"
        Me.grpSworn.Size = New System.Drawing.Size(236, 124)
        Me.grpSworn.TabIndex = 75
        Me.grpSworn.TabStop = False
        Me.grpSworn.Text = "Sworn"
        '
        'rdoShowAll
        '
        Me.rdoShowAll.AutoSize = True
        Me.rdoShowAll.Location = New System.Drawing.Point(16, 94)
        Me.rdoShowAll.Name = "rdoShowAll"
        Me.rdoShowAll.Size = New System.Drawing.Size(66, 17)
        Me.rdoShowAll.TabIndex = 3
        Me.rdoShowAll.Text = "Show All"
        Me.rdoShowAll.UseVisualStyleBackColor = True
        '
        'rdoBothHaveSworn
        '
        Me.rdoBothHaveSworn.AutoSize = True
        Me.rdoBothHaveSworn.Checked = True
        Me.rdoBothHaveSworn.Location = New System.Drawing.Point(16, 71)
        Me.rdoBothHaveSworn.Name = "rdoBothHaveSworn"
        Me.rdoBothHaveSworn.Size = New System.Drawing.Size(214, 17)
        Me.rdoBothHaveSworn.TabIndex = 2
        Me.rdoBothHaveSworn.TabStop = True
        Me.rdoBothHaveSworn.Text = "Both Officer and Magistrate have Sworn"
        Me.rdoBothHaveSworn.UseVisualStyleBackColor = True
        '
        'rdoMagNeedsToSwear
        '
        Me.rdoMagNeedsToSwear.AutoSize = True
        Me.rdoMagNeedsToSwear.Location = New System.Drawing.Point(16, 48)
        Me.rdoMagNeedsToSwear.Name = "rdoMagNeedsToSwear"
        Me.rdoMagNeedsToSwear.Size = New System.Drawing.Size(153, 17)
        Me.rdoMagNeedsToSwear.TabIndex = 1
        Me.rdoMagNeedsToSwear.Text = "Magistrate Needs to Swear"
        Me.rdoMagNeedsToSwear.UseVisualStyleBackColor = True
        '
        'rdoBothNeedToSwear
        '
        Me.rdoBothNeedToSwear.AutoSize = True
        Me.rdoBothNeedToSwear.Location = New System.Drawing.Point(16, 25)
        Me.rdoBothNeedToSwear.Name = "rdoBothNeedToSwear"
        Me.rdoBothNeedToSwear.Size = New System.Drawing.Size(203, 17)
        Me.rdoBothNeedToSwear.TabIndex = 0
        Me.rdoBothNeedToSwear.Text = "Officer and Magistrate Need to Swear"
        Me.rdoBothNeedToSwear.UseVisualStyleBackColor = True
        '
        'cboOfficerID
        '
        Me.cboOfficerID.DisplayMember = "DisplayName"
        Me.cboOfficerID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOfficerID.DropDownWidth = 150
        Me.cboOfficerID.FormattingEnabled = True
        Me.cboOfficerID.Location = New System.Drawing.Point(438, 17)
        Me.cboOfficerID.Name = "cboOfficerID"
        Me.cboOfficerID.Size = New System.Drawing.Size(155, 21)
        Me.cboOfficerID.TabIndex = 74
        Me.cboOfficerID.Tag = "b.|integer"
        Me.cboOfficerID.ValueMember = "PartyID"
        '
        'lblOfficerLabel
        '
        Me.lblOfficerLabel.AutoSize = True
        Me.lblOfficerLabel.Location = New System.Drawing.Point(329, 20)
        Me.lblOfficerLabel.Name = "lblOfficerLabel"
        Me.lblOfficerLabel.Size = New System.Drawing.Size(38, 13)
        Me.lblOfficerLabel.TabIndex = 73
        Me.lblOfficerLabel.Text = "Officer"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "Branch"
        '
        'cboCountyBranchCode
        '
        Me.cboCountyBranchCode.DisplayMember = "CountyBranchCode"
        Me.cboCountyBranchCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountyBranchCode.FormattingEnabled = True
        Me.cboCountyBranchCode.Location = New System.Drawing.Point(135, 40)
        Me.cboCountyBranchCode.Name = "cboCountyBranchCode"
        Me.cboCountyBranchCode.Size = New System.Drawing.Size(155, 21)
        Me.cboCountyBranchCode.TabIndex = 15
        Me.cboCountyBranchCode.Tag = "cb.|string|OMIT"
        Me.cboCountyBranchCode.ValueMember = "CountyBranchCode"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(331, 145)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "(optional) TO"
        '
        'cboCitationNumber
        '
        Me.cboCitationNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCitationNumber.FormattingEnabled = True
        Me.cboCitationNumber.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboCitationNumber.Location = New System.Drawing.Point(332, 66)
        Me.cboCitationNumber.Name = "cboCitationNumber"
        Me.cboCitationNumber.Size = New System.Drawing.Size(121, 21)
        Me.cboCitationNumber.TabIndex = 21
        Me.cboCitationNumber.TabStop = False
        '
        'txtCitationNumber
        '
        Me.txtCitationNumber.Location = New System.Drawing.Point(135, 66)
        Me.txtCitationNumber.Name = "txtCitationNumber"
        Me.txtCitationNumber.Size = New System.Drawing.Size(155, 20)
        Me.txtCitationNumber.TabIndex = 20
        Me.txtCitationNumber.Tag = "c.|string"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Citation Number"
        '
        'txtCompleteDateRange
        '
        Me.txtCompleteDateRange.AcceptsReturn = True
        Me.txtCompleteDateRange.Location = New System.Drawing.Point(438, 166)
        Me.txtCompleteDateRange.Name = "txtCompleteDateRange"
        Me.txtCompleteDateRange.Size = New System.Drawing.Size(155, 20)
        Me.txtCompleteDateRange.TabIndex = 61
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Complete Date"
        '
        'txtCompleteDate
        '
        Me.txtCompleteDate.Location = New System.Drawing.Point(135, 166)
        Me.txtCompleteDate.Name = "txtCompleteDate"
        Me.txtCompleteDate.Size = New System.Drawing.Size(155, 20)
        Me.txtCompleteDate.TabIndex = 60
        Me.txtCompleteDate.Tag = "b.|date"
        '
        'txtCheckOutDateRange
        '
        Me.txtCheckOutDateRange.Location = New System.Drawing.Point(438, 116)
        Me.txtCheckOutDateRange.Name = "txtCheckOutDateRange"
        Me.txtCheckOutDateRange.Size = New System.Drawing.Size(155, 20)
        Me.txtCheckOutDateRange.TabIndex = 41
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "CheckOut Date"
        '
        'txtCheckOutDate
        '
        Me.txtCheckOutDate.Location = New System.Drawing.Point(135, 116)
        Me.txtCheckOutDate.Name = "txtCheckOutDate"
        Me.txtCheckOutDate.Size = New System.Drawing.Size(155, 20)
        Me.txtCheckOutDate.TabIndex = 40
        Me.txtCheckOutDate.Tag = "b.|date"
        '
        'txtCreateDateRange
        '
        Me.txtCreateDateRange.Location = New System.Drawing.Point(438, 141)
        Me.txtCreateDateRange.Name = "txtCreateDateRange"
        Me.txtCreateDateRange.Size = New System.Drawing.Size(155, 20)
        Me.txtCreateDateRange.TabIndex = 51
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Create Date"
        '
        'txtCreateDate
        '
        Me.txtCreateDate.Location = New System.Drawing.Point(135, 141)
        Me.txtCreateDate.Name = "txtCreateDate"
        Me.txtCreateDate.Size = New System.Drawing.Size(155, 20)
        Me.txtCreateDate.TabIndex = 50
        Me.txtCreateDate.Tag = "b.|date"
        '
        'cboUserLogin
        '
        Me.cboUserLogin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUserLogin.FormattingEnabled = True
        Me.cboUserLogin.Items.AddRange(New Object() {"Starts With", "Ends With", "Contains", "Exact Match"})
        Me.cboUserLogin.Location = New System.Drawing.Point(332, 91)
        Me.cboUserLogin.Name = "cboUserLogin"
        Me.cboUserLogin.Size = New System.Drawing.Size(121, 21)
        Me.cboUserLogin.TabIndex = 31
        Me.cboUserLogin.TabStop = False
        '
        'txtUserLogin
        '
        Me.txtUserLogin.Location = New System.Drawing.Point(135, 91)
        Me.txtUserLogin.Name = "txtUserLogin"
        Me.txtUserLogin.Size = New System.Drawing.Size(155, 20)
        Me.txtUserLogin.TabIndex = 30
        Me.txtUserLogin.Tag = "p.|string"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "CheckOut By"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(870, 104)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(103, 39)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblAgency
        '
        Me.lblAgency.AutoSize = True
        Me.lblAgency.Location = New System.Drawing.Point(24, 17)
        Me.lblAgency.Name = "lblAgency"
        Me.lblAgency.Size = New System.Drawing.Size(43, 13)
        Me.lblAgency.TabIndex = 4
        Me.lblAgency.Text = "Agency"
        '
        'cboAgency
        '
        Me.cboAgency.DisplayMember = "PartyCode"
        Me.cboAgency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAgency.DropDownWidth = 150
        Me.cboAgency.FormattingEnabled = True
        Me.cboAgency.Location = New System.Drawing.Point(135, 14)
        Me.cboAgency.Name = "cboAgency"
        Me.cboAgency.Size = New System.Drawing.Size(155, 21)
        Me.cboAgency.TabIndex = 10
        Me.cboAgency.Tag = "b.|string"
        Me.cboAgency.ValueMember = "PartyCode"
        '
        'fgBatches
        '
        Me.fgBatches.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgBatches.AutoGenerateColumns = False
        Me.fgBatches.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgBatches.ColumnInfo = resources.GetString("fgBatches.ColumnInfo")
        Me.fgBatches.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgBatches.ExtendLastCol = True
        Me.fgBatches.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgBatches.Location = New System.Drawing.Point(0, 0)
        Me.fgBatches.Name = "fgBatches"
        Me.fgBatches.Rows.Count = 1
        Me.fgBatches.Rows.DefaultSize = 17
        Me.fgBatches.Rows.MinSize = 18
        Me.fgBatches.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgBatches.Size = New System.Drawing.Size(985, 240)
        Me.fgBatches.StyleInfo = resources.GetString("fgBatches.StyleInfo")
        Me.fgBatches.TabIndex = 2
        '
        'pnlNoResults
        '
        Me.pnlNoResults.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlNoResults.Controls.Add(Me.Label14)
        Me.pnlNoResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNoResults.Location = New System.Drawing.Point(0, 0)
        Me.pnlNoResults.Name = "pnlNoResults"
        Me.pnlNoResults.Size = New System.Drawing.Size(985, 240)
        Me.pnlNoResults.TabIndex = 32
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(292, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(141, 29)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "No Results"
        '
        'frmBatch2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(985, 440)
        Me.Controls.Add(Me.pnlBase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBatch2"
        Me.Text = "Select Batch"
        Me.pnlBase.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.pnlPanel1Base.ResumeLayout(False)
        Me.pnlPanel1Base.PerformLayout()
        Me.grpSworn.ResumeLayout(False)
        Me.grpSworn.PerformLayout()
        CType(Me.fgBatches, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNoResults.ResumeLayout(False)
        Me.pnlNoResults.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents lblAgency As System.Windows.Forms.Label
    Friend WithEvents cboAgency As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents fgBatches As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlPanel1Base As System.Windows.Forms.Panel
    Friend WithEvents cboUserLogin As System.Windows.Forms.ComboBox
    Friend WithEvents txtUserLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCreateDateRange As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCreateDate As System.Windows.Forms.TextBox
    Friend WithEvents txtCheckOutDateRange As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCheckOutDate As System.Windows.Forms.TextBox
    Friend WithEvents chkShowCompletedBatches As System.Windows.Forms.CheckBox
    Friend WithEvents txtCompleteDateRange As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCompleteDate As System.Windows.Forms.TextBox
    Friend WithEvents cboCitationNumber As System.Windows.Forms.ComboBox
    Friend WithEvents txtCitationNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlNoResults As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCountyBranchCode As System.Windows.Forms.ComboBox
    Friend WithEvents lblOfficerLabel As System.Windows.Forms.Label
    Friend WithEvents cboOfficerID As System.Windows.Forms.ComboBox
    Friend WithEvents grpSworn As System.Windows.Forms.GroupBox
    Friend WithEvents rdoShowAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBothHaveSworn As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMagNeedsToSwear As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBothNeedToSwear As System.Windows.Forms.RadioButton
End Class
