<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), System.ComponentModel.ToolboxItem(False)> _
Partial Class ucPlanDetails
    Inherits DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            DisposeToolbars(utmMain)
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPlanDetails))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbSchedule")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EditDueDates")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AdjustPayments")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EditPaymentPlanSchedule")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EditDueDates")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AdjustPayments")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EditPaymentPlanSchedule")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.scPaymentPlanDetails = New System.Windows.Forms.SplitContainer
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlPlanSummary = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPaymentPlanType = New System.Windows.Forms.Label
        Me.lblPaymentPlanTypeHeader = New System.Windows.Forms.Label
        Me.lblSentToCollections = New System.Windows.Forms.Label
        Me.pttSendToCollectionAgencyID = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.lblPartyName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lblInterestRate = New System.Windows.Forms.Label
        Me.lblAmountPaid = New System.Windows.Forms.Label
        Me.lblTotalAmount = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlPaymentSchedule = New System.Windows.Forms.Panel
        Me.scPaymentScheduleDetails = New System.Windows.Forms.SplitContainer
        Me.fgSchedule = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.fgTransaction = New C1.Win.C1FlexGrid.C1FlexGrid
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.scPaymentPlanDetails.Panel1.SuspendLayout()
        Me.scPaymentPlanDetails.Panel2.SuspendLayout()
        Me.scPaymentPlanDetails.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.pnlPlanSummary.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.pnlPaymentSchedule.SuspendLayout()
        Me.scPaymentScheduleDetails.Panel1.SuspendLayout()
        Me.scPaymentScheduleDetails.Panel2.SuspendLayout()
        Me.scPaymentScheduleDetails.SuspendLayout()
        CType(Me.fgSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgTransaction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'scPaymentPlanDetails
        '
        Me.scPaymentPlanDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scPaymentPlanDetails.IsSplitterFixed = True
        Me.scPaymentPlanDetails.Location = New System.Drawing.Point(0, 0)
        Me.scPaymentPlanDetails.Name = "scPaymentPlanDetails"
        Me.scPaymentPlanDetails.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scPaymentPlanDetails.Panel1
        '
        Me.scPaymentPlanDetails.Panel1.Controls.Add(Me.UltraGroupBox1)
        Me.scPaymentPlanDetails.Panel1.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scPaymentPlanDetails.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scPaymentPlanDetails.Panel1, Nothing)
        '
        'scPaymentPlanDetails.Panel2
        '
        Me.scPaymentPlanDetails.Panel2.Controls.Add(Me.UltraGroupBox2)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scPaymentPlanDetails.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scPaymentPlanDetails.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scPaymentPlanDetails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scPaymentPlanDetails, Nothing)
        Me.scPaymentPlanDetails.Size = New System.Drawing.Size(540, 488)
        Me.scPaymentPlanDetails.SplitterDistance = 148
        Me.scPaymentPlanDetails.TabIndex = 1
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.pnlPlanSummary)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance1
        Me.UltraGroupBox1.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.UltraGroupBox1.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 4)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox1, Nothing)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(540, 144)
        Me.UltraGroupBox1.TabIndex = 37
        Me.UltraGroupBox1.Text = "Payment Plan Summary"
        Me.UltraGroupBox1.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'pnlPlanSummary
        '
        Me.pnlPlanSummary.AutoScroll = True
        Me.pnlPlanSummary.Controls.Add(Me.Label4)
        Me.pnlPlanSummary.Controls.Add(Me.lblPaymentPlanType)
        Me.pnlPlanSummary.Controls.Add(Me.lblPaymentPlanTypeHeader)
        Me.pnlPlanSummary.Controls.Add(Me.lblSentToCollections)
        Me.pnlPlanSummary.Controls.Add(Me.pttSendToCollectionAgencyID)
        Me.pnlPlanSummary.Controls.Add(Me.lblPartyName)
        Me.pnlPlanSummary.Controls.Add(Me.Label5)
        Me.pnlPlanSummary.Controls.Add(Me.btnDelete)
        Me.pnlPlanSummary.Controls.Add(Me.lblInterestRate)
        Me.pnlPlanSummary.Controls.Add(Me.lblAmountPaid)
        Me.pnlPlanSummary.Controls.Add(Me.lblTotalAmount)
        Me.pnlPlanSummary.Controls.Add(Me.Label3)
        Me.pnlPlanSummary.Controls.Add(Me.Label2)
        Me.pnlPlanSummary.Controls.Add(Me.Label1)
        Me.pnlPlanSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPlanSummary.Location = New System.Drawing.Point(3, 21)
        Me.pnlPlanSummary.Name = "pnlPlanSummary"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlPlanSummary, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlPlanSummary, Nothing)
        Me.pnlPlanSummary.Size = New System.Drawing.Size(534, 120)
        Me.pnlPlanSummary.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(291, 32)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Collections Agency"
        '
        'lblPaymentPlanType
        '
        Me.lblPaymentPlanType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentPlanType.Location = New System.Drawing.Point(117, 28)
        Me.lblPaymentPlanType.Name = "lblPaymentPlanType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPaymentPlanType, "PaymentPlanType")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPaymentPlanType, "PaymentPlan")
        Me.lblPaymentPlanType.Size = New System.Drawing.Size(82, 13)
        Me.lblPaymentPlanType.TabIndex = 19
        Me.lblPaymentPlanType.Text = "Payment Plan Type"
        Me.lblPaymentPlanType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPaymentPlanTypeHeader
        '
        Me.lblPaymentPlanTypeHeader.AutoSize = True
        Me.lblPaymentPlanTypeHeader.Location = New System.Drawing.Point(12, 28)
        Me.lblPaymentPlanTypeHeader.Name = "lblPaymentPlanTypeHeader"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPaymentPlanTypeHeader, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPaymentPlanTypeHeader, Nothing)
        Me.lblPaymentPlanTypeHeader.Size = New System.Drawing.Size(99, 13)
        Me.lblPaymentPlanTypeHeader.TabIndex = 18
        Me.lblPaymentPlanTypeHeader.Text = "Payment Plan Type"
        '
        'lblSentToCollections
        '
        Me.lblSentToCollections.AutoSize = True
        Me.lblSentToCollections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSentToCollections.ForeColor = System.Drawing.Color.Red
        Me.lblSentToCollections.Location = New System.Drawing.Point(288, 71)
        Me.lblSentToCollections.Name = "lblSentToCollections"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSentToCollections, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSentToCollections, Nothing)
        Me.lblSentToCollections.Size = New System.Drawing.Size(242, 13)
        Me.lblSentToCollections.TabIndex = 15
        Me.lblSentToCollections.Text = "Sent To Collections (01/01/1900) ($0.01)"
        '
        'pttSendToCollectionAgencyID
        '
        Me.pttSendToCollectionAgencyID.DisplayClassObject = Nothing
        Me.pttSendToCollectionAgencyID.Location = New System.Drawing.Point(291, 48)
        Me.pttSendToCollectionAgencyID.Name = "pttSendToCollectionAgencyID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttSendToCollectionAgencyID, "SentToCollectionAgencyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttSendToCollectionAgencyID, "PaymentPlan")
        Me.pttSendToCollectionAgencyID.FENRIZADisplayClass = "tblPaymentPlan.SentToCollectionAgencyID"
        Me.pttSendToCollectionAgencyID.FENRIZADisplayMember = "DisplayName"
        Me.pttSendToCollectionAgencyID.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equals
        Me.pttSendToCollectionAgencyID.FENRIZAFilter.Field = Nothing
        Me.pttSendToCollectionAgencyID.FENRIZAFilter.Value = Nothing
        Me.pttSendToCollectionAgencyID.FENRIZAValueMember = "PartyID"
        Me.pttSendToCollectionAgencyID.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttSendToCollectionAgencyID.Size = New System.Drawing.Size(239, 20)
        Me.pttSendToCollectionAgencyID.TabIndex = 20
        Me.pttSendToCollectionAgencyID.Value = ""
        '
        'lblPartyName
        '
        Me.lblPartyName.AutoSize = True
        Me.lblPartyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartyName.Location = New System.Drawing.Point(119, 9)
        Me.lblPartyName.Name = "lblPartyName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPartyName, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPartyName, Nothing)
        Me.lblPartyName.Size = New System.Drawing.Size(86, 13)
        Me.lblPartyName.TabIndex = 14
        Me.lblPartyName.Text = "John Q Public"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 9)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Responsible Party"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(326, 93)
        Me.btnDelete.Name = "btnDelete"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnDelete, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnDelete, Nothing)
        Me.btnDelete.Size = New System.Drawing.Size(146, 23)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Text = "Delete This Payment Plan"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Visible = False
        '
        'lblInterestRate
        '
        Me.lblInterestRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterestRate.Location = New System.Drawing.Point(117, 86)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblInterestRate, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblInterestRate, "")
        Me.lblInterestRate.Size = New System.Drawing.Size(82, 13)
        Me.lblInterestRate.TabIndex = 9
        Me.lblInterestRate.Text = "Interest Rate"
        Me.lblInterestRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblInterestRate.Visible = False
        '
        'lblAmountPaid
        '
        Me.lblAmountPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountPaid.Location = New System.Drawing.Point(116, 66)
        Me.lblAmountPaid.Name = "lblAmountPaid"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAmountPaid, "AmountPaid")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAmountPaid, "PaymentPlan")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.lblAmountPaid, "$#,##0.00")
        Me.lblAmountPaid.Size = New System.Drawing.Size(82, 13)
        Me.lblAmountPaid.TabIndex = 8
        Me.lblAmountPaid.Text = "Amount Paid"
        Me.lblAmountPaid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalAmount
        '
        Me.lblTotalAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmount.Location = New System.Drawing.Point(116, 48)
        Me.lblTotalAmount.Name = "lblTotalAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTotalAmount, "TotalAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTotalAmount, "PaymentPlan")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.lblTotalAmount, "$#,##0.00")
        Me.lblTotalAmount.Size = New System.Drawing.Size(82, 13)
        Me.lblTotalAmount.TabIndex = 7
        Me.lblTotalAmount.Text = "Total Amount"
        Me.lblTotalAmount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(43, 86)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Interest Rate"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 66)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Amount Paid"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 48)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Total Amount"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.pnlPaymentSchedule)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.UltraGroupBox2.HeaderAppearance = Appearance2
        Me.UltraGroupBox2.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.UltraGroupBox2.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox2, Nothing)
        Me.UltraGroupBox2.Size = New System.Drawing.Size(540, 336)
        Me.UltraGroupBox2.TabIndex = 37
        Me.UltraGroupBox2.Text = "Payment Schedule"
        Me.UltraGroupBox2.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'pnlPaymentSchedule
        '
        Me.pnlPaymentSchedule.Controls.Add(Me.scPaymentScheduleDetails)
        Me.pnlPaymentSchedule.Controls.Add(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left)
        Me.pnlPaymentSchedule.Controls.Add(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right)
        Me.pnlPaymentSchedule.Controls.Add(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom)
        Me.pnlPaymentSchedule.Controls.Add(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top)
        Me.pnlPaymentSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPaymentSchedule.Location = New System.Drawing.Point(3, 21)
        Me.pnlPaymentSchedule.Name = "pnlPaymentSchedule"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlPaymentSchedule, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlPaymentSchedule, Nothing)
        Me.pnlPaymentSchedule.Size = New System.Drawing.Size(534, 312)
        Me.pnlPaymentSchedule.TabIndex = 0
        '
        'scPaymentScheduleDetails
        '
        Me.scPaymentScheduleDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scPaymentScheduleDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scPaymentScheduleDetails.Location = New System.Drawing.Point(0, 28)
        Me.scPaymentScheduleDetails.Name = "scPaymentScheduleDetails"
        Me.scPaymentScheduleDetails.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scPaymentScheduleDetails.Panel1
        '
        Me.scPaymentScheduleDetails.Panel1.Controls.Add(Me.fgSchedule)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scPaymentScheduleDetails.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scPaymentScheduleDetails.Panel1, Nothing)
        '
        'scPaymentScheduleDetails.Panel2
        '
        Me.scPaymentScheduleDetails.Panel2.Controls.Add(Me.fgTransaction)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scPaymentScheduleDetails.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scPaymentScheduleDetails.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scPaymentScheduleDetails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scPaymentScheduleDetails, Nothing)
        Me.scPaymentScheduleDetails.Size = New System.Drawing.Size(534, 284)
        Me.scPaymentScheduleDetails.SplitterDistance = 139
        Me.scPaymentScheduleDetails.TabIndex = 4
        '
        'fgSchedule
        '
        Me.fgSchedule.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgSchedule.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgSchedule.ColumnInfo = resources.GetString("fgSchedule.ColumnInfo")
        Me.fgSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSchedule.ExtendLastCol = True
        Me.fgSchedule.Location = New System.Drawing.Point(0, 0)
        Me.fgSchedule.Name = "fgSchedule"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgSchedule, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgSchedule, Nothing)
        Me.fgSchedule.Rows.Count = 5
        Me.fgSchedule.Rows.DefaultSize = 17
        Me.fgSchedule.Rows.MinSize = 20
        Me.fgSchedule.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgSchedule.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgSchedule.Size = New System.Drawing.Size(532, 137)
        Me.fgSchedule.StyleInfo = resources.GetString("fgSchedule.StyleInfo")
        Me.fgSchedule.TabIndex = 4
        '
        'fgTransaction
        '
        Me.fgTransaction.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgTransaction.AllowEditing = False
        Me.fgTransaction.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgTransaction.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgTransaction.ColumnInfo = resources.GetString("fgTransaction.ColumnInfo")
        Me.fgTransaction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgTransaction.ExtendLastCol = True
        Me.fgTransaction.Location = New System.Drawing.Point(0, 0)
        Me.fgTransaction.Name = "fgTransaction"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgTransaction, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgTransaction, Nothing)
        Me.fgTransaction.Rows.Count = 5
        Me.fgTransaction.Rows.DefaultSize = 17
        Me.fgTransaction.Rows.MinSize = 20
        Me.fgTransaction.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgTransaction.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgTransaction.Size = New System.Drawing.Size(532, 139)
        Me.fgTransaction.StyleInfo = resources.GetString("fgTransaction.StyleInfo")
        Me.fgTransaction.TabIndex = 5
        '
        '_pnlPaymentSchedule_Toolbars_Dock_Area_Left
        '
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left.Name = "_pnlPaymentSchedule_Toolbars_Dock_Area_Left"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left, Nothing)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 284)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me.pnlPaymentSchedule
        Me.utmMain.SettingsKey = ""
        Me.utmMain.ShowQuickCustomizeButton = False
        Me.utmMain.Style = CType(5, Infragistics.Win.UltraWinToolbars.ToolbarStyle)
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3})
        UltraToolbar1.Text = "utbSchedule"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance3.BackColor = System.Drawing.Color.AliceBlue
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
        Me.utmMain.ToolbarSettings.Appearance = Appearance3
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.True
        Me.utmMain.ToolbarSettings.GrabHandleStyle = CType(1, Infragistics.Win.UltraWinToolbars.GrabHandleStyle)
        Appearance5.Image = My.Resources.Calendar_32
        ButtonTool4.SharedPropsInternal.AppearancesLarge.Appearance = Appearance5
        Appearance6.Image = My.Resources.Calendar_16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool4.SharedPropsInternal.Caption = "Edit Due Dates"
        Appearance8.Image = My.Resources.Sign_Dollar___Green_16
        ButtonTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        ButtonTool5.SharedPropsInternal.Caption = "Apply Balance To Remaining Months"
        Appearance10.Image = My.Resources.Accounts_32
        ButtonTool6.SharedPropsInternal.AppearancesLarge.Appearance = Appearance10
        Appearance11.Image = My.Resources.Accounts_16
        ButtonTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        ButtonTool6.SharedPropsInternal.Caption = "Edit Payment Plan Schedule"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool5, ButtonTool6})
        '
        '_pnlPaymentSchedule_Toolbars_Dock_Area_Right
        '
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(534, 28)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right.Name = "_pnlPaymentSchedule_Toolbars_Dock_Area_Right"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right, Nothing)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 284)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_pnlPaymentSchedule_Toolbars_Dock_Area_Top
        '
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top.Name = "_pnlPaymentSchedule_Toolbars_Dock_Area_Top"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top, Nothing)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(534, 28)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_pnlPaymentSchedule_Toolbars_Dock_Area_Bottom
        '
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 312)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom.Name = "_pnlPaymentSchedule_Toolbars_Dock_Area_Bottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom, Nothing)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(534, 0)
        Me._pnlPaymentSchedule_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucPlanDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.scPaymentPlanDetails)
        Me.Name = "ucPlanDetails"
        Me.Size = New System.Drawing.Size(540, 488)
        Me.scPaymentPlanDetails.Panel1.ResumeLayout(False)
        Me.scPaymentPlanDetails.Panel2.ResumeLayout(False)
        Me.scPaymentPlanDetails.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.pnlPlanSummary.ResumeLayout(False)
        Me.pnlPlanSummary.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.pnlPaymentSchedule.ResumeLayout(False)
        Me.scPaymentScheduleDetails.Panel1.ResumeLayout(False)
        Me.scPaymentScheduleDetails.Panel2.ResumeLayout(False)
        Me.scPaymentScheduleDetails.ResumeLayout(False)
        CType(Me.fgSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgTransaction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents scPaymentPlanDetails As System.Windows.Forms.SplitContainer
    Private WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlPlanSummary As System.Windows.Forms.Panel
    Private WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlPaymentSchedule As System.Windows.Forms.Panel
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAmountPaid As System.Windows.Forms.Label
    Friend WithEvents lblTotalAmount As System.Windows.Forms.Label
    Friend WithEvents lblInterestRate As System.Windows.Forms.Label
    Friend WithEvents scPaymentScheduleDetails As System.Windows.Forms.SplitContainer
    Friend WithEvents fgSchedule As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgTransaction As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPartyName As System.Windows.Forms.Label
    Friend WithEvents _pnlPaymentSchedule_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlPaymentSchedule_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlPaymentSchedule_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlPaymentSchedule_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents lblSentToCollections As System.Windows.Forms.Label
    Friend WithEvents lblPaymentPlanType As System.Windows.Forms.Label
    Friend WithEvents lblPaymentPlanTypeHeader As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pttSendToCollectionAgencyID As FENRIZA.GalsaLix.CourtTranslatedTextBox
End Class
