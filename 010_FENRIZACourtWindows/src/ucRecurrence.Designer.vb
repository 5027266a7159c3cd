<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRecurrence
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
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.cdbStartDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.chkExcludeWeekends = New System.Windows.Forms.CheckBox
        Me.chkExcludeHolidays = New System.Windows.Forms.CheckBox
        Me.pnlHorizontalLine = New System.Windows.Forms.Panel
        Me.txtPaymentAmount = New System.Windows.Forms.TextBox
        Me.radPaymentAmount = New System.Windows.Forms.RadioButton
        Me.radEndDate = New System.Windows.Forms.RadioButton
        Me.radEndNumber = New System.Windows.Forms.RadioButton
        Me.pnlHold = New System.Windows.Forms.Panel
        Me.pnlMonth = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudNumberMonthsFormula = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboRecurrenceMonthDayType = New System.Windows.Forms.ComboBox
        Me.cboRecurrenceMonthDay = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudNumberMonthsSpecificDay = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboDayOfMonth = New System.Windows.Forms.ComboBox
        Me.radRecurrenceMonthTypeFormula = New System.Windows.Forms.RadioButton
        Me.radRecurrenceMonthTypeSpecificDay = New System.Windows.Forms.RadioButton
        Me.pnlWeekly = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudWeeks = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Sunday = New System.Windows.Forms.CheckBox
        Me.Saturday = New System.Windows.Forms.CheckBox
        Me.Friday = New System.Windows.Forms.CheckBox
        Me.Thursday = New System.Windows.Forms.CheckBox
        Me.Wednesday = New System.Windows.Forms.CheckBox
        Me.Tuesday = New System.Windows.Forms.CheckBox
        Me.Monday = New System.Windows.Forms.CheckBox
        Me.pnlLine = New System.Windows.Forms.Panel
        Me.pnlDWM = New System.Windows.Forms.Panel
        Me.radMonthly = New System.Windows.Forms.RadioButton
        Me.radWeekly = New System.Windows.Forms.RadioButton
        Me.radDaily = New System.Windows.Forms.RadioButton
        Me.cdbEndDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudEndNumber = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.pnlBase.SuspendLayout()
        Me.pnlHold.SuspendLayout()
        Me.pnlMonth.SuspendLayout()
        CType(Me.nudNumberMonthsFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNumberMonthsSpecificDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWeekly.SuspendLayout()
        CType(Me.nudWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDWM.SuspendLayout()
        CType(Me.nudEndNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.cdbStartDate)
        Me.pnlBase.Controls.Add(Me.chkExcludeWeekends)
        Me.pnlBase.Controls.Add(Me.chkExcludeHolidays)
        Me.pnlBase.Controls.Add(Me.pnlHorizontalLine)
        Me.pnlBase.Controls.Add(Me.txtPaymentAmount)
        Me.pnlBase.Controls.Add(Me.radPaymentAmount)
        Me.pnlBase.Controls.Add(Me.radEndDate)
        Me.pnlBase.Controls.Add(Me.radEndNumber)
        Me.pnlBase.Controls.Add(Me.pnlHold)
        Me.pnlBase.Controls.Add(Me.pnlLine)
        Me.pnlBase.Controls.Add(Me.pnlDWM)
        Me.pnlBase.Controls.Add(Me.cdbEndDate)
        Me.pnlBase.Controls.Add(Me.Label6)
        Me.pnlBase.Controls.Add(Me.nudEndNumber)
        Me.pnlBase.Controls.Add(Me.Label8)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(583, 200)
        Me.pnlBase.TabIndex = 9
        '
        'cdbStartDate
        '
        Me.cdbStartDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbStartDate.IsInFrmScanBatch = False
        Me.cdbStartDate.Location = New System.Drawing.Point(75, 10)
        Me.cdbStartDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbStartDate.MinDate = New Date(CType(0, Long))
        Me.cdbStartDate.Name = "cdbStartDate"
        Me.cdbStartDate.Size = New System.Drawing.Size(136, 20)
        Me.cdbStartDate.TabIndex = 19
        '
        'chkExcludeWeekends
        '
        Me.chkExcludeWeekends.AutoSize = True
        Me.chkExcludeWeekends.Location = New System.Drawing.Point(39, 61)
        Me.chkExcludeWeekends.Name = "chkExcludeWeekends"
        Me.chkExcludeWeekends.Size = New System.Drawing.Size(131, 19)
        Me.chkExcludeWeekends.TabIndex = 18
        Me.chkExcludeWeekends.Text = "Exclude Weekends"
        Me.chkExcludeWeekends.UseVisualStyleBackColor = True
        '
        'chkExcludeHolidays
        '
        Me.chkExcludeHolidays.AutoSize = True
        Me.chkExcludeHolidays.Location = New System.Drawing.Point(39, 36)
        Me.chkExcludeHolidays.Name = "chkExcludeHolidays"
        Me.chkExcludeHolidays.Size = New System.Drawing.Size(120, 19)
        Me.chkExcludeHolidays.TabIndex = 17
        Me.chkExcludeHolidays.Text = "Exclude Holidays"
        Me.chkExcludeHolidays.UseVisualStyleBackColor = True
        '
        'pnlHorizontalLine
        '
        Me.pnlHorizontalLine.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.pnlHorizontalLine.Location = New System.Drawing.Point(17, 83)
        Me.pnlHorizontalLine.Name = "pnlHorizontalLine"
        Me.pnlHorizontalLine.Size = New System.Drawing.Size(548, 1)
        Me.pnlHorizontalLine.TabIndex = 16
        '
        'txtPaymentAmount
        '
        Me.txtPaymentAmount.Location = New System.Drawing.Point(334, 60)
        Me.txtPaymentAmount.Name = "txtPaymentAmount"
        Me.txtPaymentAmount.Size = New System.Drawing.Size(100, 21)
        Me.txtPaymentAmount.TabIndex = 15
        '
        'radPaymentAmount
        '
        Me.radPaymentAmount.AutoSize = True
        Me.radPaymentAmount.Location = New System.Drawing.Point(246, 61)
        Me.radPaymentAmount.Name = "radPaymentAmount"
        Me.radPaymentAmount.Size = New System.Drawing.Size(73, 19)
        Me.radPaymentAmount.TabIndex = 14
        Me.radPaymentAmount.TabStop = True
        Me.radPaymentAmount.Text = "Payment"
        Me.radPaymentAmount.UseVisualStyleBackColor = True
        '
        'radEndDate
        '
        Me.radEndDate.AutoSize = True
        Me.radEndDate.Location = New System.Drawing.Point(246, 35)
        Me.radEndDate.Name = "radEndDate"
        Me.radEndDate.Size = New System.Drawing.Size(66, 19)
        Me.radEndDate.TabIndex = 13
        Me.radEndDate.TabStop = True
        Me.radEndDate.Text = "End By:"
        Me.radEndDate.UseVisualStyleBackColor = True
        '
        'radEndNumber
        '
        Me.radEndNumber.AutoSize = True
        Me.radEndNumber.Location = New System.Drawing.Point(246, 8)
        Me.radEndNumber.Name = "radEndNumber"
        Me.radEndNumber.Size = New System.Drawing.Size(77, 19)
        Me.radEndNumber.TabIndex = 12
        Me.radEndNumber.TabStop = True
        Me.radEndNumber.Text = "End After:"
        Me.radEndNumber.UseVisualStyleBackColor = True
        '
        'pnlHold
        '
        Me.pnlHold.Controls.Add(Me.pnlMonth)
        Me.pnlHold.Controls.Add(Me.pnlWeekly)
        Me.pnlHold.Location = New System.Drawing.Point(130, 85)
        Me.pnlHold.Name = "pnlHold"
        Me.pnlHold.Size = New System.Drawing.Size(435, 98)
        Me.pnlHold.TabIndex = 8
        '
        'pnlMonth
        '
        Me.pnlMonth.Controls.Add(Me.Label12)
        Me.pnlMonth.Controls.Add(Me.nudNumberMonthsFormula)
        Me.pnlMonth.Controls.Add(Me.Label11)
        Me.pnlMonth.Controls.Add(Me.cboRecurrenceMonthDayType)
        Me.pnlMonth.Controls.Add(Me.cboRecurrenceMonthDay)
        Me.pnlMonth.Controls.Add(Me.Label10)
        Me.pnlMonth.Controls.Add(Me.nudNumberMonthsSpecificDay)
        Me.pnlMonth.Controls.Add(Me.Label9)
        Me.pnlMonth.Controls.Add(Me.cboDayOfMonth)
        Me.pnlMonth.Controls.Add(Me.radRecurrenceMonthTypeFormula)
        Me.pnlMonth.Controls.Add(Me.radRecurrenceMonthTypeSpecificDay)
        Me.pnlMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMonth.Location = New System.Drawing.Point(0, 0)
        Me.pnlMonth.Name = "pnlMonth"
        Me.pnlMonth.Size = New System.Drawing.Size(435, 98)
        Me.pnlMonth.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(368, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 15)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "month(s)"
        '
        'nudNumberMonthsFormula
        '
        Me.nudNumberMonthsFormula.Location = New System.Drawing.Point(314, 59)
        Me.nudNumberMonthsFormula.Name = "nudNumberMonthsFormula"
        Me.nudNumberMonthsFormula.Size = New System.Drawing.Size(50, 21)
        Me.nudNumberMonthsFormula.TabIndex = 9
        Me.nudNumberMonthsFormula.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(260, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 15)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "of every"
        '
        'cboRecurrenceMonthDayType
        '
        Me.cboRecurrenceMonthDayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecurrenceMonthDayType.FormattingEnabled = True
        Me.cboRecurrenceMonthDayType.Items.AddRange(New Object() {"None", "Day", "WeekDay", "WeekendDay", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.cboRecurrenceMonthDayType.Location = New System.Drawing.Point(148, 55)
        Me.cboRecurrenceMonthDayType.Name = "cboRecurrenceMonthDayType"
        Me.cboRecurrenceMonthDayType.Size = New System.Drawing.Size(106, 23)
        Me.cboRecurrenceMonthDayType.TabIndex = 7
        '
        'cboRecurrenceMonthDay
        '
        Me.cboRecurrenceMonthDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRecurrenceMonthDay.FormattingEnabled = True
        Me.cboRecurrenceMonthDay.Items.AddRange(New Object() {"None", "First", "Second", "Third", "Fourth", "Last"})
        Me.cboRecurrenceMonthDay.Location = New System.Drawing.Point(61, 55)
        Me.cboRecurrenceMonthDay.Name = "cboRecurrenceMonthDay"
        Me.cboRecurrenceMonthDay.Size = New System.Drawing.Size(75, 23)
        Me.cboRecurrenceMonthDay.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(260, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 15)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "month(s)"
        '
        'nudNumberMonthsSpecificDay
        '
        Me.nudNumberMonthsSpecificDay.Location = New System.Drawing.Point(204, 22)
        Me.nudNumberMonthsSpecificDay.Name = "nudNumberMonthsSpecificDay"
        Me.nudNumberMonthsSpecificDay.Size = New System.Drawing.Size(50, 21)
        Me.nudNumberMonthsSpecificDay.TabIndex = 4
        Me.nudNumberMonthsSpecificDay.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(145, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 15)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "of every"
        '
        'cboDayOfMonth
        '
        Me.cboDayOfMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDayOfMonth.FormattingEnabled = True
        Me.cboDayOfMonth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.cboDayOfMonth.Location = New System.Drawing.Point(61, 21)
        Me.cboDayOfMonth.Name = "cboDayOfMonth"
        Me.cboDayOfMonth.Size = New System.Drawing.Size(73, 23)
        Me.cboDayOfMonth.TabIndex = 2
        '
        'radRecurrenceMonthTypeFormula
        '
        Me.radRecurrenceMonthTypeFormula.AutoSize = True
        Me.radRecurrenceMonthTypeFormula.Location = New System.Drawing.Point(12, 59)
        Me.radRecurrenceMonthTypeFormula.Name = "radRecurrenceMonthTypeFormula"
        Me.radRecurrenceMonthTypeFormula.Size = New System.Drawing.Size(46, 19)
        Me.radRecurrenceMonthTypeFormula.TabIndex = 1
        Me.radRecurrenceMonthTypeFormula.TabStop = True
        Me.radRecurrenceMonthTypeFormula.Text = "The"
        Me.radRecurrenceMonthTypeFormula.UseVisualStyleBackColor = True
        '
        'radRecurrenceMonthTypeSpecificDay
        '
        Me.radRecurrenceMonthTypeSpecificDay.AutoSize = True
        Me.radRecurrenceMonthTypeSpecificDay.Location = New System.Drawing.Point(12, 22)
        Me.radRecurrenceMonthTypeSpecificDay.Name = "radRecurrenceMonthTypeSpecificDay"
        Me.radRecurrenceMonthTypeSpecificDay.Size = New System.Drawing.Size(46, 19)
        Me.radRecurrenceMonthTypeSpecificDay.TabIndex = 0
        Me.radRecurrenceMonthTypeSpecificDay.TabStop = True
        Me.radRecurrenceMonthTypeSpecificDay.Text = "Day"
        Me.radRecurrenceMonthTypeSpecificDay.UseVisualStyleBackColor = True
        '
        'pnlWeekly
        '
        Me.pnlWeekly.Controls.Add(Me.Label2)
        Me.pnlWeekly.Controls.Add(Me.nudWeeks)
        Me.pnlWeekly.Controls.Add(Me.Label1)
        Me.pnlWeekly.Controls.Add(Me.Sunday)
        Me.pnlWeekly.Controls.Add(Me.Saturday)
        Me.pnlWeekly.Controls.Add(Me.Friday)
        Me.pnlWeekly.Controls.Add(Me.Thursday)
        Me.pnlWeekly.Controls.Add(Me.Wednesday)
        Me.pnlWeekly.Controls.Add(Me.Tuesday)
        Me.pnlWeekly.Controls.Add(Me.Monday)
        Me.pnlWeekly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWeekly.Location = New System.Drawing.Point(0, 0)
        Me.pnlWeekly.Name = "pnlWeekly"
        Me.pnlWeekly.Size = New System.Drawing.Size(435, 98)
        Me.pnlWeekly.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(129, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "weeks schedule the following day(s)"
        '
        'nudWeeks
        '
        Me.nudWeeks.Location = New System.Drawing.Point(64, 12)
        Me.nudWeeks.Name = "nudWeeks"
        Me.nudWeeks.Size = New System.Drawing.Size(51, 21)
        Me.nudWeeks.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "every "
        '
        'Sunday
        '
        Me.Sunday.AutoSize = True
        Me.Sunday.Location = New System.Drawing.Point(313, 66)
        Me.Sunday.Name = "Sunday"
        Me.Sunday.Size = New System.Drawing.Size(67, 19)
        Me.Sunday.TabIndex = 6
        Me.Sunday.Text = "Sunday"
        Me.Sunday.UseVisualStyleBackColor = True
        '
        'Saturday
        '
        Me.Saturday.AutoSize = True
        Me.Saturday.Location = New System.Drawing.Point(200, 66)
        Me.Saturday.Name = "Saturday"
        Me.Saturday.Size = New System.Drawing.Size(74, 19)
        Me.Saturday.TabIndex = 5
        Me.Saturday.Text = "Saturday"
        Me.Saturday.UseVisualStyleBackColor = True
        '
        'Friday
        '
        Me.Friday.AutoSize = True
        Me.Friday.Location = New System.Drawing.Point(105, 66)
        Me.Friday.Name = "Friday"
        Me.Friday.Size = New System.Drawing.Size(59, 19)
        Me.Friday.TabIndex = 4
        Me.Friday.Text = "Friday"
        Me.Friday.UseVisualStyleBackColor = True
        '
        'Thursday
        '
        Me.Thursday.AutoSize = True
        Me.Thursday.Location = New System.Drawing.Point(11, 66)
        Me.Thursday.Name = "Thursday"
        Me.Thursday.Size = New System.Drawing.Size(76, 19)
        Me.Thursday.TabIndex = 3
        Me.Thursday.Text = "Thursday"
        Me.Thursday.UseVisualStyleBackColor = True
        '
        'Wednesday
        '
        Me.Wednesday.AutoSize = True
        Me.Wednesday.Location = New System.Drawing.Point(201, 40)
        Me.Wednesday.Name = "Wednesday"
        Me.Wednesday.Size = New System.Drawing.Size(90, 19)
        Me.Wednesday.TabIndex = 2
        Me.Wednesday.Text = "Wednesday"
        Me.Wednesday.UseVisualStyleBackColor = True
        '
        'Tuesday
        '
        Me.Tuesday.AutoSize = True
        Me.Tuesday.Location = New System.Drawing.Point(106, 40)
        Me.Tuesday.Name = "Tuesday"
        Me.Tuesday.Size = New System.Drawing.Size(72, 19)
        Me.Tuesday.TabIndex = 1
        Me.Tuesday.Text = "Tuesday"
        Me.Tuesday.UseVisualStyleBackColor = True
        '
        'Monday
        '
        Me.Monday.AutoSize = True
        Me.Monday.Location = New System.Drawing.Point(12, 40)
        Me.Monday.Name = "Monday"
        Me.Monday.Size = New System.Drawing.Size(70, 19)
        Me.Monday.TabIndex = 0
        Me.Monday.Text = "Monday"
        Me.Monday.UseVisualStyleBackColor = True
        '
        'pnlLine
        '
        Me.pnlLine.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.pnlLine.Location = New System.Drawing.Point(126, 84)
        Me.pnlLine.Name = "pnlLine"
        Me.pnlLine.Size = New System.Drawing.Size(1, 100)
        Me.pnlLine.TabIndex = 11
        '
        'pnlDWM
        '
        Me.pnlDWM.Controls.Add(Me.radMonthly)
        Me.pnlDWM.Controls.Add(Me.radWeekly)
        Me.pnlDWM.Controls.Add(Me.radDaily)
        Me.pnlDWM.Location = New System.Drawing.Point(17, 85)
        Me.pnlDWM.Name = "pnlDWM"
        Me.pnlDWM.Size = New System.Drawing.Size(107, 98)
        Me.pnlDWM.TabIndex = 7
        '
        'radMonthly
        '
        Me.radMonthly.AutoSize = True
        Me.radMonthly.Location = New System.Drawing.Point(20, 65)
        Me.radMonthly.Name = "radMonthly"
        Me.radMonthly.Size = New System.Drawing.Size(68, 19)
        Me.radMonthly.TabIndex = 2
        Me.radMonthly.TabStop = True
        Me.radMonthly.Text = "Monthly"
        Me.radMonthly.UseVisualStyleBackColor = True
        '
        'radWeekly
        '
        Me.radWeekly.AutoSize = True
        Me.radWeekly.Location = New System.Drawing.Point(20, 39)
        Me.radWeekly.Name = "radWeekly"
        Me.radWeekly.Size = New System.Drawing.Size(64, 19)
        Me.radWeekly.TabIndex = 1
        Me.radWeekly.TabStop = True
        Me.radWeekly.Text = "Weekly"
        Me.radWeekly.UseVisualStyleBackColor = True
        '
        'radDaily
        '
        Me.radDaily.AutoSize = True
        Me.radDaily.Location = New System.Drawing.Point(20, 12)
        Me.radDaily.Name = "radDaily"
        Me.radDaily.Size = New System.Drawing.Size(52, 19)
        Me.radDaily.TabIndex = 0
        Me.radDaily.TabStop = True
        Me.radDaily.Text = "Daily"
        Me.radDaily.UseVisualStyleBackColor = True
        '
        'cdbEndDate
        '
        Me.cdbEndDate.BackColor = System.Drawing.Color.AliceBlue
        Me.cdbEndDate.IsInFrmScanBatch = False
        Me.cdbEndDate.Location = New System.Drawing.Point(334, 35)
        Me.cdbEndDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.cdbEndDate.MinDate = New Date(CType(0, Long))
        Me.cdbEndDate.Name = "cdbEndDate"
        Me.cdbEndDate.Size = New System.Drawing.Size(110, 20)
        Me.cdbEndDate.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(400, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 15)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "occurrences"
        '
        'nudEndNumber
        '
        Me.nudEndNumber.Location = New System.Drawing.Point(334, 8)
        Me.nudEndNumber.Name = "nudEndNumber"
        Me.nudEndNumber.Size = New System.Drawing.Size(58, 21)
        Me.nudEndNumber.TabIndex = 3
        Me.nudEndNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(34, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Start:"
        '
        'ucRecurrence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucRecurrence"
        Me.Size = New System.Drawing.Size(583, 200)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlHold.ResumeLayout(False)
        Me.pnlMonth.ResumeLayout(False)
        Me.pnlMonth.PerformLayout()
        CType(Me.nudNumberMonthsFormula, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNumberMonthsSpecificDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWeekly.ResumeLayout(False)
        Me.pnlWeekly.PerformLayout()
        CType(Me.nudWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDWM.ResumeLayout(False)
        Me.pnlDWM.PerformLayout()
        CType(Me.nudEndNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlHold As System.Windows.Forms.Panel
    Friend WithEvents pnlMonth As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudNumberMonthsFormula As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboRecurrenceMonthDayType As System.Windows.Forms.ComboBox
    Friend WithEvents cboRecurrenceMonthDay As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudNumberMonthsSpecificDay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboDayOfMonth As System.Windows.Forms.ComboBox
    Friend WithEvents radRecurrenceMonthTypeFormula As System.Windows.Forms.RadioButton
    Friend WithEvents radRecurrenceMonthTypeSpecificDay As System.Windows.Forms.RadioButton
    Friend WithEvents pnlWeekly As System.Windows.Forms.Panel
    Friend WithEvents Sunday As System.Windows.Forms.CheckBox
    Friend WithEvents Saturday As System.Windows.Forms.CheckBox
    Friend WithEvents Friday As System.Windows.Forms.CheckBox
    Friend WithEvents Thursday As System.Windows.Forms.CheckBox
    Friend WithEvents Wednesday As System.Windows.Forms.CheckBox
    Friend WithEvents Tuesday As System.Windows.Forms.CheckBox
    Friend WithEvents Monday As System.Windows.Forms.CheckBox
    Friend WithEvents pnlLine As System.Windows.Forms.Panel
    Friend WithEvents pnlDWM As System.Windows.Forms.Panel
    Friend WithEvents radMonthly As System.Windows.Forms.RadioButton
    Friend WithEvents radWeekly As System.Windows.Forms.RadioButton
    Friend WithEvents radDaily As System.Windows.Forms.RadioButton
    Friend WithEvents cdbEndDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudEndNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudWeeks As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPaymentAmount As System.Windows.Forms.TextBox
    Friend WithEvents radPaymentAmount As System.Windows.Forms.RadioButton
    Friend WithEvents radEndDate As System.Windows.Forms.RadioButton
    Friend WithEvents radEndNumber As System.Windows.Forms.RadioButton
    Friend WithEvents pnlHorizontalLine As System.Windows.Forms.Panel
    Friend WithEvents chkExcludeWeekends As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeHolidays As System.Windows.Forms.CheckBox
    Friend WithEvents cdbStartDate As FENRIZA.GalsaLix.CourtDateBox

End Class
