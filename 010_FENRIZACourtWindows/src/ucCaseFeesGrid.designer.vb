Partial Class ucCaseFeesGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseFeesGrid))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.fgTransactions = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgFees = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlWorkArea = New System.Windows.Forms.Panel()
        Me.ugbFeeDisbursements = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlFeeDisbursements = New System.Windows.Forms.Panel()
        Me.splFees = New System.Windows.Forms.Splitter()
        Me.ugbFees = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblHoldingPaid = New System.Windows.Forms.Label()
        Me.lblHoldingWaived = New System.Windows.Forms.Label()
        Me.lblHoldingAccounts = New System.Windows.Forms.Label()
        Me.lblHoldingOutstanding = New System.Windows.Forms.Label()
        Me.lblHoldingTotal = New System.Windows.Forms.Label()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.lblTotalAssessedAmountPaid = New System.Windows.Forms.Label()
        Me.lblTotalAssessedLienAmount = New System.Windows.Forms.Label()
        Me.lblTotalAmountPaid = New System.Windows.Forms.Label()
        Me.lblTotalLienAmount = New System.Windows.Forms.Label()
        Me.lblTotalAssessedWaivedAmount = New System.Windows.Forms.Label()
        Me.lblInterestDue = New System.Windows.Forms.Label()
        Me.lblTotalWaivedAmount = New System.Windows.Forms.Label()
        Me.lblTotals = New System.Windows.Forms.Label()
        Me.lblTotalAmountOutstanding = New System.Windows.Forms.Label()
        Me.lblTotalFee = New System.Windows.Forms.Label()
        Me.lblTotalFineAmount = New System.Windows.Forms.Label()
        Me.lblAssessedTotals = New System.Windows.Forms.Label()
        Me.lblTotalAssessedAmountOutstanding = New System.Windows.Forms.Label()
        Me.lblTotalAssessedFee = New System.Windows.Forms.Label()
        Me.lblTotalAssessedFineAmount = New System.Windows.Forms.Label()
        Me.lblTotalAssessedInterestDue = New System.Windows.Forms.Label()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.mnuAddFees = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DeleteSelectedFee = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AssessFees = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecalculateDisbursements = New System.Windows.Forms.ToolStripButton()
        Me.btnTransactions = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Interest = New System.Windows.Forms.ToolStripButton()
        Me.btnPayoffCalculator = New System.Windows.Forms.ToolStripButton()
        Me.managewaives = New System.Windows.Forms.ToolStripButton()
        Me.Lien = New System.Windows.Forms.ToolStripButton()
        Me.UpdateFees = New System.Windows.Forms.ToolStripButton()
        Me.btnFeesCustomReport = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.fgTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWorkArea.SuspendLayout()
        CType(Me.ugbFeeDisbursements, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbFeeDisbursements.SuspendLayout()
        CType(Me.ugbFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbFees.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgTransactions
        '
        Me.fgTransactions.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgTransactions.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D
        Me.fgTransactions.ColumnInfo = resources.GetString("fgTransactions.ColumnInfo")
        Me.fgTransactions.ExtendLastCol = True
        Me.fgTransactions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgTransactions.Location = New System.Drawing.Point(87, 57)
        Me.fgTransactions.Name = "fgTransactions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgTransactions, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgTransactions, Nothing)
        Me.fgTransactions.Rows.Count = 10
        Me.fgTransactions.Rows.DefaultSize = 19
        Me.fgTransactions.Rows.MinSize = 20
        Me.fgTransactions.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgTransactions.ShowCursor = True
        Me.fgTransactions.Size = New System.Drawing.Size(854, 212)
        Me.fgTransactions.StyleInfo = resources.GetString("fgTransactions.StyleInfo")
        Me.fgTransactions.TabIndex = 5
        '
        'fgFees
        '
        Me.fgFees.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgFees.AutoGenerateColumns = False
        Me.fgFees.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.[None]
        Me.fgFees.ColumnInfo = resources.GetString("fgFees.ColumnInfo")
        Me.fgFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgFees.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgFees.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgFees.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgFees.Location = New System.Drawing.Point(3, 21)
        Me.fgFees.Name = "fgFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgFees, Nothing)
        Me.fgFees.Rows.Count = 2
        Me.fgFees.Rows.DefaultSize = 19
        Me.fgFees.Rows.MinSize = 20
        Me.fgFees.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgFees.Size = New System.Drawing.Size(1119, 206)
        Me.fgFees.StyleInfo = resources.GetString("fgFees.StyleInfo")
        Me.fgFees.TabIndex = 0
        '
        'pnlWorkArea
        '
        Me.pnlWorkArea.Controls.Add(Me.ugbFeeDisbursements)
        Me.pnlWorkArea.Controls.Add(Me.splFees)
        Me.pnlWorkArea.Controls.Add(Me.ugbFees)
        Me.pnlWorkArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlWorkArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWorkArea.Location = New System.Drawing.Point(0, 25)
        Me.pnlWorkArea.Name = "pnlWorkArea"
        Me.pnlWorkArea.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlWorkArea, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlWorkArea, Nothing)
        Me.pnlWorkArea.Size = New System.Drawing.Size(1125, 469)
        Me.pnlWorkArea.TabIndex = 0
        '
        'ugbFeeDisbursements
        '
        Me.ugbFeeDisbursements.Controls.Add(Me.pnlFeeDisbursements)
        Me.ugbFeeDisbursements.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbFeeDisbursements.HeaderAppearance = Appearance1
        Me.ugbFeeDisbursements.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbFeeDisbursements.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbFeeDisbursements.Location = New System.Drawing.Point(0, 303)
        Me.ugbFeeDisbursements.Name = "ugbFeeDisbursements"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbFeeDisbursements, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbFeeDisbursements, Nothing)
        Me.ugbFeeDisbursements.Size = New System.Drawing.Size(1125, 166)
        Me.ugbFeeDisbursements.TabIndex = 5
        Me.ugbFeeDisbursements.Text = "Fee Disbursements"
        Me.ugbFeeDisbursements.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlFeeDisbursements
        '
        Me.pnlFeeDisbursements.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFeeDisbursements.Location = New System.Drawing.Point(3, 21)
        Me.pnlFeeDisbursements.Name = "pnlFeeDisbursements"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlFeeDisbursements, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlFeeDisbursements, Nothing)
        Me.pnlFeeDisbursements.Size = New System.Drawing.Size(1119, 142)
        Me.pnlFeeDisbursements.TabIndex = 3
        '
        'splFees
        '
        Me.splFees.BackColor = System.Drawing.Color.AliceBlue
        Me.splFees.Dock = System.Windows.Forms.DockStyle.Top
        Me.splFees.Location = New System.Drawing.Point(0, 300)
        Me.splFees.Name = "splFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.splFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.splFees, Nothing)
        Me.splFees.Size = New System.Drawing.Size(1125, 3)
        Me.splFees.TabIndex = 4
        Me.splFees.TabStop = False
        '
        'ugbFees
        '
        Me.ugbFees.Controls.Add(Me.fgFees)
        Me.ugbFees.Controls.Add(Me.Panel1)
        Me.ugbFees.Dock = System.Windows.Forms.DockStyle.Top
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbFees.HeaderAppearance = Appearance2
        Me.ugbFees.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbFees.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbFees.Location = New System.Drawing.Point(0, 4)
        Me.ugbFees.Name = "ugbFees"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbFees, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbFees, Nothing)
        Me.ugbFees.Size = New System.Drawing.Size(1125, 296)
        Me.ugbFees.TabIndex = 3
        Me.ugbFees.Text = "Fees"
        Me.ugbFees.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblHoldingPaid)
        Me.Panel1.Controls.Add(Me.lblHoldingWaived)
        Me.Panel1.Controls.Add(Me.lblHoldingAccounts)
        Me.Panel1.Controls.Add(Me.lblHoldingOutstanding)
        Me.Panel1.Controls.Add(Me.lblHoldingTotal)
        Me.Panel1.Controls.Add(Me.lblLine)
        Me.Panel1.Controls.Add(Me.lblTotalAssessedAmountPaid)
        Me.Panel1.Controls.Add(Me.lblTotalAssessedLienAmount)
        Me.Panel1.Controls.Add(Me.lblTotalAmountPaid)
        Me.Panel1.Controls.Add(Me.lblTotalLienAmount)
        Me.Panel1.Controls.Add(Me.lblTotalAssessedWaivedAmount)
        Me.Panel1.Controls.Add(Me.lblInterestDue)
        Me.Panel1.Controls.Add(Me.lblTotalWaivedAmount)
        Me.Panel1.Controls.Add(Me.lblTotals)
        Me.Panel1.Controls.Add(Me.lblTotalAmountOutstanding)
        Me.Panel1.Controls.Add(Me.lblTotalFee)
        Me.Panel1.Controls.Add(Me.lblTotalFineAmount)
        Me.Panel1.Controls.Add(Me.lblAssessedTotals)
        Me.Panel1.Controls.Add(Me.lblTotalAssessedAmountOutstanding)
        Me.Panel1.Controls.Add(Me.lblTotalAssessedFee)
        Me.Panel1.Controls.Add(Me.lblTotalAssessedFineAmount)
        Me.Panel1.Controls.Add(Me.lblTotalAssessedInterestDue)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 227)
        Me.Panel1.Name = "Panel1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel1, Nothing)
        Me.Panel1.Size = New System.Drawing.Size(1119, 66)
        Me.Panel1.TabIndex = 1
        '
        'lblHoldingPaid
        '
        Me.lblHoldingPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoldingPaid.Location = New System.Drawing.Point(530, 23)
        Me.lblHoldingPaid.Name = "lblHoldingPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblHoldingPaid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblHoldingPaid, Nothing)
        Me.lblHoldingPaid.Size = New System.Drawing.Size(70, 20)
        Me.lblHoldingPaid.TabIndex = 19
        Me.lblHoldingPaid.Text = "$0.00"
        Me.lblHoldingPaid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHoldingWaived
        '
        Me.lblHoldingWaived.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoldingWaived.Location = New System.Drawing.Point(600, 23)
        Me.lblHoldingWaived.Name = "lblHoldingWaived"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblHoldingWaived, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblHoldingWaived, Nothing)
        Me.lblHoldingWaived.Size = New System.Drawing.Size(70, 20)
        Me.lblHoldingWaived.TabIndex = 22
        Me.lblHoldingWaived.Text = "$0.00"
        Me.lblHoldingWaived.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHoldingAccounts
        '
        Me.lblHoldingAccounts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoldingAccounts.Location = New System.Drawing.Point(266, 23)
        Me.lblHoldingAccounts.Name = "lblHoldingAccounts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblHoldingAccounts, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblHoldingAccounts, Nothing)
        Me.lblHoldingAccounts.Size = New System.Drawing.Size(111, 20)
        Me.lblHoldingAccounts.TabIndex = 21
        Me.lblHoldingAccounts.Text = "Holding Fees"
        Me.lblHoldingAccounts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHoldingOutstanding
        '
        Me.lblHoldingOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoldingOutstanding.Location = New System.Drawing.Point(670, 23)
        Me.lblHoldingOutstanding.Name = "lblHoldingOutstanding"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblHoldingOutstanding, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblHoldingOutstanding, Nothing)
        Me.lblHoldingOutstanding.Size = New System.Drawing.Size(70, 20)
        Me.lblHoldingOutstanding.TabIndex = 20
        Me.lblHoldingOutstanding.Text = "$0.00"
        Me.lblHoldingOutstanding.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHoldingTotal
        '
        Me.lblHoldingTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoldingTotal.Location = New System.Drawing.Point(460, 23)
        Me.lblHoldingTotal.Name = "lblHoldingTotal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblHoldingTotal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblHoldingTotal, Nothing)
        Me.lblHoldingTotal.Size = New System.Drawing.Size(70, 20)
        Me.lblHoldingTotal.TabIndex = 18
        Me.lblHoldingTotal.Text = "$0.00"
        Me.lblHoldingTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLine.Location = New System.Drawing.Point(393, 4)
        Me.lblLine.Name = "lblLine"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLine, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLine, Nothing)
        Me.lblLine.Size = New System.Drawing.Size(356, 1)
        Me.lblLine.TabIndex = 5
        '
        'lblTotalAssessedAmountPaid
        '
        Me.lblTotalAssessedAmountPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAssessedAmountPaid.Location = New System.Drawing.Point(530, 3)
        Me.lblTotalAssessedAmountPaid.Name = "lblTotalAssessedAmountPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAssessedAmountPaid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAssessedAmountPaid, Nothing)
        Me.lblTotalAssessedAmountPaid.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAssessedAmountPaid.TabIndex = 2
        Me.lblTotalAssessedAmountPaid.Text = "$0.00"
        Me.lblTotalAssessedAmountPaid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAssessedLienAmount
        '
        Me.lblTotalAssessedLienAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAssessedLienAmount.Location = New System.Drawing.Point(530, 3)
        Me.lblTotalAssessedLienAmount.Name = "lblTotalAssessedLienAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAssessedLienAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAssessedLienAmount, Nothing)
        Me.lblTotalAssessedLienAmount.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAssessedLienAmount.TabIndex = 15
        Me.lblTotalAssessedLienAmount.Text = "$0.00"
        Me.lblTotalAssessedLienAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAmountPaid
        '
        Me.lblTotalAmountPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmountPaid.Location = New System.Drawing.Point(530, 43)
        Me.lblTotalAmountPaid.Name = "lblTotalAmountPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAmountPaid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAmountPaid, Nothing)
        Me.lblTotalAmountPaid.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAmountPaid.TabIndex = 8
        Me.lblTotalAmountPaid.Text = "$0.00"
        Me.lblTotalAmountPaid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalLienAmount
        '
        Me.lblTotalLienAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLienAmount.Location = New System.Drawing.Point(530, 23)
        Me.lblTotalLienAmount.Name = "lblTotalLienAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalLienAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalLienAmount, Nothing)
        Me.lblTotalLienAmount.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalLienAmount.TabIndex = 14
        Me.lblTotalLienAmount.Text = "$0.00"
        Me.lblTotalLienAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAssessedWaivedAmount
        '
        Me.lblTotalAssessedWaivedAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAssessedWaivedAmount.Location = New System.Drawing.Point(600, 3)
        Me.lblTotalAssessedWaivedAmount.Name = "lblTotalAssessedWaivedAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAssessedWaivedAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAssessedWaivedAmount, Nothing)
        Me.lblTotalAssessedWaivedAmount.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAssessedWaivedAmount.TabIndex = 13
        Me.lblTotalAssessedWaivedAmount.Text = "$0.00"
        Me.lblTotalAssessedWaivedAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInterestDue
        '
        Me.lblInterestDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterestDue.Location = New System.Drawing.Point(530, 23)
        Me.lblInterestDue.Name = "lblInterestDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInterestDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInterestDue, Nothing)
        Me.lblInterestDue.Size = New System.Drawing.Size(70, 20)
        Me.lblInterestDue.TabIndex = 12
        Me.lblInterestDue.Text = "$0.00"
        Me.lblInterestDue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalWaivedAmount
        '
        Me.lblTotalWaivedAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalWaivedAmount.Location = New System.Drawing.Point(600, 43)
        Me.lblTotalWaivedAmount.Name = "lblTotalWaivedAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalWaivedAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalWaivedAmount, Nothing)
        Me.lblTotalWaivedAmount.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalWaivedAmount.TabIndex = 11
        Me.lblTotalWaivedAmount.Text = "$0.00"
        Me.lblTotalWaivedAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotals
        '
        Me.lblTotals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotals.Location = New System.Drawing.Point(266, 43)
        Me.lblTotals.Name = "lblTotals"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotals, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotals, Nothing)
        Me.lblTotals.Size = New System.Drawing.Size(111, 20)
        Me.lblTotals.TabIndex = 10
        Me.lblTotals.Text = "Total Fees"
        Me.lblTotals.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAmountOutstanding
        '
        Me.lblTotalAmountOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmountOutstanding.Location = New System.Drawing.Point(670, 43)
        Me.lblTotalAmountOutstanding.Name = "lblTotalAmountOutstanding"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAmountOutstanding, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAmountOutstanding, Nothing)
        Me.lblTotalAmountOutstanding.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAmountOutstanding.TabIndex = 9
        Me.lblTotalAmountOutstanding.Text = "$0.00"
        Me.lblTotalAmountOutstanding.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalFee
        '
        Me.lblTotalFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFee.Location = New System.Drawing.Point(460, 43)
        Me.lblTotalFee.Name = "lblTotalFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalFee, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalFee, Nothing)
        Me.lblTotalFee.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalFee.TabIndex = 7
        Me.lblTotalFee.Text = "$0.00"
        Me.lblTotalFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalFineAmount
        '
        Me.lblTotalFineAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFineAmount.Location = New System.Drawing.Point(390, 43)
        Me.lblTotalFineAmount.Name = "lblTotalFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalFineAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalFineAmount, Nothing)
        Me.lblTotalFineAmount.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalFineAmount.TabIndex = 6
        Me.lblTotalFineAmount.Text = "$0.00"
        Me.lblTotalFineAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalFineAmount.Visible = False
        '
        'lblAssessedTotals
        '
        Me.lblAssessedTotals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssessedTotals.Location = New System.Drawing.Point(266, 3)
        Me.lblAssessedTotals.Name = "lblAssessedTotals"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAssessedTotals, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAssessedTotals, Nothing)
        Me.lblAssessedTotals.Size = New System.Drawing.Size(111, 20)
        Me.lblAssessedTotals.TabIndex = 4
        Me.lblAssessedTotals.Text = "Assessed Fees"
        Me.lblAssessedTotals.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAssessedAmountOutstanding
        '
        Me.lblTotalAssessedAmountOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAssessedAmountOutstanding.Location = New System.Drawing.Point(670, 3)
        Me.lblTotalAssessedAmountOutstanding.Name = "lblTotalAssessedAmountOutstanding"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAssessedAmountOutstanding, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAssessedAmountOutstanding, Nothing)
        Me.lblTotalAssessedAmountOutstanding.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAssessedAmountOutstanding.TabIndex = 3
        Me.lblTotalAssessedAmountOutstanding.Text = "$0.00"
        Me.lblTotalAssessedAmountOutstanding.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAssessedFee
        '
        Me.lblTotalAssessedFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAssessedFee.Location = New System.Drawing.Point(460, 3)
        Me.lblTotalAssessedFee.Name = "lblTotalAssessedFee"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAssessedFee, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAssessedFee, Nothing)
        Me.lblTotalAssessedFee.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAssessedFee.TabIndex = 1
        Me.lblTotalAssessedFee.Text = "$0.00"
        Me.lblTotalAssessedFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalAssessedFineAmount
        '
        Me.lblTotalAssessedFineAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAssessedFineAmount.Location = New System.Drawing.Point(390, 3)
        Me.lblTotalAssessedFineAmount.Name = "lblTotalAssessedFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAssessedFineAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAssessedFineAmount, Nothing)
        Me.lblTotalAssessedFineAmount.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAssessedFineAmount.TabIndex = 0
        Me.lblTotalAssessedFineAmount.Text = "$0.00"
        Me.lblTotalAssessedFineAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalAssessedFineAmount.Visible = False
        '
        'lblTotalAssessedInterestDue
        '
        Me.lblTotalAssessedInterestDue.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalAssessedInterestDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAssessedInterestDue.Location = New System.Drawing.Point(530, 3)
        Me.lblTotalAssessedInterestDue.Name = "lblTotalAssessedInterestDue"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAssessedInterestDue, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAssessedInterestDue, Nothing)
        Me.lblTotalAssessedInterestDue.Size = New System.Drawing.Size(70, 20)
        Me.lblTotalAssessedInterestDue.TabIndex = 16
        Me.lblTotalAssessedInterestDue.Text = "$0.00"
        Me.lblTotalAssessedInterestDue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddFees, Me.DeleteSelectedFee, Me.ToolStripSeparator1, Me.AssessFees, Me.ToolStripSeparator2, Me.RecalculateDisbursements, Me.btnTransactions, Me.Interest, Me.btnPayoffCalculator, Me.managewaives, Me.Lien, Me.UpdateFees, Me.btnFeesCustomReport})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utmMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utmMain, Nothing)
        Me.utmMain.Size = New System.Drawing.Size(1125, 25)
        Me.utmMain.TabIndex = 10
        Me.utmMain.Text = "ToolStrip1"
        '
        'mnuAddFees
        '
        Me.mnuAddFees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.mnuAddFees.Image = My.Resources.Resources.Add_16
        Me.mnuAddFees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuAddFees.Name = "mnuAddFees"
        Me.mnuAddFees.Size = New System.Drawing.Size(84, 22)
        Me.mnuAddFees.Text = "Add Fees"
        '
        'DeleteSelectedFee
        '
        Me.DeleteSelectedFee.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.DeleteSelectedFee.Image = My.Resources.Resources.Delete_16
        Me.DeleteSelectedFee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteSelectedFee.Name = "DeleteSelectedFee"
        Me.DeleteSelectedFee.Size = New System.Drawing.Size(128, 22)
        Me.DeleteSelectedFee.Text = "Delete Selected Fee"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'AssessFees
        '
        Me.AssessFees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.AssessFees.Image = My.Resources.Resources.Task_16
        Me.AssessFees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AssessFees.Name = "AssessFees"
        Me.AssessFees.Size = New System.Drawing.Size(104, 22)
        Me.AssessFees.Text = "Assess All Fees"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'RecalculateDisbursements
        '
        Me.RecalculateDisbursements.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RecalculateDisbursements.Image = My.Resources.Resources.RefreshDisbursement
        Me.RecalculateDisbursements.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RecalculateDisbursements.Name = "RecalculateDisbursements"
        Me.RecalculateDisbursements.Size = New System.Drawing.Size(23, 22)
        Me.RecalculateDisbursements.Text = "Recalculate Disbursements"
        '
        'btnTransactions
        '
        Me.btnTransactions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnTransactions.Image = My.Resources.Resources.General_Ledger
        Me.btnTransactions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTransactions.Name = "btnTransactions"
        Me.btnTransactions.Size = New System.Drawing.Size(102, 22)
        Me.btnTransactions.Text = "Transactions"
        '
        'Interest
        '
        Me.Interest.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Interest.Image = My.Resources.Resources.Sign_Dollar___Green_16
        Me.Interest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Interest.Name = "Interest"
        Me.Interest.Size = New System.Drawing.Size(66, 22)
        Me.Interest.Text = "Interest"
        '
        'btnPayoffCalculator
        '
        Me.btnPayoffCalculator.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPayoffCalculator.Image = My.Resources.Resources.Accounts_16
        Me.btnPayoffCalculator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPayoffCalculator.Name = "btnPayoffCalculator"
        Me.btnPayoffCalculator.Size = New System.Drawing.Size(118, 22)
        Me.btnPayoffCalculator.Text = "Payoff Calculator"
        '
        'managewaives
        '
        Me.managewaives.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.managewaives.Image = My.Resources.Resources.Portfolio_16
        Me.managewaives.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.managewaives.Name = "managewaives"
        Me.managewaives.Size = New System.Drawing.Size(110, 22)
        Me.managewaives.Text = "Manage Waives"
        '
        'Lien
        '
        Me.Lien.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Lien.Image = My.Resources.Resources.Portfolio_16
        Me.Lien.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Lien.Name = "Lien"
        Me.Lien.Size = New System.Drawing.Size(100, 22)
        Me.Lien.Text = "Manage Liens"
        '
        'UpdateFees
        '
        Me.UpdateFees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.UpdateFees.Image = My.Resources.Resources.Calendar_New_16
        Me.UpdateFees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.UpdateFees.Name = "UpdateFees"
        Me.UpdateFees.Size = New System.Drawing.Size(91, 22)
        Me.UpdateFees.Text = "Update Fees"
        '
        'btnFeesCustomReport
        '
        Me.btnFeesCustomReport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFeesCustomReport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnFeesCustomReport.Image = My.Resources.Resources.Calculator_16
        Me.btnFeesCustomReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFeesCustomReport.Name = "btnFeesCustomReport"
        Me.btnFeesCustomReport.Size = New System.Drawing.Size(23, 22)
        Me.btnFeesCustomReport.Text = "Run Report"
        '
        'ucCaseFeesGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlWorkArea)
        Me.Controls.Add(Me.fgTransactions)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucCaseFeesGrid"
        Me.Size = New System.Drawing.Size(1125, 494)
        CType(Me.fgTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWorkArea.ResumeLayout(False)
        CType(Me.ugbFeeDisbursements, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbFeeDisbursements.ResumeLayout(False)
        CType(Me.ugbFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbFees.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
