<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucUniformCaseReporting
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucUniformCaseReporting))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.tbStatusChangeComments = New System.Windows.Forms.TextBox()
        Me.lblStatusChangeComment = New System.Windows.Forms.Label()
        Me.cboStatusChangeReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblStatusChangeReason = New System.Windows.Forms.Label()
        Me.cdbStatusDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblStatusDate = New System.Windows.Forms.Label()
        Me.cboStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.fgUcr = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.btnAddRow = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.toolsep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlTop.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.fgUcr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlTop.Controls.Add(Me.tbStatusChangeComments)
        Me.pnlTop.Controls.Add(Me.lblStatusChangeComment)
        Me.pnlTop.Controls.Add(Me.cboStatusChangeReason)
        Me.pnlTop.Controls.Add(Me.lblStatusChangeReason)
        Me.pnlTop.Controls.Add(Me.cdbStatusDate)
        Me.pnlTop.Controls.Add(Me.lblStatusDate)
        Me.pnlTop.Controls.Add(Me.cboStatus)
        Me.pnlTop.Controls.Add(Me.lblStatus)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlTop, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlTop, Nothing)
        Me.pnlTop.Size = New System.Drawing.Size(1103, 68)
        Me.pnlTop.TabIndex = 0
        '
        'tbStatusChangeComments
        '
        Me.tbStatusChangeComments.Location = New System.Drawing.Point(704, 9)
        Me.tbStatusChangeComments.Multiline = True
        Me.tbStatusChangeComments.Name = "tbStatusChangeComments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbStatusChangeComments, "StatusChangeComment")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbStatusChangeComments, "CaseObject")
        Me.tbStatusChangeComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbStatusChangeComments.Size = New System.Drawing.Size(385, 46)
        Me.tbStatusChangeComments.TabIndex = 7
        '
        'lblStatusChangeComment
        '
        Me.lblStatusChangeComment.AutoSize = True
        Me.lblStatusChangeComment.Location = New System.Drawing.Point(574, 14)
        Me.lblStatusChangeComment.Name = "lblStatusChangeComment"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatusChangeComment, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatusChangeComment, Nothing)
        Me.lblStatusChangeComment.Size = New System.Drawing.Size(124, 13)
        Me.lblStatusChangeComment.TabIndex = 6
        Me.lblStatusChangeComment.Text = "Status Change Comment"
        '
        'cboStatusChangeReason
        '
        Me.cboStatusChangeReason.AllowedLookupCodes = ""
        Me.cboStatusChangeReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboStatusChangeReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.DoNotAllowAccess
        Me.cboStatusChangeReason.FormattingEnabled = True
        Me.cboStatusChangeReason.InGrid = False
        Me.cboStatusChangeReason.Location = New System.Drawing.Point(378, 9)
        Me.cboStatusChangeReason.LookupGroup = "UCRStatusChangeReason"
        Me.cboStatusChangeReason.MaxWidth = 161
        Me.cboStatusChangeReason.Name = "cboStatusChangeReason"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboStatusChangeReason, "StatusChangeReason")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboStatusChangeReason, "CaseObject")
        Me.cboStatusChangeReason.ReadOnly = False
        Me.cboStatusChangeReason.SelectedCode = ""
        Me.cboStatusChangeReason.SelectedItem = Nothing
        Me.cboStatusChangeReason.SelectedValue = ""
        Me.cboStatusChangeReason.Size = New System.Drawing.Size(161, 21)
        Me.cboStatusChangeReason.TabAfterSelection = False
        Me.cboStatusChangeReason.TabIndex = 5
        '
        'lblStatusChangeReason
        '
        Me.lblStatusChangeReason.AutoSize = True
        Me.lblStatusChangeReason.Location = New System.Drawing.Point(255, 14)
        Me.lblStatusChangeReason.Name = "lblStatusChangeReason"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatusChangeReason, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatusChangeReason, Nothing)
        Me.lblStatusChangeReason.Size = New System.Drawing.Size(117, 13)
        Me.lblStatusChangeReason.TabIndex = 4
        Me.lblStatusChangeReason.Text = "Status Change Reason"
        '
        'cdbStatusDate
        '
        Me.cdbStatusDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbStatusDate.IsInFrmScanBatch = False
        Me.cdbStatusDate.Location = New System.Drawing.Point(87, 36)
        Me.cdbStatusDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbStatusDate.MinDate = New Date(CType(0, Long))
        Me.cdbStatusDate.Name = "cdbStatusDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cdbStatusDate, "ForeclosureStatusDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cdbStatusDate, "CaseObject")
        Me.cdbStatusDate.Size = New System.Drawing.Size(90, 21)
        Me.cdbStatusDate.TabIndex = 3
        Me.cdbStatusDate.Value = New Date(CType(0, Long))
        '
        'lblStatusDate
        '
        Me.lblStatusDate.AutoSize = True
        Me.lblStatusDate.Location = New System.Drawing.Point(18, 39)
        Me.lblStatusDate.Name = "lblStatusDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatusDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatusDate, Nothing)
        Me.lblStatusDate.Size = New System.Drawing.Size(63, 13)
        Me.lblStatusDate.TabIndex = 2
        Me.lblStatusDate.Text = "Status Date"
        '
        'cboStatus
        '
        Me.cboStatus.AllowedLookupCodes = ""
        Me.cboStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.cboStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.DoNotAllowAccess
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.InGrid = False
        Me.cboStatus.Location = New System.Drawing.Point(87, 9)
        Me.cboStatus.LookupGroup = "ForeclosureStatus"
        Me.cboStatus.MaxWidth = 136
        Me.cboStatus.Name = "cboStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboStatus, "ForeclosureStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboStatus, "CaseObject")
        Me.cboStatus.ReadOnly = False
        Me.cboStatus.SelectedCode = ""
        Me.cboStatus.SelectedItem = Nothing
        Me.cboStatus.SelectedValue = ""
        Me.cboStatus.Size = New System.Drawing.Size(136, 21)
        Me.cboStatus.TabAfterSelection = False
        Me.cboStatus.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(44, 14)
        Me.lblStatus.Name = "lblStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatus, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatus, Nothing)
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Status"
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlBottom)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 68)
        Me.pnlBase.Name = "pnlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase, Nothing)
        Me.pnlBase.Size = New System.Drawing.Size(1103, 421)
        Me.pnlBase.TabIndex = 2
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBottom.Controls.Add(Me.fgUcr)
        Me.pnlBottom.Controls.Add(Me.tsMain)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 0)
        Me.pnlBottom.Name = "pnlBottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBottom, Nothing)
        Me.pnlBottom.Size = New System.Drawing.Size(1103, 421)
        Me.pnlBottom.TabIndex = 0
        '
        'fgUcr
        '
        Me.fgUcr.AllowFiltering = True
        Me.fgUcr.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.fgUcr.AutoClipboard = True
        Me.fgUcr.BackColor = System.Drawing.Color.AliceBlue
        Me.fgUcr.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgUcr.ColumnInfo = "1,1,0,0,0,95,Columns:0{Width:17;AllowSorting:False;Name:""Fixed"";AllowDragging:Fa" & _
    "lse;Style:""DataType:System.String;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgUcr.Cursor = System.Windows.Forms.Cursors.Default
        Me.fgUcr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgUcr.ExtendLastCol = True
        Me.fgUcr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgUcr.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgUcr.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgUcr.Location = New System.Drawing.Point(0, 25)
        Me.fgUcr.Name = "fgUcr"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgUcr, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgUcr, Nothing)
        Me.fgUcr.Rows.Count = 1
        Me.fgUcr.Rows.DefaultSize = 19
        Me.fgUcr.Rows.MinSize = 20
        Me.fgUcr.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgUcr.ShowCursor = True
        Me.fgUcr.Size = New System.Drawing.Size(1103, 396)
        Me.fgUcr.StyleInfo = resources.GetString("fgUcr.StyleInfo")
        Me.fgUcr.TabIndex = 8
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddRow, Me.btnDeleteRow, Me.toolsep1, Me.btnPrint})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsMain, Nothing)
        Me.tsMain.Size = New System.Drawing.Size(1103, 25)
        Me.tsMain.TabIndex = 2
        Me.tsMain.Text = "ToolStrip1"
        '
        'btnAddRow
        '
        Me.btnAddRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddRow.Image = My.Resources.Resources.Add_16
        Me.btnAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddRow.Name = "btnAddRow"
        Me.btnAddRow.Size = New System.Drawing.Size(23, 22)
        Me.btnAddRow.Text = "Add Export Record"
        Me.btnAddRow.ToolTipText = "Add UCR Record"
        '
        'btnDeleteRow
        '
        Me.btnDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteRow.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.btnDeleteRow.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteRow.Text = "Delete Export Record"
        Me.btnDeleteRow.ToolTipText = "Delete UCR Record"
        '
        'toolsep1
        '
        Me.toolsep1.Name = "toolsep1"
        Me.toolsep1.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(45, 22)
        Me.btnPrint.Text = "Print"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucUniformCaseReporting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucUniformCaseReporting"
        Me.Size = New System.Drawing.Size(1103, 489)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.fgUcr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblStatusDate As System.Windows.Forms.Label
    Friend WithEvents cboStatus As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents lblStatusChangeReason As System.Windows.Forms.Label
    Friend WithEvents cdbStatusDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents lblStatusChangeComment As System.Windows.Forms.Label
    Friend WithEvents cboStatusChangeReason As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolsep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tbStatusChangeComments As System.Windows.Forms.TextBox
    Friend WithEvents fgUcr As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
End Class
