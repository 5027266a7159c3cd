<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenBatch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpenBatch))
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cboOfficer = New System.Windows.Forms.ComboBox()
        Me.lblOfficer = New System.Windows.Forms.Label()
        Me.lblAgency = New System.Windows.Forms.Label()
        Me.cboAgency = New System.Windows.Forms.ComboBox()
        Me.grpSworn = New System.Windows.Forms.GroupBox()
        Me.rdoShowAll = New System.Windows.Forms.RadioButton()
        Me.rdoBothHaveSworn = New System.Windows.Forms.RadioButton()
        Me.rdoMagNeedsToSwear = New System.Windows.Forms.RadioButton()
        Me.rdoBothNeedToSwear = New System.Windows.Forms.RadioButton()
        Me.lblFromDate = New System.Windows.Forms.Label()
        Me.lblToDate = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dtFromDate = New System.Windows.Forms.DateTimePicker()
        Me.dtToDate = New System.Windows.Forms.DateTimePicker()
        Me.cg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpSworn.SuspendLayout()
        CType(Me.cg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.cg)
        Me.scMain.Size = New System.Drawing.Size(790, 408)
        Me.scMain.SplitterDistance = 125
        Me.scMain.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboOfficer)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblOfficer)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblAgency)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboAgency)
        Me.SplitContainer1.Panel1MinSize = 0
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpSworn)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblFromDate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblToDate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSearch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtFromDate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtToDate)
        Me.SplitContainer1.Size = New System.Drawing.Size(790, 125)
        Me.SplitContainer1.SplitterDistance = 264
        Me.SplitContainer1.TabIndex = 5
        '
        'cboOfficer
        '
        Me.cboOfficer.DisplayMember = "DisplayName"
        Me.cboOfficer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOfficer.DropDownWidth = 150
        Me.cboOfficer.FormattingEnabled = True
        Me.cboOfficer.Location = New System.Drawing.Point(47, 53)
        Me.cboOfficer.Name = "cboOfficer"
        Me.cboOfficer.Size = New System.Drawing.Size(149, 21)
        Me.cboOfficer.TabIndex = 6
        Me.cboOfficer.ValueMember = "PartyCode"
        '
        'lblOfficer
        '
        Me.lblOfficer.AutoSize = True
        Me.lblOfficer.Location = New System.Drawing.Point(4, 56)
        Me.lblOfficer.Name = "lblOfficer"
        Me.lblOfficer.Size = New System.Drawing.Size(38, 13)
        Me.lblOfficer.TabIndex = 5
        Me.lblOfficer.Text = "Officer"
        '
        'lblAgency
        '
        Me.lblAgency.AutoSize = True
        Me.lblAgency.Location = New System.Drawing.Point(4, 16)
        Me.lblAgency.Name = "lblAgency"
        Me.lblAgency.Size = New System.Drawing.Size(43, 13)
        Me.lblAgency.TabIndex = 4
        Me.lblAgency.Text = "Agency"
        '
        'cboAgency
        '
        Me.cboAgency.DisplayMember = "DisplayName"
        Me.cboAgency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAgency.DropDownWidth = 150
        Me.cboAgency.FormattingEnabled = True
        Me.cboAgency.Location = New System.Drawing.Point(47, 12)
        Me.cboAgency.Name = "cboAgency"
        Me.cboAgency.Size = New System.Drawing.Size(149, 21)
        Me.cboAgency.TabIndex = 0
        Me.cboAgency.ValueMember = "PartyCode"
        '
        'grpSworn
        '
        Me.grpSworn.Controls.Add(Me.rdoShowAll)
        Me.grpSworn.Controls.Add(Me.rdoBothHaveSworn)
        Me.grpSworn.Controls.Add(Me.rdoMagNeedsToSwear)
        Me.grpSworn.Controls.Add(Me.rdoBothNeedToSwear)
        Me.grpSworn.Location = New System.Drawing.Point(166, 6)
        Me.grpSworn.Name = "grpSworn"
        Me.grpSworn.Size = New System.Drawing.Size(246, 110)
        Me.grpSworn.TabIndex = 5
        Me.grpSworn.TabStop = False
        Me.grpSworn.Text = "Sworn"
        '
        'rdoShowAll
        '
        Me.rdoShowAll.AutoSize = True
        Me.rdoShowAll.Location = New System.Drawing.Point(20, 87)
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
        Me.rdoBothHaveSworn.Location = New System.Drawing.Point(20, 65)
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
        Me.rdoMagNeedsToSwear.Location = New System.Drawing.Point(20, 42)
        Me.rdoMagNeedsToSwear.Name = "rdoMagNeedsToSwear"
        Me.rdoMagNeedsToSwear.Size = New System.Drawing.Size(153, 17)
        Me.rdoMagNeedsToSwear.TabIndex = 1
        Me.rdoMagNeedsToSwear.Text = "Magistrate Needs to Swear"
        Me.rdoMagNeedsToSwear.UseVisualStyleBackColor = True
        '
        'rdoBothNeedToSwear
        '
        Me.rdoBothNeedToSwear.AutoSize = True
        Me.rdoBothNeedToSwear.Location = New System.Drawing.Point(20, 19)
        Me.rdoBothNeedToSwear.Name = "rdoBothNeedToSwear"
        Me.rdoBothNeedToSwear.Size = New System.Drawing.Size(203, 17)
        Me.rdoBothNeedToSwear.TabIndex = 0
        Me.rdoBothNeedToSwear.Text = "Officer and Magistrate Need to Swear"
        Me.rdoBothNeedToSwear.UseVisualStyleBackColor = True
        '
        'lblFromDate
        '
        Me.lblFromDate.AutoSize = True
        Me.lblFromDate.Location = New System.Drawing.Point(2, 16)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(30, 13)
        Me.lblFromDate.TabIndex = 3
        Me.lblFromDate.Text = "From"
        '
        'lblToDate
        '
        Me.lblToDate.AutoSize = True
        Me.lblToDate.Location = New System.Drawing.Point(12, 46)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(20, 13)
        Me.lblToDate.TabIndex = 4
        Me.lblToDate.Text = "To"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(38, 88)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 0
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'dtFromDate
        '
        Me.dtFromDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFromDate.Location = New System.Drawing.Point(38, 12)
        Me.dtFromDate.Name = "dtFromDate"
        Me.dtFromDate.Size = New System.Drawing.Size(101, 20)
        Me.dtFromDate.TabIndex = 1
        '
        'dtToDate
        '
        Me.dtToDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtToDate.Location = New System.Drawing.Point(38, 42)
        Me.dtToDate.Name = "dtToDate"
        Me.dtToDate.Size = New System.Drawing.Size(101, 20)
        Me.dtToDate.TabIndex = 2
        '
        'cg
        '
        Me.cg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.cg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.cg.ColumnInfo = resources.GetString("cg.ColumnInfo")
        Me.cg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cg.ExtendLastCol = True
        Me.cg.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.cg.Location = New System.Drawing.Point(0, 0)
        Me.cg.Name = "cg"
        Me.cg.Rows.Count = 10
        Me.cg.Rows.DefaultSize = 17
        Me.cg.Rows.MinSize = 18
        Me.cg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.cg.Size = New System.Drawing.Size(790, 279)
        Me.cg.StyleInfo = resources.GetString("cg.StyleInfo")
        Me.cg.TabIndex = 2
        '
        'frmOpenBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(790, 408)
        Me.Controls.Add(Me.scMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOpenBatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Open Batch"
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpSworn.ResumeLayout(False)
        Me.grpSworn.PerformLayout()
        CType(Me.cg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents dtToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents cg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lblAgency As System.Windows.Forms.Label
    Friend WithEvents cboAgency As System.Windows.Forms.ComboBox
    Friend WithEvents cboOfficer As System.Windows.Forms.ComboBox
    Friend WithEvents lblOfficer As System.Windows.Forms.Label
    Friend WithEvents grpSworn As System.Windows.Forms.GroupBox
    Friend WithEvents rdoBothNeedToSwear As System.Windows.Forms.RadioButton
    Friend WithEvents rdoShowAll As System.Windows.Forms.RadioButton
    Friend WithEvents rdoBothHaveSworn As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMagNeedsToSwear As System.Windows.Forms.RadioButton
End Class
