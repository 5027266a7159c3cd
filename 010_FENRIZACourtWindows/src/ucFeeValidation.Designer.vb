<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFeeValidation
    Inherits System.Windows.Forms.UserControl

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
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFeeValidation))
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlGrids = New System.Windows.Forms.Panel()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgFeeDisbursements = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgFees = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlFeeInfo = New System.Windows.Forms.Panel()
        Me.ugbText = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.pnlLabels = New System.Windows.Forms.Panel()
        Me.btnValidate = New System.Windows.Forms.Button()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.txtFine = New System.Windows.Forms.TextBox()
        Me.lblFine = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpEffectiveDate = New System.Windows.Forms.DateTimePicker()
        Me.lblFee = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboJurisdictionID = New System.Windows.Forms.ComboBox()
        Me.cboAgencyID = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboCourtType = New System.Windows.Forms.ComboBox()
        Me.pnlMain.SuspendLayout()
        Me.pnlGrids.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.fgFeeDisbursements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.fgFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFeeInfo.SuspendLayout()
        CType(Me.ugbText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbText.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlGrids)
        Me.pnlMain.Controls.Add(Me.pnlFeeInfo)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(833, 600)
        Me.pnlMain.TabIndex = 0
        '
        'pnlGrids
        '
        Me.pnlGrids.Controls.Add(Me.UltraGroupBox3)
        Me.pnlGrids.Controls.Add(Me.UltraGroupBox2)
        Me.pnlGrids.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrids.Location = New System.Drawing.Point(0, 193)
        Me.pnlGrids.Name = "pnlGrids"
        Me.pnlGrids.Size = New System.Drawing.Size(833, 407)
        Me.pnlGrids.TabIndex = 1
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.UltraGroupBox3.Controls.Add(Me.fgFeeDisbursements)
        Me.UltraGroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.SizeInPoints = 8.0!
        Appearance8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance8.TextHAlignAsString = "Left"
        Me.UltraGroupBox3.HeaderAppearance = Appearance8
        Me.UltraGroupBox3.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGroupBox3.Location = New System.Drawing.Point(0, 81)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(833, 326)
        Me.UltraGroupBox3.TabIndex = 4
        Me.UltraGroupBox3.Text = "Disbursement Calculation Result(s)"
        '
        'fgFeeDisbursements
        '
        Me.fgFeeDisbursements.AutoGenerateColumns = False
        Me.fgFeeDisbursements.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgFeeDisbursements.ColumnInfo = resources.GetString("fgFeeDisbursements.ColumnInfo")
        Me.fgFeeDisbursements.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgFeeDisbursements.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgFeeDisbursements.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.fgFeeDisbursements.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgFeeDisbursements.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgFeeDisbursements.Location = New System.Drawing.Point(1, 19)
        Me.fgFeeDisbursements.Name = "fgFeeDisbursements"
        Me.fgFeeDisbursements.Rows.Count = 2
        Me.fgFeeDisbursements.Rows.DefaultSize = 20
        Me.fgFeeDisbursements.Rows.MinSize = 20
        Me.fgFeeDisbursements.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgFeeDisbursements.Size = New System.Drawing.Size(831, 306)
        Me.fgFeeDisbursements.StyleInfo = resources.GetString("fgFeeDisbursements.StyleInfo")
        Me.fgFeeDisbursements.TabIndex = 2
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.fgFees)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraGroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.SizeInPoints = 8.0!
        Appearance9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance9.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance9.TextHAlignAsString = "Left"
        Me.UltraGroupBox2.HeaderAppearance = Appearance9
        Me.UltraGroupBox2.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(833, 81)
        Me.UltraGroupBox2.TabIndex = 3
        Me.UltraGroupBox2.Text = "Fee Calculation Result"
        '
        'fgFees
        '
        Me.fgFees.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgFees.AutoGenerateColumns = False
        Me.fgFees.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgFees.ColumnInfo = resources.GetString("fgFees.ColumnInfo")
        Me.fgFees.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgFees.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgFees.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgFees.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgFees.Location = New System.Drawing.Point(3, 19)
        Me.fgFees.Name = "fgFees"
        Me.fgFees.Rows.Count = 2
        Me.fgFees.Rows.DefaultSize = 20
        Me.fgFees.Rows.MinSize = 20
        Me.fgFees.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgFees.Size = New System.Drawing.Size(827, 70)
        Me.fgFees.StyleInfo = resources.GetString("fgFees.StyleInfo")
        Me.fgFees.TabIndex = 1
        '
        'pnlFeeInfo
        '
        Me.pnlFeeInfo.Controls.Add(Me.ugbText)
        Me.pnlFeeInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFeeInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlFeeInfo.Name = "pnlFeeInfo"
        Me.pnlFeeInfo.Size = New System.Drawing.Size(833, 193)
        Me.pnlFeeInfo.TabIndex = 0
        '
        'ugbText
        '
        Me.ugbText.Controls.Add(Me.UltraGroupBox1)
        Me.ugbText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.SizeInPoints = 12.0!
        Appearance10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance10.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance10.TextHAlignAsString = "Left"
        Me.ugbText.HeaderAppearance = Appearance10
        Me.ugbText.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbText.Location = New System.Drawing.Point(0, 0)
        Me.ugbText.Name = "ugbText"
        Me.ugbText.Size = New System.Drawing.Size(833, 193)
        Me.ugbText.TabIndex = 3
        Me.ugbText.Text = "Fee Validation"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.pnlControls)
        Me.UltraGroupBox1.Controls.Add(Me.pnlLabels)
        Me.UltraGroupBox1.Controls.Add(Me.btnValidate)
        Me.UltraGroupBox1.Controls.Add(Me.btnCalculate)
        Me.UltraGroupBox1.Controls.Add(Me.txtFine)
        Me.UltraGroupBox1.Controls.Add(Me.lblFine)
        Me.UltraGroupBox1.Controls.Add(Me.Label4)
        Me.UltraGroupBox1.Controls.Add(Me.dtpEffectiveDate)
        Me.UltraGroupBox1.Controls.Add(Me.lblFee)
        Me.UltraGroupBox1.Controls.Add(Me.Label3)
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.cboJurisdictionID)
        Me.UltraGroupBox1.Controls.Add(Me.cboAgencyID)
        Me.UltraGroupBox1.Controls.Add(Me.Label1)
        Me.UltraGroupBox1.Controls.Add(Me.cboCourtType)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.SizeInPoints = 8.0!
        Appearance7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance7.TextHAlignAsString = "Left"
        Me.UltraGroupBox1.HeaderAppearance = Appearance7
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 26)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(827, 164)
        Me.UltraGroupBox1.TabIndex = 4
        Me.UltraGroupBox1.Text = "Options"
        '
        'pnlControls
        '
        Me.pnlControls.Location = New System.Drawing.Point(621, 64)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(98, 81)
        Me.pnlControls.TabIndex = 22
        '
        'pnlLabels
        '
        Me.pnlLabels.Location = New System.Drawing.Point(402, 64)
        Me.pnlLabels.Name = "pnlLabels"
        Me.pnlLabels.Size = New System.Drawing.Size(202, 81)
        Me.pnlLabels.TabIndex = 21
        '
        'btnValidate
        '
        Me.btnValidate.Location = New System.Drawing.Point(224, 127)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(75, 23)
        Me.btnValidate.TabIndex = 12
        Me.btnValidate.Text = "Validate"
        Me.btnValidate.UseVisualStyleBackColor = True
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(311, 127)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(75, 23)
        Me.btnCalculate.TabIndex = 7
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'txtFine
        '
        Me.txtFine.Location = New System.Drawing.Point(92, 129)
        Me.txtFine.Name = "txtFine"
        Me.txtFine.Size = New System.Drawing.Size(100, 21)
        Me.txtFine.TabIndex = 10
        '
        'lblFine
        '
        Me.lblFine.AutoSize = True
        Me.lblFine.Location = New System.Drawing.Point(14, 132)
        Me.lblFine.Name = "lblFine"
        Me.lblFine.Size = New System.Drawing.Size(67, 13)
        Me.lblFine.TabIndex = 10
        Me.lblFine.Text = "Fine Amount"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(201, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Effective Date"
        '
        'dtpEffectiveDate
        '
        Me.dtpEffectiveDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEffectiveDate.Location = New System.Drawing.Point(288, 94)
        Me.dtpEffectiveDate.Name = "dtpEffectiveDate"
        Me.dtpEffectiveDate.Size = New System.Drawing.Size(98, 21)
        Me.dtpEffectiveDate.TabIndex = 20
        '
        'lblFee
        '
        Me.lblFee.AutoSize = True
        Me.lblFee.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFee.Location = New System.Drawing.Point(15, 32)
        Me.lblFee.Name = "lblFee"
        Me.lblFee.Size = New System.Drawing.Size(74, 19)
        Me.lblFee.TabIndex = 6
        Me.lblFee.Text = "MMCOPY"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Agency"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(217, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Jurisdiction"
        '
        'cboJurisdictionID
        '
        Me.cboJurisdictionID.FormattingEnabled = True
        Me.cboJurisdictionID.Location = New System.Drawing.Point(288, 64)
        Me.cboJurisdictionID.Name = "cboJurisdictionID"
        Me.cboJurisdictionID.Size = New System.Drawing.Size(98, 21)
        Me.cboJurisdictionID.TabIndex = 15
        '
        'cboAgencyID
        '
        Me.cboAgencyID.FormattingEnabled = True
        Me.cboAgencyID.Location = New System.Drawing.Point(92, 97)
        Me.cboAgencyID.Name = "cboAgencyID"
        Me.cboAgencyID.Size = New System.Drawing.Size(98, 21)
        Me.cboAgencyID.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "CourtType"
        '
        'cboCourtType
        '
        Me.cboCourtType.FormattingEnabled = True
        Me.cboCourtType.Location = New System.Drawing.Point(92, 64)
        Me.cboCourtType.Name = "cboCourtType"
        Me.cboCourtType.Size = New System.Drawing.Size(98, 21)
        Me.cboCourtType.TabIndex = 0
        '
        'ucFeeValidation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucFeeValidation"
        Me.Size = New System.Drawing.Size(833, 600)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlGrids.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.fgFeeDisbursements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.fgFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFeeInfo.ResumeLayout(False)
        CType(Me.ugbText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbText.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlFeeInfo As System.Windows.Forms.Panel
    Friend WithEvents ugbText As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtFine As System.Windows.Forms.TextBox
    Friend WithEvents lblFine As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpEffectiveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFee As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboJurisdictionID As System.Windows.Forms.ComboBox
    Friend WithEvents cboAgencyID As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCourtType As System.Windows.Forms.ComboBox
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents pnlGrids As System.Windows.Forms.Panel
    Friend WithEvents fgFees As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgFeeDisbursements As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents pnlLabels As System.Windows.Forms.Panel

End Class
