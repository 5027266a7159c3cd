<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEvent_Touch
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEvent_Touch))
        Me.ugbIssue = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btn45 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btn30 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btn15 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btn00 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnAMPM = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Minutes_Ten_Down = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Hours_Ten_Down = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Minutes_Ten_Up = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Hours_Ten_Up = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtMinutesTen = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtHoursTen = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtJACSMotionDescription = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtCancelReason = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCaseStartDateTime = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtCaseStartDateTime = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCourtResult = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnCaseEventTypeID = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        CType(Me.ugbIssue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbIssue.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbIssue
        '
        Me.ugbIssue.Controls.Add(Me.btn45)
        Me.ugbIssue.Controls.Add(Me.btn30)
        Me.ugbIssue.Controls.Add(Me.btn15)
        Me.ugbIssue.Controls.Add(Me.btn00)
        Me.ugbIssue.Controls.Add(Me.btnAMPM)
        Me.ugbIssue.Controls.Add(Me.Minutes_Ten_Down)
        Me.ugbIssue.Controls.Add(Me.Hours_Ten_Down)
        Me.ugbIssue.Controls.Add(Me.Minutes_Ten_Up)
        Me.ugbIssue.Controls.Add(Me.Hours_Ten_Up)
        Me.ugbIssue.Controls.Add(Me.Label6)
        Me.ugbIssue.Controls.Add(Me.Panel5)
        Me.ugbIssue.Controls.Add(Me.Panel1)
        Me.ugbIssue.Controls.Add(Me.Label3)
        Me.ugbIssue.Controls.Add(Me.txtRemark)
        Me.ugbIssue.Controls.Add(Me.Label9)
        Me.ugbIssue.Controls.Add(Me.Panel4)
        Me.ugbIssue.Controls.Add(Me.Label18)
        Me.ugbIssue.Controls.Add(Me.Panel3)
        Me.ugbIssue.Controls.Add(Me.Label5)
        Me.ugbIssue.Controls.Add(Me.Label4)
        Me.ugbIssue.Controls.Add(Me.Label1)
        Me.ugbIssue.Controls.Add(Me.btnCaseStartDateTime)
        Me.ugbIssue.Controls.Add(Me.Panel9)
        Me.ugbIssue.Controls.Add(Me.Label2)
        Me.ugbIssue.Controls.Add(Me.btnCourtResult)
        Me.ugbIssue.Controls.Add(Me.btnCaseEventTypeID)
        Me.ugbIssue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbIssue.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance1.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.SizeInPoints = 10.0!
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance1.TextHAlignAsString = "Left"
        Me.ugbIssue.HeaderAppearance = Appearance1
        Me.ugbIssue.HeaderBorderStyle = CType(4, Infragistics.Win.UIElementBorderStyle)
        Me.ugbIssue.Location = New System.Drawing.Point(0, 0)
        Me.ugbIssue.Name = "ugbIssue"
        Me.ugbIssue.Size = New System.Drawing.Size(926, 266)
        Me.ugbIssue.TabIndex = 0
        Me.ugbIssue.Text = "Case Event  Information"
        '
        'btn45
        '
        Me.btn45.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn45.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn45.ForeColor = System.Drawing.Color.Black
        Me.btn45.GlowColor = System.Drawing.Color.White
        Me.btn45.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn45.Location = New System.Drawing.Point(341, 184)
        Me.btn45.Name = "btn45"
        Me.btn45.Size = New System.Drawing.Size(51, 37)
        Me.btn45.TabIndex = 10
        Me.btn45.TabStop = False
        Me.btn45.Tag = "45"
        Me.btn45.Text = "45"
        '
        'btn30
        '
        Me.btn30.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn30.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn30.ForeColor = System.Drawing.Color.Black
        Me.btn30.GlowColor = System.Drawing.Color.White
        Me.btn30.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn30.Location = New System.Drawing.Point(284, 184)
        Me.btn30.Name = "btn30"
        Me.btn30.Size = New System.Drawing.Size(51, 37)
        Me.btn30.TabIndex = 9
        Me.btn30.TabStop = False
        Me.btn30.Tag = "30"
        Me.btn30.Text = "30"
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn15.ForeColor = System.Drawing.Color.Black
        Me.btn15.GlowColor = System.Drawing.Color.White
        Me.btn15.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn15.Location = New System.Drawing.Point(341, 141)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(51, 37)
        Me.btn15.TabIndex = 8
        Me.btn15.TabStop = False
        Me.btn15.Tag = "15"
        Me.btn15.Text = "15"
        '
        'btn00
        '
        Me.btn00.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn00.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn00.ForeColor = System.Drawing.Color.Black
        Me.btn00.GlowColor = System.Drawing.Color.White
        Me.btn00.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn00.Location = New System.Drawing.Point(284, 141)
        Me.btn00.Name = "btn00"
        Me.btn00.Size = New System.Drawing.Size(51, 37)
        Me.btn00.TabIndex = 7
        Me.btn00.TabStop = False
        Me.btn00.Tag = "00"
        Me.btn00.Text = "00"
        '
        'btnAMPM
        '
        Me.btnAMPM.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAMPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAMPM.ForeColor = System.Drawing.Color.Black
        Me.btnAMPM.GlowColor = System.Drawing.Color.White
        Me.btnAMPM.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAMPM.Location = New System.Drawing.Point(284, 98)
        Me.btnAMPM.Name = "btnAMPM"
        Me.btnAMPM.Size = New System.Drawing.Size(51, 37)
        Me.btnAMPM.TabIndex = 4
        Me.btnAMPM.TabStop = False
        Me.btnAMPM.Tag = ""
        Me.btnAMPM.Text = "AM"
        '
        'Minutes_Ten_Down
        '
        Me.Minutes_Ten_Down.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Minutes_Ten_Down.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minutes_Ten_Down.ForeColor = System.Drawing.Color.Black
        Me.Minutes_Ten_Down.GlowColor = System.Drawing.Color.White
        Me.Minutes_Ten_Down.Image = CType(resources.GetObject("Minutes_Ten_Down.Image"), System.Drawing.Image)
        Me.Minutes_Ten_Down.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.Minutes_Ten_Down.Location = New System.Drawing.Point(192, 181)
        Me.Minutes_Ten_Down.Name = "Minutes_Ten_Down"
        Me.Minutes_Ten_Down.Size = New System.Drawing.Size(44, 41)
        Me.Minutes_Ten_Down.TabIndex = 5
        Me.Minutes_Ten_Down.TabStop = False
        Me.Minutes_Ten_Down.Tag = "txtMinutesTen"
        '
        'Hours_Ten_Down
        '
        Me.Hours_Ten_Down.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Hours_Ten_Down.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hours_Ten_Down.ForeColor = System.Drawing.Color.Black
        Me.Hours_Ten_Down.GlowColor = System.Drawing.Color.White
        Me.Hours_Ten_Down.Image = CType(resources.GetObject("Hours_Ten_Down.Image"), System.Drawing.Image)
        Me.Hours_Ten_Down.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.Hours_Ten_Down.Location = New System.Drawing.Point(113, 181)
        Me.Hours_Ten_Down.Name = "Hours_Ten_Down"
        Me.Hours_Ten_Down.Size = New System.Drawing.Size(44, 41)
        Me.Hours_Ten_Down.TabIndex = 3
        Me.Hours_Ten_Down.TabStop = False
        Me.Hours_Ten_Down.Tag = "txtHoursTen"
        '
        'Minutes_Ten_Up
        '
        Me.Minutes_Ten_Up.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Minutes_Ten_Up.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minutes_Ten_Up.ForeColor = System.Drawing.Color.Black
        Me.Minutes_Ten_Up.GlowColor = System.Drawing.Color.White
        Me.Minutes_Ten_Up.Image = Global.FENRIZA.Court.InCourt.My.Resources.Resources.Arrow_Up_24
        Me.Minutes_Ten_Up.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.Minutes_Ten_Up.Location = New System.Drawing.Point(192, 139)
        Me.Minutes_Ten_Up.Name = "Minutes_Ten_Up"
        Me.Minutes_Ten_Up.Size = New System.Drawing.Size(44, 41)
        Me.Minutes_Ten_Up.TabIndex = 4
        Me.Minutes_Ten_Up.TabStop = False
        Me.Minutes_Ten_Up.Tag = "txtMinutesTen"
        '
        'Hours_Ten_Up
        '
        Me.Hours_Ten_Up.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Hours_Ten_Up.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hours_Ten_Up.ForeColor = System.Drawing.Color.Black
        Me.Hours_Ten_Up.GlowColor = System.Drawing.Color.White
        Me.Hours_Ten_Up.Image = Global.FENRIZA.Court.InCourt.My.Resources.Resources.Arrow_Up_24
        Me.Hours_Ten_Up.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.Hours_Ten_Up.Location = New System.Drawing.Point(113, 139)
        Me.Hours_Ten_Up.Name = "Hours_Ten_Up"
        Me.Hours_Ten_Up.Size = New System.Drawing.Size(44, 41)
        Me.Hours_Ten_Up.TabIndex = 2
        Me.Hours_Ten_Up.TabStop = False
        Me.Hours_Ten_Up.Tag = "txtHoursTen"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(168, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 18)
        Me.Label6.TabIndex = 253
        Me.Label6.Text = ":"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Window
        Me.Panel5.Controls.Add(Me.txtMinutesTen)
        Me.Panel5.Location = New System.Drawing.Point(192, 102)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(44, 31)
        Me.Panel5.TabIndex = 3
        '
        'txtMinutesTen
        '
        Me.txtMinutesTen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMinutesTen.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinutesTen.Location = New System.Drawing.Point(2, 3)
        Me.txtMinutesTen.Name = "txtMinutesTen"
        Me.txtMinutesTen.Size = New System.Drawing.Size(39, 24)
        Me.txtMinutesTen.TabIndex = 0
        Me.txtMinutesTen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.txtHoursTen)
        Me.Panel1.Location = New System.Drawing.Point(113, 102)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(44, 31)
        Me.Panel1.TabIndex = 2
        '
        'txtHoursTen
        '
        Me.txtHoursTen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHoursTen.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHoursTen.Location = New System.Drawing.Point(3, 3)
        Me.txtHoursTen.Name = "txtHoursTen"
        Me.txtHoursTen.Size = New System.Drawing.Size(39, 24)
        Me.txtHoursTen.TabIndex = 0
        Me.txtHoursTen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 18)
        Me.Label3.TabIndex = 248
        Me.Label3.Text = "Time"
        '
        'txtRemark
        '
        Me.txtRemark.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRemark.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Location = New System.Drawing.Point(587, 100)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(327, 85)
        Me.txtRemark.TabIndex = 7
        Me.txtRemark.Tag = "IssuanceNotes"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(493, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 18)
        Me.Label9.TabIndex = 246
        Me.Label9.Text = "Remarks"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Window
        Me.Panel4.Controls.Add(Me.txtJACSMotionDescription)
        Me.Panel4.Location = New System.Drawing.Point(587, 192)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(329, 31)
        Me.Panel4.TabIndex = 8
        '
        'txtJACSMotionDescription
        '
        Me.txtJACSMotionDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtJACSMotionDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJACSMotionDescription.Location = New System.Drawing.Point(2, 3)
        Me.txtJACSMotionDescription.Name = "txtJACSMotionDescription"
        Me.txtJACSMotionDescription.Size = New System.Drawing.Size(325, 24)
        Me.txtJACSMotionDescription.TabIndex = 0
        Me.txtJACSMotionDescription.Tag = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(466, 198)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 18)
        Me.Label18.TabIndex = 243
        Me.Label18.Text = "JACS Motion"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Window
        Me.Panel3.Controls.Add(Me.txtCancelReason)
        Me.Panel3.Location = New System.Drawing.Point(587, 63)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(329, 31)
        Me.Panel3.TabIndex = 6
        '
        'txtCancelReason
        '
        Me.txtCancelReason.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCancelReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCancelReason.Location = New System.Drawing.Point(2, 3)
        Me.txtCancelReason.Name = "txtCancelReason"
        Me.txtCancelReason.Size = New System.Drawing.Size(325, 24)
        Me.txtCancelReason.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 18)
        Me.Label5.TabIndex = 235
        Me.Label5.Text = "Type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(452, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 18)
        Me.Label4.TabIndex = 234
        Me.Label4.Text = "Cancel Reason"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(471, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 18)
        Me.Label1.TabIndex = 232
        Me.Label1.Text = "Court Result"
        '
        'btnCaseStartDateTime
        '
        Me.btnCaseStartDateTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCaseStartDateTime.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCaseStartDateTime.ForeColor = System.Drawing.Color.Black
        Me.btnCaseStartDateTime.GlowColor = System.Drawing.Color.White
        Me.btnCaseStartDateTime.Image = Global.FENRIZA.Court.InCourt.My.Resources.Resources.Calendar_32
        Me.btnCaseStartDateTime.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCaseStartDateTime.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCaseStartDateTime.Location = New System.Drawing.Point(354, 57)
        Me.btnCaseStartDateTime.Name = "btnCaseStartDateTime"
        Me.btnCaseStartDateTime.Size = New System.Drawing.Size(44, 41)
        Me.btnCaseStartDateTime.TabIndex = 1
        Me.btnCaseStartDateTime.Tag = ""
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Window
        Me.Panel9.Controls.Add(Me.txtCaseStartDateTime)
        Me.Panel9.Location = New System.Drawing.Point(69, 63)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(280, 31)
        Me.Panel9.TabIndex = 1
        '
        'txtCaseStartDateTime
        '
        Me.txtCaseStartDateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaseStartDateTime.Location = New System.Drawing.Point(2, 3)
        Me.txtCaseStartDateTime.Name = "txtCaseStartDateTime"
        Me.txtCaseStartDateTime.Size = New System.Drawing.Size(275, 24)
        Me.txtCaseStartDateTime.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 18)
        Me.Label2.TabIndex = 226
        Me.Label2.Text = "Date"
        '
        'btnCourtResult
        '
        Me.btnCourtResult.AutoEllipsis = True
        Me.btnCourtResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCourtResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCourtResult.ComboItem = Nothing
        Me.btnCourtResult.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCourtResult.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnCourtResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCourtResult.ForeColor = System.Drawing.Color.Black
        Me.btnCourtResult.GlowColor = System.Drawing.Color.White
        Me.btnCourtResult.ICP = False
        Me.btnCourtResult.ICPComboCollectionName = ""
        Me.btnCourtResult.ICPSelectionTitle = ""
        Me.btnCourtResult.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Single
        Me.btnCourtResult.Image = CType(resources.GetObject("btnCourtResult.Image"), System.Drawing.Image)
        Me.btnCourtResult.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCourtResult.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCourtResult.Location = New System.Drawing.Point(585, 24)
        Me.btnCourtResult.Lookup = Nothing
        Me.btnCourtResult.Name = "btnCourtResult"
        Me.btnCourtResult.Selected_Silent = False
        Me.btnCourtResult.Size = New System.Drawing.Size(329, 33)
        Me.btnCourtResult.TabIndex = 5
        Me.btnCourtResult.Tag = ""
        Me.btnCourtResult.Text = "COURT RESULT"
        '
        'btnCaseEventTypeID
        '
        Me.btnCaseEventTypeID.AutoEllipsis = True
        Me.btnCaseEventTypeID.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCaseEventTypeID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCaseEventTypeID.ComboItem = Nothing
        Me.btnCaseEventTypeID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCaseEventTypeID.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnCaseEventTypeID.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCaseEventTypeID.ForeColor = System.Drawing.Color.Black
        Me.btnCaseEventTypeID.GlowColor = System.Drawing.Color.White
        Me.btnCaseEventTypeID.ICP = False
        Me.btnCaseEventTypeID.ICPComboCollectionName = ""
        Me.btnCaseEventTypeID.ICPSelectionTitle = ""
        Me.btnCaseEventTypeID.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Single
        Me.btnCaseEventTypeID.Image = CType(resources.GetObject("btnCaseEventTypeID.Image"), System.Drawing.Image)
        Me.btnCaseEventTypeID.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCaseEventTypeID.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCaseEventTypeID.Location = New System.Drawing.Point(69, 24)
        Me.btnCaseEventTypeID.Lookup = Nothing
        Me.btnCaseEventTypeID.Name = "btnCaseEventTypeID"
        Me.btnCaseEventTypeID.Selected_Silent = False
        Me.btnCaseEventTypeID.Size = New System.Drawing.Size(329, 33)
        Me.btnCaseEventTypeID.TabIndex = 0
        Me.btnCaseEventTypeID.Tag = ""
        Me.btnCaseEventTypeID.Text = "CASE EVENT TYPE"
        '
        'ucEvent_Touch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.ugbIssue)
        Me.Name = "ucEvent_Touch"
        Me.Size = New System.Drawing.Size(926, 266)
        CType(Me.ugbIssue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbIssue.ResumeLayout(False)
        Me.ugbIssue.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbIssue As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtJACSMotionDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtCancelReason As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnCaseStartDateTime As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtCaseStartDateTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents btnCourtResult As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents btnCaseEventTypeID As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents Hours_Ten_Up As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtMinutesTen As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtHoursTen As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Private WithEvents btnAMPM As CourtControls.Touch.GlassButton
    Private WithEvents Minutes_Ten_Down As CourtControls.Touch.GlassButton
    Private WithEvents Hours_Ten_Down As CourtControls.Touch.GlassButton
    Private WithEvents Minutes_Ten_Up As CourtControls.Touch.GlassButton
    Private WithEvents btn45 As CourtControls.Touch.GlassButton
    Private WithEvents btn30 As CourtControls.Touch.GlassButton
    Private WithEvents btn15 As CourtControls.Touch.GlassButton
    Private WithEvents btn00 As CourtControls.Touch.GlassButton
End Class
