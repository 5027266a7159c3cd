<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNextEvent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNextEvent))
        Me.eventCal = New System.Windows.Forms.MonthCalendar()
        Me.pnlCalendar = New System.Windows.Forms.Panel()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cboJudges = New System.Windows.Forms.ComboBox()
        Me.cboEventType = New System.Windows.Forms.ComboBox()
        Me.lblJudge = New System.Windows.Forms.Label()
        Me.lblEvent = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstEventTimes = New System.Windows.Forms.ListBox()
        Me.pnlTime = New System.Windows.Forms.Panel()
        Me.pnlCalendar.SuspendLayout()
        Me.pnlTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'eventCal
        '
        Me.eventCal.CalendarDimensions = New System.Drawing.Size(2, 1)
        Me.eventCal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.eventCal.Location = New System.Drawing.Point(1, 1)
        Me.eventCal.MaxSelectionCount = 1
        Me.eventCal.Name = "eventCal"
        Me.eventCal.TabIndex = 0
        '
        'pnlCalendar
        '
        Me.pnlCalendar.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlCalendar.Controls.Add(Me.eventCal)
        Me.pnlCalendar.Location = New System.Drawing.Point(6, 36)
        Me.pnlCalendar.Name = "pnlCalendar"
        Me.pnlCalendar.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlCalendar.Size = New System.Drawing.Size(544, 157)
        Me.pnlCalendar.TabIndex = 1
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(394, 233)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(475, 233)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cboJudges
        '
        Me.cboJudges.DisplayMember = "DisplayName"
        Me.cboJudges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJudges.FormattingEnabled = True
        Me.cboJudges.Location = New System.Drawing.Point(54, 9)
        Me.cboJudges.Name = "cboJudges"
        Me.cboJudges.Size = New System.Drawing.Size(208, 21)
        Me.cboJudges.Sorted = True
        Me.cboJudges.TabIndex = 4
        Me.cboJudges.ValueMember = "PartyID"
        '
        'cboEventType
        '
        Me.cboEventType.DisplayMember = "EventTypeDescription"
        Me.cboEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEventType.FormattingEnabled = True
        Me.cboEventType.Location = New System.Drawing.Point(342, 9)
        Me.cboEventType.Name = "cboEventType"
        Me.cboEventType.Size = New System.Drawing.Size(208, 21)
        Me.cboEventType.Sorted = True
        Me.cboEventType.TabIndex = 5
        Me.cboEventType.ValueMember = "EventTypeID"
        '
        'lblJudge
        '
        Me.lblJudge.AutoSize = True
        Me.lblJudge.Location = New System.Drawing.Point(12, 12)
        Me.lblJudge.Name = "lblJudge"
        Me.lblJudge.Size = New System.Drawing.Size(36, 13)
        Me.lblJudge.TabIndex = 6
        Me.lblJudge.Text = "Judge"
        '
        'lblEvent
        '
        Me.lblEvent.AutoSize = True
        Me.lblEvent.Location = New System.Drawing.Point(300, 12)
        Me.lblEvent.Name = "lblEvent"
        Me.lblEvent.Size = New System.Drawing.Size(35, 13)
        Me.lblEvent.TabIndex = 7
        Me.lblEvent.Text = "Event"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Event Time"
        '
        'lstEventTimes
        '
        Me.lstEventTimes.FormattingEnabled = True
        Me.lstEventTimes.Location = New System.Drawing.Point(12, 20)
        Me.lstEventTimes.Name = "lstEventTimes"
        Me.lstEventTimes.Size = New System.Drawing.Size(120, 43)
        Me.lstEventTimes.TabIndex = 9
        '
        'pnlTime
        '
        Me.pnlTime.Controls.Add(Me.lstEventTimes)
        Me.pnlTime.Controls.Add(Me.Label1)
        Me.pnlTime.Location = New System.Drawing.Point(7, 199)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(160, 74)
        Me.pnlTime.TabIndex = 10
        Me.pnlTime.Visible = False
        '
        'frmNextEvent
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(562, 268)
        Me.Controls.Add(Me.pnlTime)
        Me.Controls.Add(Me.lblEvent)
        Me.Controls.Add(Me.lblJudge)
        Me.Controls.Add(Me.cboEventType)
        Me.Controls.Add(Me.cboJudges)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.pnlCalendar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNextEvent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Next Date"
        Me.pnlCalendar.ResumeLayout(False)
        Me.pnlTime.ResumeLayout(False)
        Me.pnlTime.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents eventCal As System.Windows.Forms.MonthCalendar
    Private WithEvents pnlCalendar As System.Windows.Forms.Panel
    Private WithEvents btnOk As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents cboJudges As System.Windows.Forms.ComboBox
    Private WithEvents cboEventType As System.Windows.Forms.ComboBox
    Private WithEvents lblJudge As System.Windows.Forms.Label
    Private WithEvents lblEvent As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstEventTimes As System.Windows.Forms.ListBox
    Friend WithEvents pnlTime As System.Windows.Forms.Panel

End Class
