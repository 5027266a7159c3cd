Imports FENRIZA.DradaNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseGeneralHeaderForeclosure
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()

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
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cdbCaseCloseDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.luCaseDisposition = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cdbFileDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblPropertyAddress = New System.Windows.Forms.Label()
        Me.pnlAppeal = New System.Windows.Forms.Panel()
        Me.lblLowerTrib = New System.Windows.Forms.Label()
        Me.txtLowerTrib = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.lblCrossReferenceCaseNumber = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luCaseStatus = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.lblClosedDate = New System.Windows.Forms.Label()
        Me.lblAlerts2 = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.lblBalance2 = New System.Windows.Forms.Label()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.lblAlerts = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblFileDate = New System.Windows.Forms.Label()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.chkTotalCase = New System.Windows.Forms.CheckBox()
        Me.pnlBase.SuspendLayout()
        Me.pnlAppeal.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.chkTotalCase)
        Me.pnlBase.Controls.Add(Me.Label4)
        Me.pnlBase.Controls.Add(Me.cdbCaseCloseDate)
        Me.pnlBase.Controls.Add(Me.luCaseDisposition)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.cdbFileDate)
        Me.pnlBase.Controls.Add(Me.lblPropertyAddress)
        Me.pnlBase.Controls.Add(Me.pnlAppeal)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.txtRemark)
        Me.pnlBase.Controls.Add(Me.lblCrossReferenceCaseNumber)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.luCaseStatus)
        Me.pnlBase.Controls.Add(Me.lblClosedDate)
        Me.pnlBase.Controls.Add(Me.lblAlerts2)
        Me.pnlBase.Controls.Add(Me.picHelp)
        Me.pnlBase.Controls.Add(Me.lblBalance2)
        Me.pnlBase.Controls.Add(Me.lblBalance)
        Me.pnlBase.Controls.Add(Me.lblAlerts)
        Me.pnlBase.Controls.Add(Me.lblStatus)
        Me.pnlBase.Controls.Add(Me.lblFileDate)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase, Nothing)
        Me.pnlBase.Size = New System.Drawing.Size(1193, 135)
        Me.pnlBase.TabIndex = 142
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(223, 12)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 188
        Me.Label4.Text = "Property Address:"
        '
        'cdbCaseCloseDate
        '
        Me.cdbCaseCloseDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbCaseCloseDate.IsInFrmScanBatch = False
        Me.cdbCaseCloseDate.Location = New System.Drawing.Point(717, 32)
        Me.cdbCaseCloseDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbCaseCloseDate.MinDate = New Date(CType(0, Long))
        Me.cdbCaseCloseDate.Name = "cdbCaseCloseDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cdbCaseCloseDate, "CaseCloseDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cdbCaseCloseDate, "CaseObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.cdbCaseCloseDate, "MM/dd/yyyy")
        Me.cdbCaseCloseDate.Size = New System.Drawing.Size(142, 20)
        Me.cdbCaseCloseDate.TabIndex = 187
        Me.BaseTooltip.SetToolTip(Me.cdbCaseCloseDate, "File Open Date")
        Me.cdbCaseCloseDate.Value = New Date(CType(0, Long))
        '
        'luCaseDisposition
        '
        Me.luCaseDisposition.AllowedLookupCodes = ""
        Me.luCaseDisposition.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Active_Code_Description
        Me.luCaseDisposition.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.VerifyActive
        Me.luCaseDisposition.FormattingEnabled = True
        Me.luCaseDisposition.InGrid = False
        Me.luCaseDisposition.Location = New System.Drawing.Point(715, 56)
        Me.luCaseDisposition.LookupGroup = "CourtActionTakenF"
        Me.luCaseDisposition.MaxWidth = 144
        Me.luCaseDisposition.Name = "luCaseDisposition"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCaseDisposition, "DispositionCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCaseDisposition, "CaseObject")
        Me.luCaseDisposition.ReadOnly = False
        Me.luCaseDisposition.SelectedCode = ""
        Me.luCaseDisposition.SelectedItem = Nothing
        Me.luCaseDisposition.SelectedValue = ""
        Me.luCaseDisposition.Size = New System.Drawing.Size(144, 21)
        Me.luCaseDisposition.TabAfterSelection = False
        Me.luCaseDisposition.TabIndex = 185
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(663, 60)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 186
        Me.Label2.Text = "Reason:"
        '
        'cdbFileDate
        '
        Me.cdbFileDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbFileDate.IsInFrmScanBatch = False
        Me.cdbFileDate.Location = New System.Drawing.Point(25, 29)
        Me.cdbFileDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbFileDate.MinDate = New Date(CType(0, Long))
        Me.cdbFileDate.Name = "cdbFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cdbFileDate, "CaseOpenDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cdbFileDate, "CaseObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.cdbFileDate, "MM/dd/yyyy")
        Me.cdbFileDate.Size = New System.Drawing.Size(131, 20)
        Me.cdbFileDate.TabIndex = 184
        Me.BaseTooltip.SetToolTip(Me.cdbFileDate, "File Open Date")
        Me.cdbFileDate.Value = New Date(CType(0, Long))
        '
        'lblPropertyAddress
        '
        Me.lblPropertyAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPropertyAddress.Location = New System.Drawing.Point(319, 9)
        Me.lblPropertyAddress.Name = "lblPropertyAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblPropertyAddress, "FullAddress")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblPropertyAddress, "CaseParcelObject")
        Me.lblPropertyAddress.Size = New System.Drawing.Size(314, 122)
        Me.lblPropertyAddress.TabIndex = 183
        Me.lblPropertyAddress.Text = "Property Address"
        '
        'pnlAppeal
        '
        Me.pnlAppeal.Controls.Add(Me.lblLowerTrib)
        Me.pnlAppeal.Controls.Add(Me.txtLowerTrib)
        Me.pnlAppeal.Location = New System.Drawing.Point(937, 100)
        Me.pnlAppeal.Name = "pnlAppeal"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlAppeal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlAppeal, Nothing)
        Me.pnlAppeal.Size = New System.Drawing.Size(245, 26)
        Me.pnlAppeal.TabIndex = 182
        Me.pnlAppeal.Visible = False
        '
        'lblLowerTrib
        '
        Me.lblLowerTrib.AutoSize = True
        Me.lblLowerTrib.Location = New System.Drawing.Point(6, 9)
        Me.lblLowerTrib.Name = "lblLowerTrib"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLowerTrib, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLowerTrib, Nothing)
        Me.lblLowerTrib.Size = New System.Drawing.Size(114, 13)
        Me.lblLowerTrib.TabIndex = 98
        Me.lblLowerTrib.Text = "Lower Tribunal Case#:"
        '
        'txtLowerTrib
        '
        Me.txtLowerTrib.Location = New System.Drawing.Point(126, 3)
        Me.txtLowerTrib.Name = "txtLowerTrib"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtLowerTrib, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtLowerTrib, Nothing)
        Me.txtLowerTrib.Size = New System.Drawing.Size(114, 20)
        Me.txtLowerTrib.TabIndex = 99
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 60)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 170
        Me.Label3.Text = "Remarks:"
        '
        'txtRemark
        '
        Me.txtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.Location = New System.Drawing.Point(16, 74)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtRemark, "Remark")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtRemark, "CaseObject")
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(297, 57)
        Me.txtRemark.TabIndex = 158
        '
        'lblCrossReferenceCaseNumber
        '
        Me.lblCrossReferenceCaseNumber.AutoEllipsis = True
        Me.lblCrossReferenceCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCrossReferenceCaseNumber.Location = New System.Drawing.Point(1045, 81)
        Me.lblCrossReferenceCaseNumber.Name = "lblCrossReferenceCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCrossReferenceCaseNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCrossReferenceCaseNumber, Nothing)
        Me.lblCrossReferenceCaseNumber.Size = New System.Drawing.Size(137, 17)
        Me.lblCrossReferenceCaseNumber.TabIndex = 144
        Me.lblCrossReferenceCaseNumber.Text = "NONE"
        Me.lblCrossReferenceCaseNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCrossReferenceCaseNumber.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(953, 83)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 168
        Me.Label1.Text = "Cross Ref Case:"
        Me.Label1.Visible = False
        '
        'luCaseStatus
        '
        Me.luCaseStatus.AllowedLookupCodes = ""
        Me.luCaseStatus.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description_and_Code
        Me.luCaseStatus.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.VerifyActive
        Me.luCaseStatus.FormattingEnabled = True
        Me.luCaseStatus.InGrid = False
        Me.luCaseStatus.Location = New System.Drawing.Point(715, 8)
        Me.luCaseStatus.LookupGroup = "CaseStatus"
        Me.luCaseStatus.MaxWidth = 144
        Me.luCaseStatus.Name = "luCaseStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luCaseStatus, "CaseStatus")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luCaseStatus, "CaseObject")
        Me.luCaseStatus.ReadOnly = False
        Me.luCaseStatus.SelectedCode = ""
        Me.luCaseStatus.SelectedItem = Nothing
        Me.luCaseStatus.SelectedValue = ""
        Me.luCaseStatus.Size = New System.Drawing.Size(144, 21)
        Me.luCaseStatus.TabAfterSelection = False
        Me.luCaseStatus.TabIndex = 150
        '
        'lblClosedDate
        '
        Me.lblClosedDate.AutoSize = True
        Me.lblClosedDate.Location = New System.Drawing.Point(643, 37)
        Me.lblClosedDate.Name = "lblClosedDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblClosedDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblClosedDate, Nothing)
        Me.lblClosedDate.Size = New System.Drawing.Size(68, 13)
        Me.lblClosedDate.TabIndex = 167
        Me.lblClosedDate.Text = "Closed Date:"
        '
        'lblAlerts2
        '
        Me.lblAlerts2.AutoEllipsis = True
        Me.lblAlerts2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlerts2.Location = New System.Drawing.Point(1019, 63)
        Me.lblAlerts2.Name = "lblAlerts2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAlerts2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAlerts2, Nothing)
        Me.lblAlerts2.Size = New System.Drawing.Size(134, 17)
        Me.lblAlerts2.TabIndex = 161
        Me.lblAlerts2.Text = "NONE"
        Me.lblAlerts2.Visible = False
        '
        'picHelp
        '
        Me.picHelp.Image = My.Resources.Resources.Help1
        Me.picHelp.Location = New System.Drawing.Point(3, 3)
        Me.picHelp.Name = "picHelp"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.picHelp, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.picHelp, Nothing)
        Me.picHelp.Size = New System.Drawing.Size(16, 16)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 163
        Me.picHelp.TabStop = False
        '
        'lblBalance2
        '
        Me.lblBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance2.Location = New System.Drawing.Point(718, 85)
        Me.lblBalance2.Name = "lblBalance2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBalance2, "TotalAssessedAmountOutstanding")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBalance2, "CaseObject")
        Me.FenrizaClassAssigner1.SetFENRIZADisplayFormat(Me.lblBalance2, "$#,##0.00")
        Me.lblBalance2.Size = New System.Drawing.Size(86, 14)
        Me.lblBalance2.TabIndex = 162
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Location = New System.Drawing.Point(639, 85)
        Me.lblBalance.Name = "lblBalance"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBalance, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBalance, Nothing)
        Me.lblBalance.Size = New System.Drawing.Size(72, 13)
        Me.lblBalance.TabIndex = 160
        Me.lblBalance.Text = "Balance Due:"
        '
        'lblAlerts
        '
        Me.lblAlerts.AutoSize = True
        Me.lblAlerts.Location = New System.Drawing.Point(969, 63)
        Me.lblAlerts.Name = "lblAlerts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAlerts, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAlerts, Nothing)
        Me.lblAlerts.Size = New System.Drawing.Size(36, 13)
        Me.lblAlerts.TabIndex = 159
        Me.lblAlerts.Text = "Alerts:"
        Me.lblAlerts.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(670, 12)
        Me.lblStatus.Name = "lblStatus"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatus, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatus, Nothing)
        Me.lblStatus.Size = New System.Drawing.Size(40, 13)
        Me.lblStatus.TabIndex = 157
        Me.lblStatus.Text = "Status:"
        '
        'lblFileDate
        '
        Me.lblFileDate.AutoSize = True
        Me.lblFileDate.Location = New System.Drawing.Point(22, 12)
        Me.lblFileDate.Name = "lblFileDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFileDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFileDate, Nothing)
        Me.lblFileDate.Size = New System.Drawing.Size(52, 13)
        Me.lblFileDate.TabIndex = 148
        Me.lblFileDate.Text = "File Date:"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'chkTotalCase
        '
        Me.chkTotalCase.AutoSize = True
        Me.chkTotalCase.Checked = True
        Me.chkTotalCase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTotalCase.Enabled = False
        Me.chkTotalCase.Location = New System.Drawing.Point(1105, 11)
        Me.chkTotalCase.Name = "chkTotalCase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkTotalCase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkTotalCase, Nothing)
        Me.chkTotalCase.Size = New System.Drawing.Size(77, 17)
        Me.chkTotalCase.TabIndex = 189
        Me.chkTotalCase.Text = "Total Case"
        Me.chkTotalCase.UseVisualStyleBackColor = True
        Me.chkTotalCase.Visible = False
        '
        'ucCaseGeneralHeaderForeclosure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucCaseGeneralHeaderForeclosure"
        Me.Size = New System.Drawing.Size(1193, 135)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlAppeal.ResumeLayout(False)
        Me.pnlAppeal.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlAppeal As System.Windows.Forms.Panel
    Friend WithEvents lblLowerTrib As System.Windows.Forms.Label
    Friend WithEvents txtLowerTrib As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Private WithEvents lblCrossReferenceCaseNumber As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents luCaseStatus As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents lblClosedDate As System.Windows.Forms.Label
    Private WithEvents lblAlerts2 As System.Windows.Forms.Label
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Private WithEvents lblBalance2 As System.Windows.Forms.Label
    Private WithEvents lblBalance As System.Windows.Forms.Label
    Private WithEvents lblAlerts As System.Windows.Forms.Label
    Private WithEvents lblStatus As System.Windows.Forms.Label
    Private WithEvents lblFileDate As System.Windows.Forms.Label
    Friend WithEvents lblPropertyAddress As System.Windows.Forms.Label
    Friend WithEvents luCaseDisposition As FENRIZA.Court.CourtControls.LookupComboBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cdbFileDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents cdbCaseCloseDate As GalsaLix.CourtDateBox
    Friend WithEvents Label4 As Label
    Friend WithEvents chkTotalCase As CheckBox
End Class
