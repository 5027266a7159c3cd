<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseRestitution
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseRestitution))
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ugbPaymentHistory = New Infragistics.Win.Misc.UltraGroupBox
        Me.fgPayments = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.ugbRelatedCases = New Infragistics.Win.Misc.UltraGroupBox
        Me.fgRelatedCases = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.gbRestitutionInformation = New Infragistics.Win.Misc.UltraGroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pbAmounts = New System.Windows.Forms.PictureBox
        Me.lblTotalRestitutionAmount = New System.Windows.Forms.Label
        Me.lblRestitutionAmount = New System.Windows.Forms.Label
        Me.lblAmountOutstandingLabel = New System.Windows.Forms.Label
        Me.lblAmountPaidLabel = New System.Windows.Forms.Label
        Me.lblTotalAmountPaid = New System.Windows.Forms.Label
        Me.lblTotalAmountOutstanding = New System.Windows.Forms.Label
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.gbVictimInformation = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlVictimInfo = New System.Windows.Forms.Panel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.lblVictimType = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.lblVictimName = New System.Windows.Forms.Label
        Me.ugbResponsibleAmounts = New Infragistics.Win.Misc.UltraGroupBox
        Me.fgResponsibleAmounts = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.fgDetails = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.utmMain = New System.Windows.Forms.ToolStrip
        Me.btnAddCase = New System.Windows.Forms.ToolStripButton
        Me.btnRemoveCase = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnAddDetail = New System.Windows.Forms.ToolStripButton
        Me.btnRemoveDetail = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btnChangeVictim = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btnCreateFees = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.ugbPaymentHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPaymentHistory.SuspendLayout()
        CType(Me.fgPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbRelatedCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbRelatedCases.SuspendLayout()
        CType(Me.fgRelatedCases, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbRestitutionInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRestitutionInformation.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pbAmounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.gbVictimInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbVictimInformation.SuspendLayout()
        Me.pnlVictimInfo.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.ugbResponsibleAmounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbResponsibleAmounts.SuspendLayout()
        CType(Me.fgResponsibleAmounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBase.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ugbPaymentHistory)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Splitter2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ugbRelatedCases)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Splitter1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbRestitutionInformation)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraGroupBox1)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Size = New System.Drawing.Size(1000, 351)
        Me.SplitContainer1.SplitterDistance = 356
        Me.SplitContainer1.TabIndex = 2
        '
        'ugbPaymentHistory
        '
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbPaymentHistory.ContentAreaAppearance = Appearance1
        Me.ugbPaymentHistory.Controls.Add(Me.fgPayments)
        Me.ugbPaymentHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbPaymentHistory.HeaderAppearance = Appearance2
        Me.ugbPaymentHistory.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbPaymentHistory.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbPaymentHistory.Location = New System.Drawing.Point(4, 214)
        Me.ugbPaymentHistory.Name = "ugbPaymentHistory"
        Me.ugbPaymentHistory.Size = New System.Drawing.Size(348, 133)
        Me.ugbPaymentHistory.TabIndex = 9
        Me.ugbPaymentHistory.Text = "Payment History"
        Me.ugbPaymentHistory.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'fgPayments
        '
        Me.fgPayments.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPayments.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPayments.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPayments.ColumnInfo = resources.GetString("fgPayments.ColumnInfo")
        Me.fgPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPayments.ExtendLastCol = True
        Me.fgPayments.Location = New System.Drawing.Point(3, 21)
        Me.fgPayments.Name = "fgPayments"
        Me.fgPayments.Rows.Count = 5
        Me.fgPayments.Rows.DefaultSize = 17
        Me.fgPayments.Rows.MinSize = 20
        Me.fgPayments.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgPayments.Size = New System.Drawing.Size(342, 109)
        Me.fgPayments.StyleInfo = resources.GetString("fgPayments.StyleInfo")
        Me.fgPayments.TabIndex = 10
        '
        'Splitter2
        '
        Me.Splitter2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(4, 209)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(348, 5)
        Me.Splitter2.TabIndex = 11
        Me.Splitter2.TabStop = False
        '
        'ugbRelatedCases
        '
        Appearance3.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbRelatedCases.ContentAreaAppearance = Appearance3
        Me.ugbRelatedCases.Controls.Add(Me.fgRelatedCases)
        Me.ugbRelatedCases.Dock = System.Windows.Forms.DockStyle.Top
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbRelatedCases.HeaderAppearance = Appearance4
        Me.ugbRelatedCases.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbRelatedCases.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbRelatedCases.Location = New System.Drawing.Point(4, 109)
        Me.ugbRelatedCases.Name = "ugbRelatedCases"
        Me.ugbRelatedCases.Size = New System.Drawing.Size(348, 100)
        Me.ugbRelatedCases.TabIndex = 10
        Me.ugbRelatedCases.Text = "Related Cases"
        Me.ugbRelatedCases.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'fgRelatedCases
        '
        Me.fgRelatedCases.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgRelatedCases.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgRelatedCases.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgRelatedCases.ColumnInfo = resources.GetString("fgRelatedCases.ColumnInfo")
        Me.fgRelatedCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgRelatedCases.ExtendLastCol = True
        Me.fgRelatedCases.Location = New System.Drawing.Point(3, 21)
        Me.fgRelatedCases.Name = "fgRelatedCases"
        Me.fgRelatedCases.Rows.Count = 5
        Me.fgRelatedCases.Rows.DefaultSize = 17
        Me.fgRelatedCases.Rows.MinSize = 20
        Me.fgRelatedCases.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgRelatedCases.Size = New System.Drawing.Size(342, 76)
        Me.fgRelatedCases.StyleInfo = resources.GetString("fgRelatedCases.StyleInfo")
        Me.fgRelatedCases.TabIndex = 11
        '
        'Splitter1
        '
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(4, 104)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(348, 5)
        Me.Splitter1.TabIndex = 9
        Me.Splitter1.TabStop = False
        '
        'gbRestitutionInformation
        '
        Appearance5.BackColor = System.Drawing.Color.AliceBlue
        Me.gbRestitutionInformation.ContentAreaAppearance = Appearance5
        Me.gbRestitutionInformation.Controls.Add(Me.Panel1)
        Me.gbRestitutionInformation.Dock = System.Windows.Forms.DockStyle.Top
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Me.gbRestitutionInformation.HeaderAppearance = Appearance6
        Me.gbRestitutionInformation.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.gbRestitutionInformation.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.gbRestitutionInformation.Location = New System.Drawing.Point(4, 4)
        Me.gbRestitutionInformation.Name = "gbRestitutionInformation"
        Me.gbRestitutionInformation.Size = New System.Drawing.Size(348, 100)
        Me.gbRestitutionInformation.TabIndex = 8
        Me.gbRestitutionInformation.Text = "Total Restitution"
        Me.gbRestitutionInformation.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pbAmounts)
        Me.Panel1.Controls.Add(Me.lblTotalRestitutionAmount)
        Me.Panel1.Controls.Add(Me.lblRestitutionAmount)
        Me.Panel1.Controls.Add(Me.lblAmountOutstandingLabel)
        Me.Panel1.Controls.Add(Me.lblAmountPaidLabel)
        Me.Panel1.Controls.Add(Me.lblTotalAmountPaid)
        Me.Panel1.Controls.Add(Me.lblTotalAmountOutstanding)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 76)
        Me.Panel1.TabIndex = 0
        '
        'pbAmounts
        '
        Me.pbAmounts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbAmounts.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Accounts_32
        Me.pbAmounts.Location = New System.Drawing.Point(293, 10)
        Me.pbAmounts.Name = "pbAmounts"
        Me.pbAmounts.Size = New System.Drawing.Size(32, 32)
        Me.pbAmounts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbAmounts.TabIndex = 8
        Me.pbAmounts.TabStop = False
        Me.BaseTooltip.SetToolTip(Me.pbAmounts, "Responsible Amounts")
        '
        'lblTotalRestitutionAmount
        '
        Me.lblTotalRestitutionAmount.Location = New System.Drawing.Point(113, 10)
        Me.lblTotalRestitutionAmount.Name = "lblTotalRestitutionAmount"
        Me.lblTotalRestitutionAmount.Size = New System.Drawing.Size(103, 13)
        Me.lblTotalRestitutionAmount.TabIndex = 7
        Me.lblTotalRestitutionAmount.Text = "RestitutionAmount"
        Me.lblTotalRestitutionAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRestitutionAmount
        '
        Me.lblRestitutionAmount.AutoSize = True
        Me.lblRestitutionAmount.Location = New System.Drawing.Point(13, 10)
        Me.lblRestitutionAmount.Name = "lblRestitutionAmount"
        Me.lblRestitutionAmount.Size = New System.Drawing.Size(70, 13)
        Me.lblRestitutionAmount.TabIndex = 0
        Me.lblRestitutionAmount.Text = "Total Amount"
        '
        'lblAmountOutstandingLabel
        '
        Me.lblAmountOutstandingLabel.AutoSize = True
        Me.lblAmountOutstandingLabel.Location = New System.Drawing.Point(13, 56)
        Me.lblAmountOutstandingLabel.Name = "lblAmountOutstandingLabel"
        Me.lblAmountOutstandingLabel.Size = New System.Drawing.Size(91, 13)
        Me.lblAmountOutstandingLabel.TabIndex = 4
        Me.lblAmountOutstandingLabel.Text = "Total Outstanding"
        '
        'lblAmountPaidLabel
        '
        Me.lblAmountPaidLabel.AutoSize = True
        Me.lblAmountPaidLabel.Location = New System.Drawing.Point(13, 33)
        Me.lblAmountPaidLabel.Name = "lblAmountPaidLabel"
        Me.lblAmountPaidLabel.Size = New System.Drawing.Size(55, 13)
        Me.lblAmountPaidLabel.TabIndex = 2
        Me.lblAmountPaidLabel.Text = "Total Paid"
        '
        'lblTotalAmountPaid
        '
        Me.lblTotalAmountPaid.Location = New System.Drawing.Point(113, 33)
        Me.lblTotalAmountPaid.Name = "lblTotalAmountPaid"
        Me.lblTotalAmountPaid.Size = New System.Drawing.Size(103, 13)
        Me.lblTotalAmountPaid.TabIndex = 5
        Me.lblTotalAmountPaid.Text = "Amount Paid"
        Me.lblTotalAmountPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalAmountOutstanding
        '
        Me.lblTotalAmountOutstanding.Location = New System.Drawing.Point(113, 56)
        Me.lblTotalAmountOutstanding.Name = "lblTotalAmountOutstanding"
        Me.lblTotalAmountOutstanding.Size = New System.Drawing.Size(103, 13)
        Me.lblTotalAmountOutstanding.TabIndex = 6
        Me.lblTotalAmountOutstanding.Text = "Amount Outstanding"
        Me.lblTotalAmountOutstanding.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UltraGroupBox1
        '
        Appearance7.BackColor = System.Drawing.Color.AliceBlue
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance7
        Me.UltraGroupBox1.Controls.Add(Me.gbVictimInformation)
        Me.UltraGroupBox1.Controls.Add(Me.Splitter3)
        Me.UltraGroupBox1.Controls.Add(Me.fgDetails)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance8
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(632, 343)
        Me.UltraGroupBox1.TabIndex = 10
        Me.UltraGroupBox1.Text = "Restitution Details"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'gbVictimInformation
        '
        Appearance9.BackColor = System.Drawing.Color.AliceBlue
        Me.gbVictimInformation.ContentAreaAppearance = Appearance9
        Me.gbVictimInformation.Controls.Add(Me.pnlVictimInfo)
        Me.gbVictimInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.Name = "Tahoma"
        Me.gbVictimInformation.HeaderAppearance = Appearance10
        Me.gbVictimInformation.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.gbVictimInformation.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.gbVictimInformation.Location = New System.Drawing.Point(3, 169)
        Me.gbVictimInformation.Name = "gbVictimInformation"
        Me.gbVictimInformation.Size = New System.Drawing.Size(626, 171)
        Me.gbVictimInformation.TabIndex = 12
        Me.gbVictimInformation.Text = "Victim Information"
        Me.gbVictimInformation.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlVictimInfo
        '
        Me.pnlVictimInfo.AutoScroll = True
        Me.pnlVictimInfo.Controls.Add(Me.SplitContainer2)
        Me.pnlVictimInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVictimInfo.Location = New System.Drawing.Point(3, 21)
        Me.pnlVictimInfo.Name = "pnlVictimInfo"
        Me.pnlVictimInfo.Size = New System.Drawing.Size(620, 147)
        Me.pnlVictimInfo.TabIndex = 9
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblVictimType)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblAddress)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblVictimName)
        Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(4)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ugbResponsibleAmounts)
        Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(4)
        Me.SplitContainer2.Size = New System.Drawing.Size(620, 147)
        Me.SplitContainer2.SplitterDistance = 193
        Me.SplitContainer2.TabIndex = 3
        '
        'lblVictimType
        '
        Me.lblVictimType.AutoSize = True
        Me.lblVictimType.Location = New System.Drawing.Point(21, 32)
        Me.lblVictimType.Name = "lblVictimType"
        Me.lblVictimType.Size = New System.Drawing.Size(31, 13)
        Me.lblVictimType.TabIndex = 0
        Me.lblVictimType.Text = "VICT"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(21, 63)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(105, 39)
        Me.lblAddress.TabIndex = 2
        Me.lblAddress.Text = "123 Main Street" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Anytown, FL 312321" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(407) 555-1212" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblVictimName
        '
        Me.lblVictimName.AutoSize = True
        Me.lblVictimName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVictimName.Location = New System.Drawing.Point(21, 47)
        Me.lblVictimName.Name = "lblVictimName"
        Me.lblVictimName.Size = New System.Drawing.Size(147, 13)
        Me.lblVictimName.TabIndex = 1
        Me.lblVictimName.Text = "VICTIM NOT SELECTED"
        '
        'ugbResponsibleAmounts
        '
        Appearance11.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbResponsibleAmounts.ContentAreaAppearance = Appearance11
        Me.ugbResponsibleAmounts.Controls.Add(Me.fgResponsibleAmounts)
        Me.ugbResponsibleAmounts.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Tahoma"
        Me.ugbResponsibleAmounts.HeaderAppearance = Appearance12
        Me.ugbResponsibleAmounts.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbResponsibleAmounts.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbResponsibleAmounts.Location = New System.Drawing.Point(4, 4)
        Me.ugbResponsibleAmounts.Name = "ugbResponsibleAmounts"
        Me.ugbResponsibleAmounts.Size = New System.Drawing.Size(415, 139)
        Me.ugbResponsibleAmounts.TabIndex = 11
        Me.ugbResponsibleAmounts.Text = "Responsible Amounts"
        Me.ugbResponsibleAmounts.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'fgResponsibleAmounts
        '
        Me.fgResponsibleAmounts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgResponsibleAmounts.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgResponsibleAmounts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgResponsibleAmounts.ColumnInfo = resources.GetString("fgResponsibleAmounts.ColumnInfo")
        Me.fgResponsibleAmounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgResponsibleAmounts.ExtendLastCol = True
        Me.fgResponsibleAmounts.Location = New System.Drawing.Point(3, 21)
        Me.fgResponsibleAmounts.Name = "fgResponsibleAmounts"
        Me.fgResponsibleAmounts.Rows.Count = 5
        Me.fgResponsibleAmounts.Rows.DefaultSize = 17
        Me.fgResponsibleAmounts.Rows.MinSize = 20
        Me.fgResponsibleAmounts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgResponsibleAmounts.Size = New System.Drawing.Size(409, 115)
        Me.fgResponsibleAmounts.StyleInfo = resources.GetString("fgResponsibleAmounts.StyleInfo")
        Me.fgResponsibleAmounts.TabIndex = 11
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(3, 166)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(626, 3)
        Me.Splitter3.TabIndex = 11
        Me.Splitter3.TabStop = False
        '
        'fgDetails
        '
        Me.fgDetails.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDetails.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDetails.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDetails.ColumnInfo = resources.GetString("fgDetails.ColumnInfo")
        Me.fgDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgDetails.ExtendLastCol = True
        Me.fgDetails.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgDetails.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgDetails.Location = New System.Drawing.Point(3, 21)
        Me.fgDetails.Name = "fgDetails"
        Me.fgDetails.Rows.Count = 10
        Me.fgDetails.Rows.DefaultSize = 17
        Me.fgDetails.Rows.MinSize = 20
        Me.fgDetails.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDetails.Size = New System.Drawing.Size(626, 145)
        Me.fgDetails.StyleInfo = resources.GetString("fgDetails.StyleInfo")
        Me.fgDetails.TabIndex = 10
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.SplitContainer1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 25)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1000, 351)
        Me.pnlBase.TabIndex = 5
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddCase, Me.btnRemoveCase, Me.ToolStripSeparator1, Me.btnAddDetail, Me.btnRemoveDetail, Me.ToolStripSeparator2, Me.btnChangeVictim, Me.ToolStripSeparator3, Me.btnPrint, Me.ToolStripSeparator4, Me.btnCreateFees})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(1000, 25)
        Me.utmMain.TabIndex = 6
        Me.utmMain.Text = "ToolStrip1"
        '
        'btnAddCase
        '
        Me.btnAddCase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddCase.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.btnAddCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddCase.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Folder_Add_16
        Me.btnAddCase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddCase.Name = "btnAddCase"
        Me.btnAddCase.Size = New System.Drawing.Size(23, 22)
        Me.btnAddCase.Text = "Add Case"
        '
        'btnRemoveCase
        '
        Me.btnRemoveCase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRemoveCase.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.btnRemoveCase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRemoveCase.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Folder_Delete_16
        Me.btnRemoveCase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemoveCase.Name = "btnRemoveCase"
        Me.btnRemoveCase.Size = New System.Drawing.Size(23, 22)
        Me.btnRemoveCase.Text = "Remove Case"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnAddDetail
        '
        Me.btnAddDetail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddDetail.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.btnAddDetail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnAddDetail.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Citation_Add_16
        Me.btnAddDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddDetail.Name = "btnAddDetail"
        Me.btnAddDetail.Size = New System.Drawing.Size(23, 22)
        Me.btnAddDetail.Text = "Add Detail"
        '
        'btnRemoveDetail
        '
        Me.btnRemoveDetail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRemoveDetail.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.btnRemoveDetail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnRemoveDetail.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Citation_Delete_16
        Me.btnRemoveDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemoveDetail.Name = "btnRemoveDetail"
        Me.btnRemoveDetail.Size = New System.Drawing.Size(23, 22)
        Me.btnRemoveDetail.Text = "Remove Detail"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnChangeVictim
        '
        Me.btnChangeVictim.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnChangeVictim.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.btnChangeVictim.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnChangeVictim.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.edit_party_16
        Me.btnChangeVictim.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnChangeVictim.Name = "btnChangeVictim"
        Me.btnChangeVictim.Size = New System.Drawing.Size(23, 22)
        Me.btnChangeVictim.Text = "Change Victim"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPrint.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.btnPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(46, 22)
        Me.btnPrint.Text = "Print"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'btnCreateFees
        '
        Me.btnCreateFees.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.btnCreateFees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCreateFees.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Status_Flag_Red_16
        Me.btnCreateFees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCreateFees.Name = "btnCreateFees"
        Me.btnCreateFees.Size = New System.Drawing.Size(160, 22)
        Me.btnCreateFees.Text = "Create Restitution Fees"
        '
        'ucCaseRestitution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucCaseRestitution"
        Me.Size = New System.Drawing.Size(1000, 376)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.ugbPaymentHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPaymentHistory.ResumeLayout(False)
        CType(Me.fgPayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbRelatedCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbRelatedCases.ResumeLayout(False)
        CType(Me.fgRelatedCases, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbRestitutionInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRestitutionInformation.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbAmounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.gbVictimInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbVictimInformation.ResumeLayout(False)
        Me.pnlVictimInfo.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.ugbResponsibleAmounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbResponsibleAmounts.ResumeLayout(False)
        CType(Me.fgResponsibleAmounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBase.ResumeLayout(False)
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents pnlVictimInfo As System.Windows.Forms.Panel
    Private WithEvents gbRestitutionInformation As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents lblTotalRestitutionAmount As System.Windows.Forms.Label
    Private WithEvents lblRestitutionAmount As System.Windows.Forms.Label
    Private WithEvents lblTotalAmountOutstanding As System.Windows.Forms.Label
    Private WithEvents lblTotalAmountPaid As System.Windows.Forms.Label
    Private WithEvents lblAmountPaidLabel As System.Windows.Forms.Label
    Private WithEvents lblAmountOutstandingLabel As System.Windows.Forms.Label
    Private WithEvents fgPayments As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents ugbPaymentHistory As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Splitter2 As System.Windows.Forms.Splitter
    Private WithEvents ugbRelatedCases As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents fgRelatedCases As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents Splitter1 As System.Windows.Forms.Splitter
    Private WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents gbVictimInformation As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents lblAddress As System.Windows.Forms.Label
    Private WithEvents lblVictimName As System.Windows.Forms.Label
    Private WithEvents lblVictimType As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Private WithEvents ugbResponsibleAmounts As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents fgResponsibleAmounts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pbAmounts As System.Windows.Forms.PictureBox
    Friend WithEvents fgDetails As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddCase As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRemoveCase As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAddDetail As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRemoveDetail As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnChangeVictim As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCreateFees As System.Windows.Forms.ToolStripButton

End Class
