<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEditPresentTimes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbPltfAtty = New System.Windows.Forms.GroupBox()
        Me.btnPltfAttyToday = New System.Windows.Forms.Button()
        Me.dtpPltfAttyDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboPltfAttyAMPM = New System.Windows.Forms.ComboBox()
        Me.cboPltfAttyMinute1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboPltfAttyMinute10 = New System.Windows.Forms.ComboBox()
        Me.cboPltfAttyHour = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gbDefAtty = New System.Windows.Forms.GroupBox()
        Me.btnDefAttyToday = New System.Windows.Forms.Button()
        Me.dtpDefAttyDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboDefAttyAMPM = New System.Windows.Forms.ComboBox()
        Me.cboDefAttyMinute1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboDefAttyMinute10 = New System.Windows.Forms.ComboBox()
        Me.cboDefAttyHour = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbDefendant = New System.Windows.Forms.GroupBox()
        Me.btnDefToday = New System.Windows.Forms.Button()
        Me.dtpDefDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDefAMPM = New System.Windows.Forms.ComboBox()
        Me.cboDefMinute1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboDefMinute10 = New System.Windows.Forms.ComboBox()
        Me.cboDefHour = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPltfAttyClear = New System.Windows.Forms.Button()
        Me.btnDefAttyClear = New System.Windows.Forms.Button()
        Me.btnDefClear = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.gbPltfAtty.SuspendLayout()
        Me.gbDefAtty.SuspendLayout()
        Me.gbDefendant.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlButtons)
        Me.pnlMain.Controls.Add(Me.gbPltfAtty)
        Me.pnlMain.Controls.Add(Me.gbDefAtty)
        Me.pnlMain.Controls.Add(Me.gbDefendant)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(606, 270)
        Me.pnlMain.TabIndex = 0
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlButtons.Location = New System.Drawing.Point(0, 225)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(606, 45)
        Me.pnlButtons.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(431, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(519, 10)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'gbPltfAtty
        '
        Me.gbPltfAtty.BackColor = System.Drawing.Color.AliceBlue
        Me.gbPltfAtty.Controls.Add(Me.btnPltfAttyClear)
        Me.gbPltfAtty.Controls.Add(Me.btnPltfAttyToday)
        Me.gbPltfAtty.Controls.Add(Me.dtpPltfAttyDate)
        Me.gbPltfAtty.Controls.Add(Me.Label9)
        Me.gbPltfAtty.Controls.Add(Me.cboPltfAttyAMPM)
        Me.gbPltfAtty.Controls.Add(Me.cboPltfAttyMinute1)
        Me.gbPltfAtty.Controls.Add(Me.Label10)
        Me.gbPltfAtty.Controls.Add(Me.cboPltfAttyMinute10)
        Me.gbPltfAtty.Controls.Add(Me.cboPltfAttyHour)
        Me.gbPltfAtty.Controls.Add(Me.Label11)
        Me.gbPltfAtty.Controls.Add(Me.Label12)
        Me.gbPltfAtty.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbPltfAtty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPltfAtty.Location = New System.Drawing.Point(0, 150)
        Me.gbPltfAtty.Name = "gbPltfAtty"
        Me.gbPltfAtty.Size = New System.Drawing.Size(606, 75)
        Me.gbPltfAtty.TabIndex = 2
        Me.gbPltfAtty.TabStop = False
        Me.gbPltfAtty.Text = "Plaintiff Attorney"
        '
        'btnPltfAttyToday
        '
        Me.btnPltfAttyToday.BackColor = System.Drawing.Color.White
        Me.btnPltfAttyToday.Location = New System.Drawing.Point(544, 15)
        Me.btnPltfAttyToday.Name = "btnPltfAttyToday"
        Me.btnPltfAttyToday.Size = New System.Drawing.Size(50, 24)
        Me.btnPltfAttyToday.TabIndex = 26
        Me.btnPltfAttyToday.Tag = "pltfatty"
        Me.btnPltfAttyToday.Text = "Today"
        Me.btnPltfAttyToday.UseVisualStyleBackColor = False
        '
        'dtpPltfAttyDate
        '
        Me.dtpPltfAttyDate.BackColor = System.Drawing.Color.AliceBlue
        Me.dtpPltfAttyDate.IsInFrmScanBatch = False
        Me.dtpPltfAttyDate.Location = New System.Drawing.Point(47, 34)
        Me.dtpPltfAttyDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.dtpPltfAttyDate.MinDate = New Date(CType(0, Long))
        Me.dtpPltfAttyDate.Name = "dtpPltfAttyDate"
        Me.dtpPltfAttyDate.Size = New System.Drawing.Size(136, 23)
        Me.dtpPltfAttyDate.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(453, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 15)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "AM/PM"
        '
        'cboPltfAttyAMPM
        '
        Me.cboPltfAttyAMPM.FormattingEnabled = True
        Me.cboPltfAttyAMPM.Items.AddRange(New Object() {"AM", "PM"})
        Me.cboPltfAttyAMPM.Location = New System.Drawing.Point(451, 34)
        Me.cboPltfAttyAMPM.Name = "cboPltfAttyAMPM"
        Me.cboPltfAttyAMPM.Size = New System.Drawing.Size(53, 23)
        Me.cboPltfAttyAMPM.TabIndex = 24
        '
        'cboPltfAttyMinute1
        '
        Me.cboPltfAttyMinute1.FormattingEnabled = True
        Me.cboPltfAttyMinute1.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboPltfAttyMinute1.Location = New System.Drawing.Point(352, 34)
        Me.cboPltfAttyMinute1.Name = "cboPltfAttyMinute1"
        Me.cboPltfAttyMinute1.Size = New System.Drawing.Size(53, 23)
        Me.cboPltfAttyMinute1.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(330, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 15)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Minutes"
        '
        'cboPltfAttyMinute10
        '
        Me.cboPltfAttyMinute10.FormattingEnabled = True
        Me.cboPltfAttyMinute10.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.cboPltfAttyMinute10.Location = New System.Drawing.Point(293, 34)
        Me.cboPltfAttyMinute10.Name = "cboPltfAttyMinute10"
        Me.cboPltfAttyMinute10.Size = New System.Drawing.Size(53, 23)
        Me.cboPltfAttyMinute10.TabIndex = 22
        '
        'cboPltfAttyHour
        '
        Me.cboPltfAttyHour.FormattingEnabled = True
        Me.cboPltfAttyHour.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cboPltfAttyHour.Location = New System.Drawing.Point(217, 34)
        Me.cboPltfAttyHour.Name = "cboPltfAttyHour"
        Me.cboPltfAttyHour.Size = New System.Drawing.Size(53, 23)
        Me.cboPltfAttyHour.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(225, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 15)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Hour"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(102, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 15)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Date"
        '
        'gbDefAtty
        '
        Me.gbDefAtty.Controls.Add(Me.btnDefAttyClear)
        Me.gbDefAtty.Controls.Add(Me.btnDefAttyToday)
        Me.gbDefAtty.Controls.Add(Me.dtpDefAttyDate)
        Me.gbDefAtty.Controls.Add(Me.Label5)
        Me.gbDefAtty.Controls.Add(Me.cboDefAttyAMPM)
        Me.gbDefAtty.Controls.Add(Me.cboDefAttyMinute1)
        Me.gbDefAtty.Controls.Add(Me.Label6)
        Me.gbDefAtty.Controls.Add(Me.cboDefAttyMinute10)
        Me.gbDefAtty.Controls.Add(Me.cboDefAttyHour)
        Me.gbDefAtty.Controls.Add(Me.Label7)
        Me.gbDefAtty.Controls.Add(Me.Label8)
        Me.gbDefAtty.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbDefAtty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDefAtty.Location = New System.Drawing.Point(0, 75)
        Me.gbDefAtty.Name = "gbDefAtty"
        Me.gbDefAtty.Size = New System.Drawing.Size(606, 75)
        Me.gbDefAtty.TabIndex = 1
        Me.gbDefAtty.TabStop = False
        Me.gbDefAtty.Text = "Defendant Attorney"
        '
        'btnDefAttyToday
        '
        Me.btnDefAttyToday.BackColor = System.Drawing.Color.White
        Me.btnDefAttyToday.Location = New System.Drawing.Point(544, 15)
        Me.btnDefAttyToday.Name = "btnDefAttyToday"
        Me.btnDefAttyToday.Size = New System.Drawing.Size(50, 24)
        Me.btnDefAttyToday.TabIndex = 16
        Me.btnDefAttyToday.Tag = "defatty"
        Me.btnDefAttyToday.Text = "Today"
        Me.btnDefAttyToday.UseVisualStyleBackColor = False
        '
        'dtpDefAttyDate
        '
        Me.dtpDefAttyDate.BackColor = System.Drawing.Color.AliceBlue
        Me.dtpDefAttyDate.IsInFrmScanBatch = False
        Me.dtpDefAttyDate.Location = New System.Drawing.Point(47, 36)
        Me.dtpDefAttyDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.dtpDefAttyDate.MinDate = New Date(CType(0, Long))
        Me.dtpDefAttyDate.Name = "dtpDefAttyDate"
        Me.dtpDefAttyDate.Size = New System.Drawing.Size(136, 20)
        Me.dtpDefAttyDate.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(453, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "AM/PM"
        '
        'cboDefAttyAMPM
        '
        Me.cboDefAttyAMPM.FormattingEnabled = True
        Me.cboDefAttyAMPM.Items.AddRange(New Object() {"AM", "PM"})
        Me.cboDefAttyAMPM.Location = New System.Drawing.Point(451, 34)
        Me.cboDefAttyAMPM.Name = "cboDefAttyAMPM"
        Me.cboDefAttyAMPM.Size = New System.Drawing.Size(53, 23)
        Me.cboDefAttyAMPM.TabIndex = 14
        '
        'cboDefAttyMinute1
        '
        Me.cboDefAttyMinute1.FormattingEnabled = True
        Me.cboDefAttyMinute1.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboDefAttyMinute1.Location = New System.Drawing.Point(352, 34)
        Me.cboDefAttyMinute1.Name = "cboDefAttyMinute1"
        Me.cboDefAttyMinute1.Size = New System.Drawing.Size(53, 23)
        Me.cboDefAttyMinute1.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(330, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Minutes"
        '
        'cboDefAttyMinute10
        '
        Me.cboDefAttyMinute10.FormattingEnabled = True
        Me.cboDefAttyMinute10.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.cboDefAttyMinute10.Location = New System.Drawing.Point(293, 34)
        Me.cboDefAttyMinute10.Name = "cboDefAttyMinute10"
        Me.cboDefAttyMinute10.Size = New System.Drawing.Size(53, 23)
        Me.cboDefAttyMinute10.TabIndex = 12
        '
        'cboDefAttyHour
        '
        Me.cboDefAttyHour.FormattingEnabled = True
        Me.cboDefAttyHour.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cboDefAttyHour.Location = New System.Drawing.Point(217, 34)
        Me.cboDefAttyHour.Name = "cboDefAttyHour"
        Me.cboDefAttyHour.Size = New System.Drawing.Size(53, 23)
        Me.cboDefAttyHour.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(225, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 15)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Hour"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(102, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 15)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Date"
        '
        'gbDefendant
        '
        Me.gbDefendant.Controls.Add(Me.btnDefClear)
        Me.gbDefendant.Controls.Add(Me.btnDefToday)
        Me.gbDefendant.Controls.Add(Me.dtpDefDate)
        Me.gbDefendant.Controls.Add(Me.Label4)
        Me.gbDefendant.Controls.Add(Me.cboDefAMPM)
        Me.gbDefendant.Controls.Add(Me.cboDefMinute1)
        Me.gbDefendant.Controls.Add(Me.Label3)
        Me.gbDefendant.Controls.Add(Me.cboDefMinute10)
        Me.gbDefendant.Controls.Add(Me.cboDefHour)
        Me.gbDefendant.Controls.Add(Me.Label2)
        Me.gbDefendant.Controls.Add(Me.Label1)
        Me.gbDefendant.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbDefendant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDefendant.Location = New System.Drawing.Point(0, 0)
        Me.gbDefendant.Name = "gbDefendant"
        Me.gbDefendant.Size = New System.Drawing.Size(606, 75)
        Me.gbDefendant.TabIndex = 0
        Me.gbDefendant.TabStop = False
        Me.gbDefendant.Text = "Defendant"
        '
        'btnDefToday
        '
        Me.btnDefToday.BackColor = System.Drawing.Color.White
        Me.btnDefToday.Location = New System.Drawing.Point(544, 15)
        Me.btnDefToday.Name = "btnDefToday"
        Me.btnDefToday.Size = New System.Drawing.Size(50, 24)
        Me.btnDefToday.TabIndex = 6
        Me.btnDefToday.Tag = "def"
        Me.btnDefToday.Text = "Today"
        Me.btnDefToday.UseVisualStyleBackColor = False
        '
        'dtpDefDate
        '
        Me.dtpDefDate.BackColor = System.Drawing.Color.AliceBlue
        Me.dtpDefDate.IsInFrmScanBatch = False
        Me.dtpDefDate.Location = New System.Drawing.Point(47, 34)
        Me.dtpDefDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.dtpDefDate.MinDate = New Date(CType(0, Long))
        Me.dtpDefDate.Name = "dtpDefDate"
        Me.dtpDefDate.Size = New System.Drawing.Size(136, 23)
        Me.dtpDefDate.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(453, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 15)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "AM/PM"
        '
        'cboDefAMPM
        '
        Me.cboDefAMPM.FormattingEnabled = True
        Me.cboDefAMPM.Items.AddRange(New Object() {"AM", "PM"})
        Me.cboDefAMPM.Location = New System.Drawing.Point(451, 34)
        Me.cboDefAMPM.Name = "cboDefAMPM"
        Me.cboDefAMPM.Size = New System.Drawing.Size(53, 23)
        Me.cboDefAMPM.TabIndex = 5
        '
        'cboDefMinute1
        '
        Me.cboDefMinute1.FormattingEnabled = True
        Me.cboDefMinute1.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboDefMinute1.Location = New System.Drawing.Point(352, 34)
        Me.cboDefMinute1.Name = "cboDefMinute1"
        Me.cboDefMinute1.Size = New System.Drawing.Size(53, 23)
        Me.cboDefMinute1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(330, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Minutes"
        '
        'cboDefMinute10
        '
        Me.cboDefMinute10.FormattingEnabled = True
        Me.cboDefMinute10.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5"})
        Me.cboDefMinute10.Location = New System.Drawing.Point(293, 34)
        Me.cboDefMinute10.Name = "cboDefMinute10"
        Me.cboDefMinute10.Size = New System.Drawing.Size(53, 23)
        Me.cboDefMinute10.TabIndex = 3
        '
        'cboDefHour
        '
        Me.cboDefHour.FormattingEnabled = True
        Me.cboDefHour.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cboDefHour.Location = New System.Drawing.Point(217, 34)
        Me.cboDefHour.Name = "cboDefHour"
        Me.cboDefHour.Size = New System.Drawing.Size(53, 23)
        Me.cboDefHour.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(225, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hour"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Date"
        '
        'btnPltfAttyClear
        '
        Me.btnPltfAttyClear.BackColor = System.Drawing.Color.White
        Me.btnPltfAttyClear.Location = New System.Drawing.Point(544, 42)
        Me.btnPltfAttyClear.Name = "btnPltfAttyClear"
        Me.btnPltfAttyClear.Size = New System.Drawing.Size(50, 24)
        Me.btnPltfAttyClear.TabIndex = 27
        Me.btnPltfAttyClear.Tag = "pltfatty"
        Me.btnPltfAttyClear.Text = "Clear"
        Me.btnPltfAttyClear.UseVisualStyleBackColor = False
        '
        'btnDefAttyClear
        '
        Me.btnDefAttyClear.BackColor = System.Drawing.Color.White
        Me.btnDefAttyClear.Location = New System.Drawing.Point(544, 43)
        Me.btnDefAttyClear.Name = "btnDefAttyClear"
        Me.btnDefAttyClear.Size = New System.Drawing.Size(50, 24)
        Me.btnDefAttyClear.TabIndex = 28
        Me.btnDefAttyClear.Tag = "defatty"
        Me.btnDefAttyClear.Text = "Clear"
        Me.btnDefAttyClear.UseVisualStyleBackColor = False
        '
        'btnDefClear
        '
        Me.btnDefClear.BackColor = System.Drawing.Color.White
        Me.btnDefClear.Location = New System.Drawing.Point(544, 43)
        Me.btnDefClear.Name = "btnDefClear"
        Me.btnDefClear.Size = New System.Drawing.Size(50, 24)
        Me.btnDefClear.TabIndex = 28
        Me.btnDefClear.Tag = "def"
        Me.btnDefClear.Text = "Clear"
        Me.btnDefClear.UseVisualStyleBackColor = False
        '
        'frmEditPresentTimes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(606, 270)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "frmEditPresentTimes"
        Me.Text = "Edit Times"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.gbPltfAtty.ResumeLayout(False)
        Me.gbPltfAtty.PerformLayout()
        Me.gbDefAtty.ResumeLayout(False)
        Me.gbDefAtty.PerformLayout()
        Me.gbDefendant.ResumeLayout(False)
        Me.gbDefendant.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbPltfAtty As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboPltfAttyAMPM As System.Windows.Forms.ComboBox
    Friend WithEvents cboPltfAttyMinute1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboPltfAttyMinute10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPltfAttyHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents gbDefAtty As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboDefAttyAMPM As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefAttyMinute1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboDefAttyMinute10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefAttyHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gbDefendant As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDefAMPM As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefMinute1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDefMinute10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpPltfAttyDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents dtpDefAttyDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents dtpDefDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents btnPltfAttyToday As System.Windows.Forms.Button
    Friend WithEvents btnDefAttyToday As System.Windows.Forms.Button
    Friend WithEvents btnDefToday As System.Windows.Forms.Button
    Friend WithEvents btnPltfAttyClear As System.Windows.Forms.Button
    Friend WithEvents btnDefAttyClear As System.Windows.Forms.Button
    Friend WithEvents btnDefClear As System.Windows.Forms.Button
End Class
