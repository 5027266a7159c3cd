<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatch))
        Me.lblToDate = New System.Windows.Forms.Label
        Me.cg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lblAgency = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.dtFromDate = New System.Windows.Forms.DateTimePicker
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.cboAgency = New System.Windows.Forms.ComboBox
        Me.dtToDate = New System.Windows.Forms.DateTimePicker
        CType(Me.cg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblToDate
        '
        Me.lblToDate.AutoSize = True
        Me.lblToDate.Location = New System.Drawing.Point(165, 16)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(20, 13)
        Me.lblToDate.TabIndex = 4
        Me.lblToDate.Text = "To"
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
        Me.cg.Rows.Count = 1
        Me.cg.Rows.DefaultSize = 17
        Me.cg.Rows.MinSize = 18
        Me.cg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.cg.Size = New System.Drawing.Size(627, 184)
        Me.cg.StyleInfo = resources.GetString("cg.StyleInfo")
        Me.cg.TabIndex = 2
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
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(311, 11)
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
        'lblFromDate
        '
        Me.lblFromDate.AutoSize = True
        Me.lblFromDate.Location = New System.Drawing.Point(2, 16)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(30, 13)
        Me.lblFromDate.TabIndex = 3
        Me.lblFromDate.Text = "From"
        '
        'scMain
        '
        Me.scMain.BackColor = System.Drawing.Color.AliceBlue
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scMain.IsSplitterFixed = True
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
        Me.scMain.Panel2.AutoScroll = True
        Me.scMain.Panel2.Controls.Add(Me.cg)
        Me.scMain.Size = New System.Drawing.Size(627, 239)
        Me.scMain.SplitterDistance = 51
        Me.scMain.TabIndex = 1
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
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkAll)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblAgency)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cboAgency)
        Me.SplitContainer1.Panel1MinSize = 0
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblFromDate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblToDate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSearch)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtFromDate)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtToDate)
        Me.SplitContainer1.Size = New System.Drawing.Size(627, 51)
        Me.SplitContainer1.SplitterDistance = 209
        Me.SplitContainer1.TabIndex = 5
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(47, 33)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(67, 17)
        Me.chkAll.TabIndex = 5
        Me.chkAll.Text = "Show All"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'cboAgency
        '
        Me.cboAgency.DisplayMember = "PartyCode"
        Me.cboAgency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAgency.DropDownWidth = 150
        Me.cboAgency.FormattingEnabled = True
        Me.cboAgency.Location = New System.Drawing.Point(47, 12)
        Me.cboAgency.Name = "cboAgency"
        Me.cboAgency.Size = New System.Drawing.Size(149, 21)
        Me.cboAgency.TabIndex = 0
        Me.cboAgency.ValueMember = "PartyCode"
        '
        'dtToDate
        '
        Me.dtToDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtToDate.Location = New System.Drawing.Point(191, 12)
        Me.dtToDate.Name = "dtToDate"
        Me.dtToDate.Size = New System.Drawing.Size(101, 20)
        Me.dtToDate.TabIndex = 2
        '
        'frmBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 239)
        Me.Controls.Add(Me.scMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(614, 269)
        Me.Name = "frmBatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Batch"
        CType(Me.cg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents cg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblAgency As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dtFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cboAgency As System.Windows.Forms.ComboBox
    Friend WithEvents dtToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
End Class
