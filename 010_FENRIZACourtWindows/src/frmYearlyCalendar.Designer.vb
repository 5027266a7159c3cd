<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYearlyCalendar
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblJudge = New System.Windows.Forms.Label()
        Me.cboJudge = New System.Windows.Forms.ComboBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.nudYear = New System.Windows.Forms.NumericUpDown()
        Me.calYear = New System.Windows.Forms.MonthCalendar()
        Me.pnlDay = New System.Windows.Forms.Panel()
        Me.lstDay = New System.Windows.Forms.ListBox()
        Me.lblDay = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        CType(Me.nudYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDay.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblJudge)
        Me.pnlTop.Controls.Add(Me.cboJudge)
        Me.pnlTop.Controls.Add(Me.lblYear)
        Me.pnlTop.Controls.Add(Me.nudYear)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1000, 36)
        '
        'lblJudge
        '
        Me.lblJudge.AutoSize = True
        Me.lblJudge.Location = New System.Drawing.Point(8, 11)
        Me.lblJudge.Name = "lblJudge"
        Me.lblJudge.Text = "Judge:"
        '
        'cboJudge
        '
        Me.cboJudge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJudge.Location = New System.Drawing.Point(55, 8)
        Me.cboJudge.Name = "cboJudge"
        Me.cboJudge.Size = New System.Drawing.Size(250, 21)
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Location = New System.Drawing.Point(320, 11)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Text = "Year:"
        '
        'nudYear
        '
        Me.nudYear.Location = New System.Drawing.Point(358, 8)
        Me.nudYear.Maximum = New Decimal(New Integer() {2100, 0, 0, 0})
        Me.nudYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nudYear.Name = "nudYear"
        Me.nudYear.Size = New System.Drawing.Size(70, 20)
        Me.nudYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'calYear
        '
        Me.calYear.CalendarDimensions = New System.Drawing.Size(4, 3)
        Me.calYear.Location = New System.Drawing.Point(8, 44)
        Me.calYear.MaxSelectionCount = 1
        Me.calYear.Name = "calYear"
        Me.calYear.ShowToday = False
        '
        'pnlDay
        '
        Me.pnlDay.Controls.Add(Me.lstDay)
        Me.pnlDay.Controls.Add(Me.lblDay)
        Me.pnlDay.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDay.Name = "pnlDay"
        Me.pnlDay.Size = New System.Drawing.Size(260, 600)
        '
        'lstDay
        '
        Me.lstDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDay.Name = "lstDay"
        '
        'lblDay
        '
        Me.lblDay.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(260, 24)
        '
        'frmYearlyCalendar
        '
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.calYear)
        Me.Controls.Add(Me.pnlDay)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmYearlyCalendar"
        Me.Text = "Judges Calendar"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.nudYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDay.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblJudge As System.Windows.Forms.Label
    Friend WithEvents cboJudge As System.Windows.Forms.ComboBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents nudYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents calYear As System.Windows.Forms.MonthCalendar
    Friend WithEvents pnlDay As System.Windows.Forms.Panel
    Friend WithEvents lstDay As System.Windows.Forms.ListBox
    Friend WithEvents lblDay As System.Windows.Forms.Label
End Class
