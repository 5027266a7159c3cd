<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOfficerCalendarItem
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
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.ugbIssue = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnEndAMPM = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.nudEndMinutes = New System.Windows.Forms.NumericUpDown()
        Me.nudEndHours = New System.Windows.Forms.NumericUpDown()
        Me.btnStartAMPM = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.nudStartMinutes = New System.Windows.Forms.NumericUpDown()
        Me.nudStartHours = New System.Windows.Forms.NumericUpDown()
        Me.btnSave = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnRecurrence = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnBaseDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtBaseDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.ugbIssue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbIssue.SuspendLayout()
        CType(Me.nudEndMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEndHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStartHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbIssue
        '
        Me.ugbIssue.Controls.Add(Me.Label7)
        Me.ugbIssue.Controls.Add(Me.Label8)
        Me.ugbIssue.Controls.Add(Me.Label6)
        Me.ugbIssue.Controls.Add(Me.Label1)
        Me.ugbIssue.Controls.Add(Me.btnEndAMPM)
        Me.ugbIssue.Controls.Add(Me.nudEndMinutes)
        Me.ugbIssue.Controls.Add(Me.nudEndHours)
        Me.ugbIssue.Controls.Add(Me.btnStartAMPM)
        Me.ugbIssue.Controls.Add(Me.nudStartMinutes)
        Me.ugbIssue.Controls.Add(Me.nudStartHours)
        Me.ugbIssue.Controls.Add(Me.btnSave)
        Me.ugbIssue.Controls.Add(Me.Label5)
        Me.ugbIssue.Controls.Add(Me.btnRecurrence)
        Me.ugbIssue.Controls.Add(Me.Label4)
        Me.ugbIssue.Controls.Add(Me.Label3)
        Me.ugbIssue.Controls.Add(Me.btnBaseDate)
        Me.ugbIssue.Controls.Add(Me.Panel9)
        Me.ugbIssue.Controls.Add(Me.Label2)
        Me.ugbIssue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbIssue.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance44.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance44.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance44.FontData.BoldAsString = "True"
        Appearance44.FontData.SizeInPoints = 10.0!
        Appearance44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance44.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance44.TextHAlignAsString = "Left"
        Me.ugbIssue.HeaderAppearance = Appearance44
        Me.ugbIssue.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbIssue.Location = New System.Drawing.Point(0, 0)
        Me.ugbIssue.Name = "ugbIssue"
        Me.ugbIssue.Size = New System.Drawing.Size(413, 219)
        Me.ugbIssue.TabIndex = 3
        Me.ugbIssue.Text = "Officer Availability"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(279, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 17)
        Me.Label7.TabIndex = 249
        Me.Label7.Text = "minutes"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(211, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 17)
        Me.Label8.TabIndex = 248
        Me.Label8.Text = "hours"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(86, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 17)
        Me.Label6.TabIndex = 247
        Me.Label6.Text = "minutes"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 17)
        Me.Label1.TabIndex = 246
        Me.Label1.Text = "hours"
        '
        'btnEndAMPM
        '
        Me.btnEndAMPM.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnEndAMPM.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEndAMPM.ForeColor = System.Drawing.Color.Black
        Me.btnEndAMPM.GlowColor = System.Drawing.Color.White
        Me.btnEndAMPM.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEndAMPM.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnEndAMPM.Location = New System.Drawing.Point(345, 103)
        Me.btnEndAMPM.Name = "btnEndAMPM"
        Me.btnEndAMPM.Size = New System.Drawing.Size(44, 41)
        Me.btnEndAMPM.TabIndex = 245
        Me.btnEndAMPM.Tag = ""
        Me.btnEndAMPM.Text = "PM"
        '
        'nudEndMinutes
        '
        Me.nudEndMinutes.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudEndMinutes.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudEndMinutes.Location = New System.Drawing.Point(280, 112)
        Me.nudEndMinutes.Name = "nudEndMinutes"
        Me.nudEndMinutes.Size = New System.Drawing.Size(50, 27)
        Me.nudEndMinutes.TabIndex = 244
        '
        'nudEndHours
        '
        Me.nudEndHours.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudEndHours.Location = New System.Drawing.Point(210, 112)
        Me.nudEndHours.Name = "nudEndHours"
        Me.nudEndHours.Size = New System.Drawing.Size(50, 27)
        Me.nudEndHours.TabIndex = 243
        Me.nudEndHours.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'btnStartAMPM
        '
        Me.btnStartAMPM.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnStartAMPM.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartAMPM.ForeColor = System.Drawing.Color.Black
        Me.btnStartAMPM.GlowColor = System.Drawing.Color.White
        Me.btnStartAMPM.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnStartAMPM.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnStartAMPM.Location = New System.Drawing.Point(150, 102)
        Me.btnStartAMPM.Name = "btnStartAMPM"
        Me.btnStartAMPM.Size = New System.Drawing.Size(44, 41)
        Me.btnStartAMPM.TabIndex = 242
        Me.btnStartAMPM.Tag = ""
        Me.btnStartAMPM.Text = "AM"
        '
        'nudStartMinutes
        '
        Me.nudStartMinutes.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudStartMinutes.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudStartMinutes.Location = New System.Drawing.Point(85, 111)
        Me.nudStartMinutes.Name = "nudStartMinutes"
        Me.nudStartMinutes.Size = New System.Drawing.Size(50, 27)
        Me.nudStartMinutes.TabIndex = 241
        '
        'nudStartHours
        '
        Me.nudStartHours.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudStartHours.Location = New System.Drawing.Point(15, 111)
        Me.nudStartHours.Name = "nudStartHours"
        Me.nudStartHours.Size = New System.Drawing.Size(50, 27)
        Me.nudStartHours.TabIndex = 240
        Me.nudStartHours.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSave.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.GlowColor = System.Drawing.Color.White
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSave.Location = New System.Drawing.Point(290, 165)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(108, 41)
        Me.btnSave.TabIndex = 239
        Me.btnSave.Tag = ""
        Me.btnSave.Text = "Save"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(66, 177)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 18)
        Me.Label5.TabIndex = 238
        Me.Label5.Text = "Recurrence"
        '
        'btnRecurrence
        '
        Me.btnRecurrence.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRecurrence.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecurrence.ForeColor = System.Drawing.Color.Black
        Me.btnRecurrence.GlowColor = System.Drawing.Color.White
        Me.btnRecurrence.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Symbol_Refresh_32
        Me.btnRecurrence.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRecurrence.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRecurrence.Location = New System.Drawing.Point(175, 165)
        Me.btnRecurrence.Name = "btnRecurrence"
        Me.btnRecurrence.Size = New System.Drawing.Size(44, 41)
        Me.btnRecurrence.TabIndex = 237
        Me.btnRecurrence.Tag = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(256, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 18)
        Me.Label4.TabIndex = 236
        Me.Label4.Text = "End"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(55, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 18)
        Me.Label3.TabIndex = 235
        Me.Label3.Text = "Start"
        '
        'btnBaseDate
        '
        Me.btnBaseDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnBaseDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBaseDate.ForeColor = System.Drawing.Color.Black
        Me.btnBaseDate.GlowColor = System.Drawing.Color.White
        Me.btnBaseDate.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Calendar_32
        Me.btnBaseDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBaseDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnBaseDate.Location = New System.Drawing.Point(354, 27)
        Me.btnBaseDate.Name = "btnBaseDate"
        Me.btnBaseDate.Size = New System.Drawing.Size(44, 41)
        Me.btnBaseDate.TabIndex = 3
        Me.btnBaseDate.Tag = ""
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Window
        Me.Panel9.Controls.Add(Me.txtBaseDate)
        Me.Panel9.Location = New System.Drawing.Point(69, 33)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(280, 31)
        Me.Panel9.TabIndex = 227
        '
        'txtBaseDate
        '
        Me.txtBaseDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBaseDate.Location = New System.Drawing.Point(2, 3)
        Me.txtBaseDate.Name = "txtBaseDate"
        Me.txtBaseDate.Size = New System.Drawing.Size(275, 24)
        Me.txtBaseDate.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 18)
        Me.Label2.TabIndex = 226
        Me.Label2.Text = "Date"
        '
        'ucOfficerCalendarItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbIssue)
        Me.Name = "ucOfficerCalendarItem"
        Me.Size = New System.Drawing.Size(413, 219)
        CType(Me.ugbIssue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbIssue.ResumeLayout(False)
        Me.ugbIssue.PerformLayout()
        CType(Me.nudEndMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudEndHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStartHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbIssue As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents btnBaseDate As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtBaseDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents btnRecurrence As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents btnSave As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnEndAMPM As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents nudEndMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudEndHours As System.Windows.Forms.NumericUpDown
    Private WithEvents btnStartAMPM As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents nudStartMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudStartHours As System.Windows.Forms.NumericUpDown

End Class
