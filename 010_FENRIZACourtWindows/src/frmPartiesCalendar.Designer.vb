<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartiesCalendar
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPartiesCalendar))
        Me.uciYear = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.uclYear = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.umvmYear = New Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti()
        Me.CalendarGroup = New System.Windows.Forms.GroupBox()
        Me.cboYear = New System.Windows.Forms.ComboBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.RerquiredGroupBox = New System.Windows.Forms.GroupBox()
        Me.SelectedPartyLabel = New System.Windows.Forms.Label()
        Me.PartySearchButton = New System.Windows.Forms.Button()
        Me.AddEventButton = New System.Windows.Forms.Button()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.dtpEndTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartTime = New System.Windows.Forms.DateTimePicker()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.DayEventsGroupBox = New System.Windows.Forms.GroupBox()
        Me.DayEventView = New Infragistics.Win.UltraWinSchedule.UltraDayView()
        Me.uciDay = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DayDeleteButton = New System.Windows.Forms.Button()
        Me.AddEventGroupBox = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.umvmYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CalendarGroup.SuspendLayout()
        Me.RerquiredGroupBox.SuspendLayout()
        Me.DayEventsGroupBox.SuspendLayout()
        CType(Me.DayEventView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.AddEventGroupBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'uciYear
        '
        Me.uciYear.SelectTypeActivity = Infragistics.Win.UltraWinSchedule.SelectType.[Single]
        Me.uciYear.SelectTypeDay = Infragistics.Win.UltraWinSchedule.SelectType.[Single]
        '
        'uclYear
        '
        Appearance1.BorderColor = System.Drawing.Color.Gray
        Me.uclYear.ActiveDayAppearance = Appearance1
        Appearance3.ForeColor = System.Drawing.Color.Red
        Me.uclYear.DayWithActivityAppearance = Appearance3
        Appearance2.BackColor = System.Drawing.Color.Yellow
        Appearance2.BorderColor = System.Drawing.Color.Black
        Me.uclYear.SelectedDayAppearance = Appearance2
        Me.uclYear.ViewStyle = Infragistics.Win.UltraWinSchedule.ViewStyle.Office2010
        '
        'umvmYear
        '
        Me.umvmYear.BackColor = System.Drawing.SystemColors.Window
        Me.umvmYear.CalendarInfo = Me.uciYear
        Me.umvmYear.CalendarLook = Me.uclYear
        Me.umvmYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.umvmYear.Location = New System.Drawing.Point(3, 16)
        Me.umvmYear.MonthDimensions = New System.Drawing.Size(3, 4)
        Me.umvmYear.Name = "umvmYear"
        Me.umvmYear.Size = New System.Drawing.Size(426, 496)
        Me.umvmYear.TabIndex = 1
        Me.umvmYear.TabStop = False
        Me.umvmYear.TrailingDaysVisible = False
        '
        'CalendarGroup
        '
        Me.CalendarGroup.Controls.Add(Me.umvmYear)
        Me.CalendarGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CalendarGroup.Location = New System.Drawing.Point(0, 140)
        Me.CalendarGroup.Name = "CalendarGroup"
        Me.CalendarGroup.Size = New System.Drawing.Size(481, 574)
        Me.CalendarGroup.TabIndex = 2
        Me.CalendarGroup.TabStop = False
        Me.CalendarGroup.Text = "Calendar"
        '
        'cboYear
        '
        Me.cboYear.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboYear.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYear.FormattingEnabled = True
        Me.cboYear.Location = New System.Drawing.Point(41, 19)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.Size = New System.Drawing.Size(73, 21)
        Me.cboYear.TabIndex = 3
        Me.cboYear.TabStop = False
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Location = New System.Drawing.Point(6, 22)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(29, 13)
        Me.lblYear.TabIndex = 4
        Me.lblYear.Text = "Year"
        '
        'RerquiredGroupBox
        '
        Me.RerquiredGroupBox.Controls.Add(Me.SelectedPartyLabel)
        Me.RerquiredGroupBox.Controls.Add(Me.PartySearchButton)
        Me.RerquiredGroupBox.Controls.Add(Me.cboYear)
        Me.RerquiredGroupBox.Controls.Add(Me.lblYear)
        Me.RerquiredGroupBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.RerquiredGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.RerquiredGroupBox.Name = "RerquiredGroupBox"
        Me.RerquiredGroupBox.Size = New System.Drawing.Size(481, 54)
        Me.RerquiredGroupBox.TabIndex = 5
        Me.RerquiredGroupBox.TabStop = False
        '
        'SelectedPartyLabel
        '
        Me.SelectedPartyLabel.AutoSize = True
        Me.SelectedPartyLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedPartyLabel.Location = New System.Drawing.Point(237, 22)
        Me.SelectedPartyLabel.Name = "SelectedPartyLabel"
        Me.SelectedPartyLabel.Size = New System.Drawing.Size(110, 13)
        Me.SelectedPartyLabel.TabIndex = 6
        Me.SelectedPartyLabel.Text = "No Party Selected"
        '
        'PartySearchButton
        '
        Me.PartySearchButton.Location = New System.Drawing.Point(120, 17)
        Me.PartySearchButton.Name = "PartySearchButton"
        Me.PartySearchButton.Size = New System.Drawing.Size(111, 23)
        Me.PartySearchButton.TabIndex = 5
        Me.PartySearchButton.Text = "Party Search"
        Me.PartySearchButton.UseVisualStyleBackColor = True
        '
        'AddEventButton
        '
        Me.AddEventButton.Location = New System.Drawing.Point(279, 19)
        Me.AddEventButton.Name = "AddEventButton"
        Me.AddEventButton.Size = New System.Drawing.Size(111, 23)
        Me.AddEventButton.TabIndex = 39
        Me.AddEventButton.Text = "Add Event"
        Me.AddEventButton.UseVisualStyleBackColor = True
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(328, 52)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(20, 13)
        Me.lblTo.TabIndex = 38
        Me.lblTo.Text = "To"
        '
        'dtpEndTime
        '
        Me.dtpEndTime.CustomFormat = "hh:mm tt"
        Me.dtpEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndTime.Location = New System.Drawing.Point(362, 48)
        Me.dtpEndTime.Name = "dtpEndTime"
        Me.dtpEndTime.ShowUpDown = True
        Me.dtpEndTime.Size = New System.Drawing.Size(86, 20)
        Me.dtpEndTime.TabIndex = 37
        '
        'dtpStartTime
        '
        Me.dtpStartTime.CustomFormat = "hh:mm tt"
        Me.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartTime.Location = New System.Drawing.Point(230, 48)
        Me.dtpStartTime.Name = "dtpStartTime"
        Me.dtpStartTime.ShowUpDown = True
        Me.dtpStartTime.Size = New System.Drawing.Size(86, 20)
        Me.dtpStartTime.TabIndex = 36
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(74, 48)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(138, 20)
        Me.DescriptionTextBox.TabIndex = 10
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(6, 51)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(60, 13)
        Me.DescriptionLabel.TabIndex = 9
        Me.DescriptionLabel.Text = "Description"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(6, 25)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(27, 13)
        Me.TitleLabel.TabIndex = 8
        Me.TitleLabel.Text = "Title"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(74, 22)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(138, 20)
        Me.TitleTextBox.TabIndex = 7
        '
        'DayEventsGroupBox
        '
        Me.DayEventsGroupBox.Controls.Add(Me.DayEventView)
        Me.DayEventsGroupBox.Controls.Add(Me.Panel2)
        Me.DayEventsGroupBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.DayEventsGroupBox.Location = New System.Drawing.Point(481, 0)
        Me.DayEventsGroupBox.Name = "DayEventsGroupBox"
        Me.DayEventsGroupBox.Size = New System.Drawing.Size(329, 714)
        Me.DayEventsGroupBox.TabIndex = 6
        Me.DayEventsGroupBox.TabStop = False
        Me.DayEventsGroupBox.Text = "Day Events Information"
        '
        'DayEventView
        '
        Me.DayEventView.AllowColumnResizing = Infragistics.Win.DefaultableBoolean.[False]
        Me.DayEventView.AutoAppointmentDialog = False
        Me.DayEventView.CalendarInfo = Me.uciDay
        Me.DayEventView.CalendarLook = Me.uclYear
        Me.DayEventView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DayEventView.Location = New System.Drawing.Point(3, 51)
        Me.DayEventView.Name = "DayEventView"
        Me.DayEventView.ShowClickToAddIndicator = Infragistics.Win.DefaultableBoolean.[False]
        Me.DayEventView.Size = New System.Drawing.Size(323, 660)
        Me.DayEventView.TabIndex = 7
        '
        'uciDay
        '
        Me.uciDay.DataBindingsForAppointments.BindingContextControl = Me
        Me.uciDay.DataBindingsForOwners.BindingContextControl = Me
        Me.uciDay.SelectTypeActivity = Infragistics.Win.UltraWinSchedule.SelectType.[Single]
        Me.uciDay.SelectTypeDay = Infragistics.Win.UltraWinSchedule.SelectType.None
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DayDeleteButton)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(323, 35)
        Me.Panel2.TabIndex = 8
        '
        'DayDeleteButton
        '
        Me.DayDeleteButton.Location = New System.Drawing.Point(3, 6)
        Me.DayDeleteButton.Name = "DayDeleteButton"
        Me.DayDeleteButton.Size = New System.Drawing.Size(100, 23)
        Me.DayDeleteButton.TabIndex = 5
        Me.DayDeleteButton.Text = "Delete Event"
        Me.DayDeleteButton.UseVisualStyleBackColor = True
        '
        'AddEventGroupBox
        '
        Me.AddEventGroupBox.Controls.Add(Me.AddEventButton)
        Me.AddEventGroupBox.Controls.Add(Me.lblTo)
        Me.AddEventGroupBox.Controls.Add(Me.TitleTextBox)
        Me.AddEventGroupBox.Controls.Add(Me.dtpEndTime)
        Me.AddEventGroupBox.Controls.Add(Me.TitleLabel)
        Me.AddEventGroupBox.Controls.Add(Me.dtpStartTime)
        Me.AddEventGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.AddEventGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.AddEventGroupBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.AddEventGroupBox.Location = New System.Drawing.Point(0, 54)
        Me.AddEventGroupBox.Name = "AddEventGroupBox"
        Me.AddEventGroupBox.Size = New System.Drawing.Size(481, 86)
        Me.AddEventGroupBox.TabIndex = 0
        Me.AddEventGroupBox.TabStop = False
        Me.AddEventGroupBox.Text = "Add Event"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CalendarGroup)
        Me.Panel1.Controls.Add(Me.AddEventGroupBox)
        Me.Panel1.Controls.Add(Me.RerquiredGroupBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(481, 714)
        Me.Panel1.TabIndex = 7
        '
        'frmPartiesCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(810, 714)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DayEventsGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPartiesCalendar"
        Me.Text = "Parties Calendar"
        CType(Me.umvmYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CalendarGroup.ResumeLayout(False)
        Me.RerquiredGroupBox.ResumeLayout(False)
        Me.RerquiredGroupBox.PerformLayout()
        Me.DayEventsGroupBox.ResumeLayout(False)
        CType(Me.DayEventView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.AddEventGroupBox.ResumeLayout(False)
        Me.AddEventGroupBox.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uciYear As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents uclYear As Infragistics.Win.UltraWinSchedule.UltraCalendarLook
    Friend WithEvents umvmYear As Infragistics.Win.UltraWinSchedule.UltraMonthViewMulti
    Friend WithEvents CalendarGroup As System.Windows.Forms.GroupBox
    Friend WithEvents cboYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents RerquiredGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PartySearchButton As System.Windows.Forms.Button
    Friend WithEvents SelectedPartyLabel As System.Windows.Forms.Label
    Friend WithEvents DayEventsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddEventButton As System.Windows.Forms.Button
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents dtpEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents DayDeleteButton As System.Windows.Forms.Button
    Friend WithEvents AddEventGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DayEventView As Infragistics.Win.UltraWinSchedule.UltraDayView
    Friend WithEvents uciDay As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
