Partial Class frmJudgementTerm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJudgementTerm))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblTermType = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Years = New System.Windows.Forms.TextBox()
        Me.Months = New System.Windows.Forms.TextBox()
        Me.Days = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlCommunityService = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Hours = New System.Windows.Forms.TextBox()
        Me.Cost = New System.Windows.Forms.TextBox()
        Me.County = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlCode = New System.Windows.Forms.Panel()
        Me.Code_UNKNOWN = New System.Windows.Forms.Button()
        Me.Code_DEATH = New System.Windows.Forms.Button()
        Me.Code_LIFE = New System.Windows.Forms.Button()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.pnlType = New System.Windows.Forms.Panel()
        Me.pnlTypes = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.btn_6 = New System.Windows.Forms.Button()
        Me.btn_7 = New System.Windows.Forms.Button()
        Me.btn_8 = New System.Windows.Forms.Button()
        Me.btn_9 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Days = New System.Windows.Forms.Button()
        Me.btn_Months = New System.Windows.Forms.Button()
        Me.btn_Years = New System.Windows.Forms.Button()
        Me.btn_Backspace = New System.Windows.Forms.Button()
        Me.btn_00 = New System.Windows.Forms.Button()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.pnlCommunityService.SuspendLayout()
        Me.pnlCode.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.pnlTypes.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOk.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnOk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnOk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Location = New System.Drawing.Point(445, 443)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 7
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Location = New System.Drawing.Point(526, 443)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblTermType
        '
        Me.lblTermType.AutoSize = True
        Me.lblTermType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTermType.Location = New System.Drawing.Point(9, 9)
        Me.lblTermType.Name = "lblTermType"
        Me.lblTermType.Size = New System.Drawing.Size(127, 14)
        Me.lblTermType.TabIndex = 99
        Me.lblTermType.Text = "Community Control"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(15, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 14)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Length of Term"
        '
        'Years
        '
        Me.Years.Location = New System.Drawing.Point(18, 31)
        Me.Years.Name = "Years"
        Me.Years.Size = New System.Drawing.Size(47, 20)
        Me.Years.TabIndex = 1
        Me.Years.Text = "0"
        Me.Years.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Months
        '
        Me.Months.Location = New System.Drawing.Point(75, 31)
        Me.Months.Name = "Months"
        Me.Months.Size = New System.Drawing.Size(47, 20)
        Me.Months.TabIndex = 2
        Me.Months.Text = "0"
        Me.Months.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Days
        '
        Me.Days.Location = New System.Drawing.Point(134, 31)
        Me.Days.Name = "Days"
        Me.Days.Size = New System.Drawing.Size(47, 20)
        Me.Days.TabIndex = 3
        Me.Days.Text = "0"
        Me.Days.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 12)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "Years"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(80, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 12)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Months"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(144, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 12)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "Days"
        '
        'pnlCommunityService
        '
        Me.pnlCommunityService.Controls.Add(Me.Label10)
        Me.pnlCommunityService.Controls.Add(Me.Hours)
        Me.pnlCommunityService.Controls.Add(Me.Cost)
        Me.pnlCommunityService.Controls.Add(Me.County)
        Me.pnlCommunityService.Controls.Add(Me.Label9)
        Me.pnlCommunityService.Controls.Add(Me.Label8)
        Me.pnlCommunityService.Controls.Add(Me.Label7)
        Me.pnlCommunityService.Location = New System.Drawing.Point(259, 241)
        Me.pnlCommunityService.Name = "pnlCommunityService"
        Me.pnlCommunityService.Size = New System.Drawing.Size(342, 121)
        Me.pnlCommunityService.TabIndex = 99
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(7, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 14)
        Me.Label10.TabIndex = 99
        Me.Label10.Text = "Community Service"
        '
        'Hours
        '
        Me.Hours.Location = New System.Drawing.Point(99, 86)
        Me.Hours.Name = "Hours"
        Me.Hours.Size = New System.Drawing.Size(100, 20)
        Me.Hours.TabIndex = 6
        Me.Hours.Text = "0"
        '
        'Cost
        '
        Me.Cost.Location = New System.Drawing.Point(99, 60)
        Me.Cost.Name = "Cost"
        Me.Cost.Size = New System.Drawing.Size(100, 20)
        Me.Cost.TabIndex = 5
        Me.Cost.Text = "0.00"
        '
        'County
        '
        Me.County.Location = New System.Drawing.Point(99, 31)
        Me.County.Name = "County"
        Me.County.Size = New System.Drawing.Size(100, 20)
        Me.County.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(55, 89)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "Hours"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(62, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Cost"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(50, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 99
        Me.Label7.Text = "County"
        '
        'pnlCode
        '
        Me.pnlCode.Controls.Add(Me.Code_UNKNOWN)
        Me.pnlCode.Controls.Add(Me.Code_DEATH)
        Me.pnlCode.Controls.Add(Me.Code_LIFE)
        Me.pnlCode.Controls.Add(Me.lblCode)
        Me.pnlCode.Location = New System.Drawing.Point(27, 181)
        Me.pnlCode.Name = "pnlCode"
        Me.pnlCode.Size = New System.Drawing.Size(574, 54)
        Me.pnlCode.TabIndex = 99
        '
        'Code_UNKNOWN
        '
        Me.Code_UNKNOWN.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Code_UNKNOWN.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Code_UNKNOWN.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Code_UNKNOWN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Code_UNKNOWN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Code_UNKNOWN.Location = New System.Drawing.Point(382, 18)
        Me.Code_UNKNOWN.Name = "Code_UNKNOWN"
        Me.Code_UNKNOWN.Size = New System.Drawing.Size(179, 23)
        Me.Code_UNKNOWN.TabIndex = 102
        Me.Code_UNKNOWN.Tag = "False"
        Me.Code_UNKNOWN.Text = "UNKNOWN"
        Me.Code_UNKNOWN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Code_UNKNOWN.UseVisualStyleBackColor = False
        '
        'Code_DEATH
        '
        Me.Code_DEATH.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Code_DEATH.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Code_DEATH.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Code_DEATH.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Code_DEATH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Code_DEATH.Location = New System.Drawing.Point(197, 18)
        Me.Code_DEATH.Name = "Code_DEATH"
        Me.Code_DEATH.Size = New System.Drawing.Size(179, 23)
        Me.Code_DEATH.TabIndex = 101
        Me.Code_DEATH.Tag = "False"
        Me.Code_DEATH.Text = "DEATH"
        Me.Code_DEATH.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Code_DEATH.UseVisualStyleBackColor = False
        '
        'Code_LIFE
        '
        Me.Code_LIFE.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Code_LIFE.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Code_LIFE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Code_LIFE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Code_LIFE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Code_LIFE.Location = New System.Drawing.Point(12, 18)
        Me.Code_LIFE.Name = "Code_LIFE"
        Me.Code_LIFE.Size = New System.Drawing.Size(179, 23)
        Me.Code_LIFE.TabIndex = 100
        Me.Code_LIFE.Tag = "False"
        Me.Code_LIFE.Text = "LIFE"
        Me.Code_LIFE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Code_LIFE.UseVisualStyleBackColor = False
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCode.Location = New System.Drawing.Point(3, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(38, 14)
        Me.lblCode.TabIndex = 99
        Me.lblCode.Text = "Code"
        '
        'pnlType
        '
        Me.pnlType.Controls.Add(Me.pnlTypes)
        Me.pnlType.Controls.Add(Me.Label2)
        Me.pnlType.Location = New System.Drawing.Point(27, 33)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Size = New System.Drawing.Size(574, 142)
        Me.pnlType.TabIndex = 99
        '
        'pnlTypes
        '
        Me.pnlTypes.AutoScroll = True
        Me.pnlTypes.Controls.Add(Me.Button1)
        Me.pnlTypes.Location = New System.Drawing.Point(6, 17)
        Me.pnlTypes.Name = "pnlTypes"
        Me.pnlTypes.Size = New System.Drawing.Size(565, 121)
        Me.pnlTypes.TabIndex = 100
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(9, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(179, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "NONREPORTING"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 14)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Type"
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1.Location = New System.Drawing.Point(18, 144)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(30, 30)
        Me.btn_1.TabIndex = 100
        Me.btn_1.Tag = "1"
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2.Location = New System.Drawing.Point(53, 144)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(30, 30)
        Me.btn_2.TabIndex = 101
        Me.btn_2.Tag = "2"
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3.Location = New System.Drawing.Point(89, 144)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(30, 30)
        Me.btn_3.TabIndex = 102
        Me.btn_3.Tag = "3"
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4.Location = New System.Drawing.Point(18, 108)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(30, 30)
        Me.btn_4.TabIndex = 103
        Me.btn_4.Tag = "4"
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5.Location = New System.Drawing.Point(54, 108)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(30, 30)
        Me.btn_5.TabIndex = 104
        Me.btn_5.Tag = "5"
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6.Location = New System.Drawing.Point(89, 108)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(30, 30)
        Me.btn_6.TabIndex = 105
        Me.btn_6.Tag = "6"
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_7.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7.Location = New System.Drawing.Point(17, 72)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(30, 30)
        Me.btn_7.TabIndex = 106
        Me.btn_7.Tag = "7"
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_8.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8.Location = New System.Drawing.Point(53, 72)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(30, 30)
        Me.btn_8.TabIndex = 107
        Me.btn_8.Tag = "8"
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_9.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_9.Location = New System.Drawing.Point(89, 72)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(30, 30)
        Me.btn_9.TabIndex = 108
        Me.btn_9.Tag = "9"
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_Days)
        Me.Panel1.Controls.Add(Me.btn_Months)
        Me.Panel1.Controls.Add(Me.btn_Years)
        Me.Panel1.Controls.Add(Me.btn_Backspace)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.btn_00)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btn_0)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btn_3)
        Me.Panel1.Controls.Add(Me.Days)
        Me.Panel1.Controls.Add(Me.btn_9)
        Me.Panel1.Controls.Add(Me.Months)
        Me.Panel1.Controls.Add(Me.btn_1)
        Me.Panel1.Controls.Add(Me.Years)
        Me.Panel1.Controls.Add(Me.btn_8)
        Me.Panel1.Controls.Add(Me.btn_2)
        Me.Panel1.Controls.Add(Me.btn_7)
        Me.Panel1.Controls.Add(Me.btn_4)
        Me.Panel1.Controls.Add(Me.btn_6)
        Me.Panel1.Controls.Add(Me.btn_5)
        Me.Panel1.Location = New System.Drawing.Point(27, 241)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(226, 225)
        Me.Panel1.TabIndex = 109
        '
        'btn_Days
        '
        Me.btn_Days.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_Days.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_Days.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_Days.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_Days.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Days.Location = New System.Drawing.Point(125, 180)
        Me.btn_Days.Name = "btn_Days"
        Me.btn_Days.Size = New System.Drawing.Size(56, 30)
        Me.btn_Days.TabIndex = 114
        Me.btn_Days.Tag = "False"
        Me.btn_Days.Text = "Days"
        Me.btn_Days.UseVisualStyleBackColor = False
        '
        'btn_Months
        '
        Me.btn_Months.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_Months.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_Months.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_Months.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_Months.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Months.Location = New System.Drawing.Point(125, 144)
        Me.btn_Months.Name = "btn_Months"
        Me.btn_Months.Size = New System.Drawing.Size(56, 30)
        Me.btn_Months.TabIndex = 113
        Me.btn_Months.Tag = "False"
        Me.btn_Months.Text = "Months"
        Me.btn_Months.UseVisualStyleBackColor = False
        '
        'btn_Years
        '
        Me.btn_Years.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_Years.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_Years.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_Years.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_Years.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Years.Location = New System.Drawing.Point(125, 108)
        Me.btn_Years.Name = "btn_Years"
        Me.btn_Years.Size = New System.Drawing.Size(56, 30)
        Me.btn_Years.TabIndex = 112
        Me.btn_Years.Tag = "False"
        Me.btn_Years.Text = "Years"
        Me.btn_Years.UseVisualStyleBackColor = False
        '
        'btn_Backspace
        '
        Me.btn_Backspace.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_Backspace.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_Backspace.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_Backspace.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_Backspace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Backspace.Location = New System.Drawing.Point(125, 72)
        Me.btn_Backspace.Name = "btn_Backspace"
        Me.btn_Backspace.Size = New System.Drawing.Size(56, 30)
        Me.btn_Backspace.TabIndex = 111
        Me.btn_Backspace.Tag = "backspace"
        Me.btn_Backspace.Text = "<--"
        Me.btn_Backspace.UseVisualStyleBackColor = False
        '
        'btn_00
        '
        Me.btn_00.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_00.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_00.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_00.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_00.Location = New System.Drawing.Point(54, 180)
        Me.btn_00.Name = "btn_00"
        Me.btn_00.Size = New System.Drawing.Size(65, 30)
        Me.btn_00.TabIndex = 110
        Me.btn_00.Tag = "00"
        Me.btn_00.Text = "00"
        Me.btn_00.UseVisualStyleBackColor = False
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_0.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.btn_0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.btn_0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btn_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_0.Location = New System.Drawing.Point(18, 180)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(30, 30)
        Me.btn_0.TabIndex = 109
        Me.btn_0.Tag = "0"
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
        '
        'frmJudgementTerm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(624, 473)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlType)
        Me.Controls.Add(Me.pnlCode)
        Me.Controls.Add(Me.pnlCommunityService)
        Me.Controls.Add(Me.lblTermType)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmJudgementTerm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Judgment Term"
        Me.pnlCommunityService.ResumeLayout(False)
        Me.pnlCommunityService.PerformLayout()
        Me.pnlCode.ResumeLayout(False)
        Me.pnlCode.PerformLayout()
        Me.pnlType.ResumeLayout(False)
        Me.pnlType.PerformLayout()
        Me.pnlTypes.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Hours As System.Windows.Forms.TextBox
    Friend WithEvents Cost As System.Windows.Forms.TextBox
    Friend WithEvents County As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents btnOk As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents lblTermType As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Years As System.Windows.Forms.TextBox
    Private WithEvents Months As System.Windows.Forms.TextBox
    Private WithEvents Days As System.Windows.Forms.TextBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents pnlCommunityService As System.Windows.Forms.Panel
    Private WithEvents lblCode As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlTypes As System.Windows.Forms.Panel
    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents btn_1 As System.Windows.Forms.Button
    Private WithEvents btn_2 As System.Windows.Forms.Button
    Private WithEvents btn_3 As System.Windows.Forms.Button
    Private WithEvents btn_4 As System.Windows.Forms.Button
    Private WithEvents btn_5 As System.Windows.Forms.Button
    Private WithEvents btn_6 As System.Windows.Forms.Button
    Private WithEvents btn_7 As System.Windows.Forms.Button
    Private WithEvents btn_8 As System.Windows.Forms.Button
    Private WithEvents btn_9 As System.Windows.Forms.Button
    Private WithEvents btn_Months As System.Windows.Forms.Button
    Private WithEvents btn_Years As System.Windows.Forms.Button
    Private WithEvents btn_Backspace As System.Windows.Forms.Button
    Private WithEvents btn_00 As System.Windows.Forms.Button
    Private WithEvents btn_0 As System.Windows.Forms.Button
    Private WithEvents btn_Days As System.Windows.Forms.Button
    Private WithEvents pnlCode As System.Windows.Forms.Panel
    Private WithEvents pnlType As System.Windows.Forms.Panel
    Private WithEvents Panel1 As Panel
    Private WithEvents Code_UNKNOWN As Button
    Private WithEvents Code_DEATH As Button
    Private WithEvents Code_LIFE As Button
End Class
