<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDivorce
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
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pdbJudgmentRecordDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtJudgmentClerkFileNumber = New System.Windows.Forms.TextBox()
        Me.lblJudgmentClerkFileNumber = New System.Windows.Forms.Label()
        Me.txtJudgmentPageNumber = New System.Windows.Forms.TextBox()
        Me.lblJudgmentPageNumber = New System.Windows.Forms.Label()
        Me.txtJudgmentBookNumber = New System.Windows.Forms.TextBox()
        Me.lblJudgmentBookNumber = New System.Windows.Forms.Label()
        Me.txtCountryOfMarriage = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtJudgeSignature = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtHusbandCounty = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWifeCounty = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.luMarriageStateCode = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.pdbMarriageDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.txtDissolutionNumChildrenUnder18 = New System.Windows.Forms.TextBox()
        Me.txtDissolutionNumLivingChildren = New System.Windows.Forms.TextBox()
        Me.txtMarriageCounty = New System.Windows.Forms.TextBox()
        Me.txtMarriageWifeMaidenName = New System.Windows.Forms.TextBox()
        Me.lblDissolutionNumChildrenUnder18 = New System.Windows.Forms.Label()
        Me.lblDissolutionNumLivingChildren = New System.Windows.Forms.Label()
        Me.lblMarriageDate = New System.Windows.Forms.Label()
        Me.lblMarriageStateCode = New System.Windows.Forms.Label()
        Me.lblMarriageCounty = New System.Windows.Forms.Label()
        Me.lblMarriageWifeMaidenName = New System.Windows.Forms.Label()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.txtHusbandMaidenName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.txtHusbandMaidenName)
        Me.pnlBase.Controls.Add(Me.Label6)
        Me.pnlBase.Controls.Add(Me.pdbJudgmentRecordDate)
        Me.pnlBase.Controls.Add(Me.Label5)
        Me.pnlBase.Controls.Add(Me.txtJudgmentClerkFileNumber)
        Me.pnlBase.Controls.Add(Me.lblJudgmentClerkFileNumber)
        Me.pnlBase.Controls.Add(Me.txtJudgmentPageNumber)
        Me.pnlBase.Controls.Add(Me.lblJudgmentPageNumber)
        Me.pnlBase.Controls.Add(Me.txtJudgmentBookNumber)
        Me.pnlBase.Controls.Add(Me.lblJudgmentBookNumber)
        Me.pnlBase.Controls.Add(Me.txtCountryOfMarriage)
        Me.pnlBase.Controls.Add(Me.Label4)
        Me.pnlBase.Controls.Add(Me.dtJudgeSignature)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.txtHusbandCounty)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.txtWifeCounty)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.luMarriageStateCode)
        Me.pnlBase.Controls.Add(Me.pdbMarriageDate)
        Me.pnlBase.Controls.Add(Me.txtDissolutionNumChildrenUnder18)
        Me.pnlBase.Controls.Add(Me.txtDissolutionNumLivingChildren)
        Me.pnlBase.Controls.Add(Me.txtMarriageCounty)
        Me.pnlBase.Controls.Add(Me.txtMarriageWifeMaidenName)
        Me.pnlBase.Controls.Add(Me.lblDissolutionNumChildrenUnder18)
        Me.pnlBase.Controls.Add(Me.lblDissolutionNumLivingChildren)
        Me.pnlBase.Controls.Add(Me.lblMarriageDate)
        Me.pnlBase.Controls.Add(Me.lblMarriageStateCode)
        Me.pnlBase.Controls.Add(Me.lblMarriageCounty)
        Me.pnlBase.Controls.Add(Me.lblMarriageWifeMaidenName)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase, Nothing)
        Me.pnlBase.Size = New System.Drawing.Size(801, 488)
        Me.pnlBase.TabIndex = 0
        '
        'pdbJudgmentRecordDate
        '
        Me.pdbJudgmentRecordDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbJudgmentRecordDate.IsInFrmScanBatch = False
        Me.pdbJudgmentRecordDate.Location = New System.Drawing.Point(219, 332)
        Me.pdbJudgmentRecordDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbJudgmentRecordDate.MinDate = New Date(CType(0, Long))
        Me.pdbJudgmentRecordDate.Name = "pdbJudgmentRecordDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbJudgmentRecordDate, "JudgmentRecordDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbJudgmentRecordDate, "CaseObject")
        Me.pdbJudgmentRecordDate.Size = New System.Drawing.Size(101, 21)
        Me.pdbJudgmentRecordDate.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(107, 335)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "Record Date"
        '
        'txtJudgmentClerkFileNumber
        '
        Me.txtJudgmentClerkFileNumber.Location = New System.Drawing.Point(218, 302)
        Me.txtJudgmentClerkFileNumber.Name = "txtJudgmentClerkFileNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtJudgmentClerkFileNumber, "JudgmentClerkFileNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtJudgmentClerkFileNumber, "CaseObject")
        Me.txtJudgmentClerkFileNumber.Size = New System.Drawing.Size(101, 20)
        Me.txtJudgmentClerkFileNumber.TabIndex = 13
        '
        'lblJudgmentClerkFileNumber
        '
        Me.lblJudgmentClerkFileNumber.AutoSize = True
        Me.lblJudgmentClerkFileNumber.Location = New System.Drawing.Point(85, 305)
        Me.lblJudgmentClerkFileNumber.Name = "lblJudgmentClerkFileNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblJudgmentClerkFileNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblJudgmentClerkFileNumber, Nothing)
        Me.lblJudgmentClerkFileNumber.Size = New System.Drawing.Size(90, 13)
        Me.lblJudgmentClerkFileNumber.TabIndex = 75
        Me.lblJudgmentClerkFileNumber.Text = "Clerk File Number"
        '
        'txtJudgmentPageNumber
        '
        Me.txtJudgmentPageNumber.Location = New System.Drawing.Point(218, 272)
        Me.txtJudgmentPageNumber.Name = "txtJudgmentPageNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtJudgmentPageNumber, "JudgmentPageNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtJudgmentPageNumber, "CaseObject")
        Me.txtJudgmentPageNumber.Size = New System.Drawing.Size(101, 20)
        Me.txtJudgmentPageNumber.TabIndex = 12
        '
        'lblJudgmentPageNumber
        '
        Me.lblJudgmentPageNumber.AutoSize = True
        Me.lblJudgmentPageNumber.Location = New System.Drawing.Point(103, 275)
        Me.lblJudgmentPageNumber.Name = "lblJudgmentPageNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblJudgmentPageNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblJudgmentPageNumber, Nothing)
        Me.lblJudgmentPageNumber.Size = New System.Drawing.Size(72, 13)
        Me.lblJudgmentPageNumber.TabIndex = 74
        Me.lblJudgmentPageNumber.Text = "Page Number"
        '
        'txtJudgmentBookNumber
        '
        Me.txtJudgmentBookNumber.Location = New System.Drawing.Point(218, 242)
        Me.txtJudgmentBookNumber.Name = "txtJudgmentBookNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtJudgmentBookNumber, "JudgmentBookNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtJudgmentBookNumber, "CaseObject")
        Me.txtJudgmentBookNumber.Size = New System.Drawing.Size(101, 20)
        Me.txtJudgmentBookNumber.TabIndex = 11
        '
        'lblJudgmentBookNumber
        '
        Me.lblJudgmentBookNumber.AutoSize = True
        Me.lblJudgmentBookNumber.Location = New System.Drawing.Point(103, 245)
        Me.lblJudgmentBookNumber.Name = "lblJudgmentBookNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblJudgmentBookNumber, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblJudgmentBookNumber, Nothing)
        Me.lblJudgmentBookNumber.Size = New System.Drawing.Size(72, 13)
        Me.lblJudgmentBookNumber.TabIndex = 73
        Me.lblJudgmentBookNumber.Text = "Book Number"
        '
        'txtCountryOfMarriage
        '
        Me.txtCountryOfMarriage.Location = New System.Drawing.Point(506, 87)
        Me.txtCountryOfMarriage.Name = "txtCountryOfMarriage"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCountryOfMarriage, "CountryOfMarriage")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCountryOfMarriage, "CaseObject")
        Me.txtCountryOfMarriage.Size = New System.Drawing.Size(100, 20)
        Me.txtCountryOfMarriage.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(366, 91)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Country Of Marriage"
        '
        'dtJudgeSignature
        '
        Me.dtJudgeSignature.BackColor = System.Drawing.Color.AliceBlue
        Me.dtJudgeSignature.IsInFrmScanBatch = False
        Me.dtJudgeSignature.Location = New System.Drawing.Point(506, 119)
        Me.dtJudgeSignature.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.dtJudgeSignature.MinDate = New Date(CType(0, Long))
        Me.dtJudgeSignature.Name = "dtJudgeSignature"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.dtJudgeSignature, "JudgeSignatureDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.dtJudgeSignature, "CaseObject")
        Me.dtJudgeSignature.Size = New System.Drawing.Size(101, 21)
        Me.dtJudgeSignature.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(357, 123)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Judge Signature Date"
        '
        'txtHusbandCounty
        '
        Me.txtHusbandCounty.Location = New System.Drawing.Point(506, 56)
        Me.txtHusbandCounty.Name = "txtHusbandCounty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtHusbandCounty, "HusbandCounty")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtHusbandCounty, "CaseObject")
        Me.txtHusbandCounty.Size = New System.Drawing.Size(100, 20)
        Me.txtHusbandCounty.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(379, 60)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Spouse 2 County"
        '
        'txtWifeCounty
        '
        Me.txtWifeCounty.Location = New System.Drawing.Point(506, 26)
        Me.txtWifeCounty.Name = "txtWifeCounty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtWifeCounty, "WifeCounty")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtWifeCounty, "CaseObject")
        Me.txtWifeCounty.Size = New System.Drawing.Size(100, 20)
        Me.txtWifeCounty.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(379, 30)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Spouse 1 County"
        '
        'luMarriageStateCode
        '
        Me.luMarriageStateCode.AllowedLookupCodes = ""
        Me.luMarriageStateCode.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Full
        Me.luMarriageStateCode.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luMarriageStateCode.FormattingEnabled = True
        Me.luMarriageStateCode.InGrid = False
        Me.luMarriageStateCode.Location = New System.Drawing.Point(219, 117)
        Me.luMarriageStateCode.LookupGroup = "States"
        Me.luMarriageStateCode.MaxWidth = 101
        Me.luMarriageStateCode.Name = "luMarriageStateCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luMarriageStateCode, "MarriageStateCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luMarriageStateCode, "CaseObject")
        Me.luMarriageStateCode.ReadOnly = False
        Me.luMarriageStateCode.SelectedCode = ""
        Me.luMarriageStateCode.SelectedItem = Nothing
        Me.luMarriageStateCode.SelectedValue = ""
        Me.luMarriageStateCode.Size = New System.Drawing.Size(101, 21)
        Me.luMarriageStateCode.TabAfterSelection = False
        Me.luMarriageStateCode.TabIndex = 6
        Me.luMarriageStateCode.Tag = ""
        '
        'pdbMarriageDate
        '
        Me.pdbMarriageDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbMarriageDate.IsInFrmScanBatch = False
        Me.pdbMarriageDate.Location = New System.Drawing.Point(219, 150)
        Me.pdbMarriageDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbMarriageDate.MinDate = New Date(CType(0, Long))
        Me.pdbMarriageDate.Name = "pdbMarriageDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbMarriageDate, "MarriageDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbMarriageDate, "CaseObject")
        Me.pdbMarriageDate.Size = New System.Drawing.Size(101, 21)
        Me.pdbMarriageDate.TabIndex = 8
        '
        'txtDissolutionNumChildrenUnder18
        '
        Me.txtDissolutionNumChildrenUnder18.AcceptsReturn = True
        Me.txtDissolutionNumChildrenUnder18.Location = New System.Drawing.Point(219, 212)
        Me.txtDissolutionNumChildrenUnder18.Name = "txtDissolutionNumChildrenUnder18"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDissolutionNumChildrenUnder18, "DissolutionNumChildrenUnder18")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDissolutionNumChildrenUnder18, "CaseObject")
        Me.txtDissolutionNumChildrenUnder18.Size = New System.Drawing.Size(54, 20)
        Me.txtDissolutionNumChildrenUnder18.TabIndex = 10
        '
        'txtDissolutionNumLivingChildren
        '
        Me.txtDissolutionNumLivingChildren.Location = New System.Drawing.Point(219, 182)
        Me.txtDissolutionNumLivingChildren.Name = "txtDissolutionNumLivingChildren"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDissolutionNumLivingChildren, "DissolutionNumLivingChildren")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDissolutionNumLivingChildren, "CaseObject")
        Me.txtDissolutionNumLivingChildren.Size = New System.Drawing.Size(54, 20)
        Me.txtDissolutionNumLivingChildren.TabIndex = 9
        '
        'txtMarriageCounty
        '
        Me.txtMarriageCounty.Location = New System.Drawing.Point(219, 87)
        Me.txtMarriageCounty.Name = "txtMarriageCounty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMarriageCounty, "MarriageCounty")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMarriageCounty, "CaseObject")
        Me.txtMarriageCounty.Size = New System.Drawing.Size(100, 20)
        Me.txtMarriageCounty.TabIndex = 4
        '
        'txtMarriageWifeMaidenName
        '
        Me.txtMarriageWifeMaidenName.Location = New System.Drawing.Point(218, 26)
        Me.txtMarriageWifeMaidenName.Name = "txtMarriageWifeMaidenName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMarriageWifeMaidenName, "MarriageWifeMaidenName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMarriageWifeMaidenName, "CaseObject")
        Me.txtMarriageWifeMaidenName.Size = New System.Drawing.Size(100, 20)
        Me.txtMarriageWifeMaidenName.TabIndex = 0
        '
        'lblDissolutionNumChildrenUnder18
        '
        Me.lblDissolutionNumChildrenUnder18.AutoSize = True
        Me.lblDissolutionNumChildrenUnder18.Location = New System.Drawing.Point(34, 215)
        Me.lblDissolutionNumChildrenUnder18.Name = "lblDissolutionNumChildrenUnder18"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDissolutionNumChildrenUnder18, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDissolutionNumChildrenUnder18, "")
        Me.lblDissolutionNumChildrenUnder18.Size = New System.Drawing.Size(141, 13)
        Me.lblDissolutionNumChildrenUnder18.TabIndex = 5
        Me.lblDissolutionNumChildrenUnder18.Text = "Number of children under 18"
        '
        'lblDissolutionNumLivingChildren
        '
        Me.lblDissolutionNumLivingChildren.AutoSize = True
        Me.lblDissolutionNumLivingChildren.Location = New System.Drawing.Point(52, 185)
        Me.lblDissolutionNumLivingChildren.Name = "lblDissolutionNumLivingChildren"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDissolutionNumLivingChildren, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDissolutionNumLivingChildren, Nothing)
        Me.lblDissolutionNumLivingChildren.Size = New System.Drawing.Size(123, 13)
        Me.lblDissolutionNumLivingChildren.TabIndex = 4
        Me.lblDissolutionNumLivingChildren.Text = "Number of living children"
        '
        'lblMarriageDate
        '
        Me.lblMarriageDate.AutoSize = True
        Me.lblMarriageDate.Location = New System.Drawing.Point(70, 154)
        Me.lblMarriageDate.Name = "lblMarriageDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMarriageDate, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMarriageDate, Nothing)
        Me.lblMarriageDate.Size = New System.Drawing.Size(105, 13)
        Me.lblMarriageDate.TabIndex = 3
        Me.lblMarriageDate.Text = "Date of this Marriage"
        '
        'lblMarriageStateCode
        '
        Me.lblMarriageStateCode.AutoSize = True
        Me.lblMarriageStateCode.Location = New System.Drawing.Point(68, 121)
        Me.lblMarriageStateCode.Name = "lblMarriageStateCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMarriageStateCode, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMarriageStateCode, Nothing)
        Me.lblMarriageStateCode.Size = New System.Drawing.Size(107, 13)
        Me.lblMarriageStateCode.TabIndex = 2
        Me.lblMarriageStateCode.Text = "State of this Marriage"
        '
        'lblMarriageCounty
        '
        Me.lblMarriageCounty.AutoSize = True
        Me.lblMarriageCounty.Location = New System.Drawing.Point(60, 91)
        Me.lblMarriageCounty.Name = "lblMarriageCounty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMarriageCounty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMarriageCounty, Nothing)
        Me.lblMarriageCounty.Size = New System.Drawing.Size(115, 13)
        Me.lblMarriageCounty.TabIndex = 1
        Me.lblMarriageCounty.Text = "County of this Marriage"
        '
        'lblMarriageWifeMaidenName
        '
        Me.lblMarriageWifeMaidenName.AutoSize = True
        Me.lblMarriageWifeMaidenName.Location = New System.Drawing.Point(54, 30)
        Me.lblMarriageWifeMaidenName.Name = "lblMarriageWifeMaidenName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMarriageWifeMaidenName, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMarriageWifeMaidenName, Nothing)
        Me.lblMarriageWifeMaidenName.Size = New System.Drawing.Size(121, 13)
        Me.lblMarriageWifeMaidenName.TabIndex = 0
        Me.lblMarriageWifeMaidenName.Text = "Spouse 1 Maiden Name"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'txtHusbandMaidenName
        '
        Me.txtHusbandMaidenName.Location = New System.Drawing.Point(218, 56)
        Me.txtHusbandMaidenName.Name = "txtHusbandMaidenName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtHusbandMaidenName, "MarriageHusbandMaidenName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtHusbandMaidenName, "CaseObject")
        Me.txtHusbandMaidenName.Size = New System.Drawing.Size(100, 20)
        Me.txtHusbandMaidenName.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(54, 60)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, Nothing)
        Me.Label6.Size = New System.Drawing.Size(121, 13)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "Spouse 2 Maiden Name"
        '
        'ucDivorce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucDivorce"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(803, 490)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents lblDissolutionNumLivingChildren As System.Windows.Forms.Label
    Friend WithEvents lblMarriageDate As System.Windows.Forms.Label
    Friend WithEvents lblMarriageStateCode As System.Windows.Forms.Label
    Friend WithEvents lblMarriageCounty As System.Windows.Forms.Label
    Friend WithEvents lblMarriageWifeMaidenName As System.Windows.Forms.Label
    Friend WithEvents lblDissolutionNumChildrenUnder18 As System.Windows.Forms.Label
    Friend WithEvents txtDissolutionNumChildrenUnder18 As System.Windows.Forms.TextBox
    Friend WithEvents txtDissolutionNumLivingChildren As System.Windows.Forms.TextBox
    Friend WithEvents txtMarriageCounty As System.Windows.Forms.TextBox
    Friend WithEvents txtMarriageWifeMaidenName As System.Windows.Forms.TextBox
    Friend WithEvents luMarriageStateCode As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHusbandCounty As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWifeCounty As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCountryOfMarriage As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtJudgmentClerkFileNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblJudgmentClerkFileNumber As System.Windows.Forms.Label
    Friend WithEvents txtJudgmentPageNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblJudgmentPageNumber As System.Windows.Forms.Label
    Friend WithEvents txtJudgmentBookNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblJudgmentBookNumber As System.Windows.Forms.Label
    Friend WithEvents pdbJudgmentRecordDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pdbMarriageDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents dtJudgeSignature As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents txtHusbandMaidenName As TextBox
    Friend WithEvents Label6 As Label
End Class
