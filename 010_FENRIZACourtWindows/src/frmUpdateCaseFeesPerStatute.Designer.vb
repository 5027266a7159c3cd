<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateCaseFeesPerStatute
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateCaseFeesPerStatute))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnSchedule = New System.Windows.Forms.Button()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.lblFeeCode = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.progCaseFee = New System.Windows.Forms.ProgressBar()
        Me.progFeeCode = New System.Windows.Forms.ProgressBar()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.picRemoveSchedule = New System.Windows.Forms.PictureBox()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.lblNoResults = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBase.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.picRemoveSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.pnlGrid)
        Me.pnlBase.Controls.Add(Me.pnlBottom)
        Me.pnlBase.Controls.Add(Me.pnlHeader)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(706, 376)
        Me.pnlBase.TabIndex = 0
        '
        'pnlGrid
        '
        Me.pnlGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGrid.Controls.Add(Me.fg)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 39)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(706, 224)
        Me.pnlGrid.TabIndex = 6
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 5
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg.Size = New System.Drawing.Size(702, 220)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 3
        '
        'pnlBottom
        '
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBottom.Controls.Add(Me.btnSchedule)
        Me.pnlBottom.Controls.Add(Me.lblCaseNumber)
        Me.pnlBottom.Controls.Add(Me.lblFeeCode)
        Me.pnlBottom.Controls.Add(Me.Label4)
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.progCaseFee)
        Me.pnlBottom.Controls.Add(Me.progFeeCode)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnUpdate)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 263)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(706, 113)
        Me.pnlBottom.TabIndex = 5
        '
        'btnSchedule
        '
        Me.btnSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSchedule.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnSchedule.Location = New System.Drawing.Point(221, 75)
        Me.btnSchedule.Name = "btnSchedule"
        Me.btnSchedule.Size = New System.Drawing.Size(141, 23)
        Me.btnSchedule.TabIndex = 8
        Me.btnSchedule.Text = "Schedule For Future Date"
        Me.btnSchedule.UseVisualStyleBackColor = True
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCaseNumber.Location = New System.Drawing.Point(49, 55)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(0, 13)
        Me.lblCaseNumber.TabIndex = 7
        '
        'lblFeeCode
        '
        Me.lblFeeCode.AutoSize = True
        Me.lblFeeCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFeeCode.Location = New System.Drawing.Point(71, 25)
        Me.lblFeeCode.Name = "lblFeeCode"
        Me.lblFeeCode.Size = New System.Drawing.Size(0, 13)
        Me.lblFeeCode.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Case:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fee Code:"
        '
        'progCaseFee
        '
        Me.progCaseFee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progCaseFee.ForeColor = System.Drawing.Color.Lime
        Me.progCaseFee.Location = New System.Drawing.Point(173, 45)
        Me.progCaseFee.Name = "progCaseFee"
        Me.progCaseFee.Size = New System.Drawing.Size(514, 23)
        Me.progCaseFee.Step = 1
        Me.progCaseFee.TabIndex = 3
        '
        'progFeeCode
        '
        Me.progFeeCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progFeeCode.ForeColor = System.Drawing.Color.Lime
        Me.progFeeCode.Location = New System.Drawing.Point(173, 15)
        Me.progFeeCode.Name = "progFeeCode"
        Me.progFeeCode.Size = New System.Drawing.Size(514, 23)
        Me.progFeeCode.Step = 1
        Me.progFeeCode.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(612, 74)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Done"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.ForeColor = System.Drawing.Color.Red
        Me.btnUpdate.Location = New System.Drawing.Point(368, 75)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(239, 23)
        Me.btnUpdate.TabIndex = 0
        Me.btnUpdate.Text = "Update CaseFees for Selected FeeCodes Now"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'pnlHeader
        '
        Me.pnlHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlHeader.Controls.Add(Me.picRemoveSchedule)
        Me.pnlHeader.Controls.Add(Me.chkSelectAll)
        Me.pnlHeader.Controls.Add(Me.lblNoResults)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(706, 39)
        Me.pnlHeader.TabIndex = 4
        '
        'picRemoveSchedule
        '
        Me.picRemoveSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picRemoveSchedule.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Calendar_Events_Delete_16
        Me.picRemoveSchedule.Location = New System.Drawing.Point(570, 15)
        Me.picRemoveSchedule.Name = "picRemoveSchedule"
        Me.picRemoveSchedule.Size = New System.Drawing.Size(16, 16)
        Me.picRemoveSchedule.TabIndex = 4
        Me.picRemoveSchedule.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picRemoveSchedule, "Remove Schedule")
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(47, 17)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 3
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'lblNoResults
        '
        Me.lblNoResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNoResults.AutoSize = True
        Me.lblNoResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoResults.ForeColor = System.Drawing.Color.Red
        Me.lblNoResults.Location = New System.Drawing.Point(169, 7)
        Me.lblNoResults.Name = "lblNoResults"
        Me.lblNoResults.Size = New System.Drawing.Size(215, 24)
        Me.lblNoResults.TabIndex = 2
        Me.lblNoResults.Text = "No Fees Have Changed"
        '
        'frmUpdateCaseFeesPerStatute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(706, 376)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmUpdateCaseFeesPerStatute"
        Me.Text = "Update CaseFees per Statute Change"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.picRemoveSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblNoResults As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents progCaseFee As System.Windows.Forms.ProgressBar
    Friend WithEvents progFeeCode As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents lblFeeCode As System.Windows.Forms.Label
    Friend WithEvents btnSchedule As System.Windows.Forms.Button
    Friend WithEvents picRemoveSchedule As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
