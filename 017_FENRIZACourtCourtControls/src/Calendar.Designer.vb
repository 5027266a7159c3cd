<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calendar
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
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnYear = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.picNext = New System.Windows.Forms.PictureBox()
        Me.picPrevious = New System.Windows.Forms.PictureBox()
        Me.tblCal = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSaturday = New System.Windows.Forms.Label()
        Me.lblFriday = New System.Windows.Forms.Label()
        Me.lblThursday = New System.Windows.Forms.Label()
        Me.lblWednesday = New System.Windows.Forms.Label()
        Me.lblTuesday = New System.Windows.Forms.Label()
        Me.lblMonday = New System.Windows.Forms.Label()
        Me.lblSunday = New System.Windows.Forms.Label()
        Me.btnMonth = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.pnlMain.SuspendLayout()
        CType(Me.picNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrevious, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblCal.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.btnYear)
        Me.pnlMain.Controls.Add(Me.picNext)
        Me.pnlMain.Controls.Add(Me.picPrevious)
        Me.pnlMain.Controls.Add(Me.tblCal)
        Me.pnlMain.Controls.Add(Me.btnMonth)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(1, 1)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(394, 459)
        Me.pnlMain.TabIndex = 0
        '
        'btnYear
        '
        Me.btnYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYear.ForeColor = System.Drawing.Color.Black
        Me.btnYear.GlowColor = System.Drawing.Color.White
        Me.btnYear.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnYear.Location = New System.Drawing.Point(216, 8)
        Me.btnYear.Name = "btnYear"
        Me.btnYear.Size = New System.Drawing.Size(85, 40)
        Me.btnYear.TabIndex = 133
        Me.btnYear.Tag = ""
        Me.btnYear.Text = "2012"
        '
        'picNext
        '
        Me.picNext.BackColor = System.Drawing.Color.Transparent
        Me.picNext.Image = My.Resources.Resources.Arrow_Right
        Me.picNext.Location = New System.Drawing.Point(317, -8)
        Me.picNext.Name = "picNext"
        Me.picNext.Size = New System.Drawing.Size(72, 72)
        Me.picNext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNext.TabIndex = 132
        Me.picNext.TabStop = False
        '
        'picPrevious
        '
        Me.picPrevious.BackColor = System.Drawing.Color.Transparent
        Me.picPrevious.Image = My.Resources.Resources.Arrow_Left
        Me.picPrevious.Location = New System.Drawing.Point(8, -8)
        Me.picPrevious.Name = "picPrevious"
        Me.picPrevious.Size = New System.Drawing.Size(72, 72)
        Me.picPrevious.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrevious.TabIndex = 131
        Me.picPrevious.TabStop = False
        '
        'tblCal
        '
        Me.tblCal.ColumnCount = 7
        Me.tblCal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.tblCal.Controls.Add(Me.lblSaturday, 6, 0)
        Me.tblCal.Controls.Add(Me.lblFriday, 5, 0)
        Me.tblCal.Controls.Add(Me.lblThursday, 4, 0)
        Me.tblCal.Controls.Add(Me.lblWednesday, 3, 0)
        Me.tblCal.Controls.Add(Me.lblTuesday, 2, 0)
        Me.tblCal.Controls.Add(Me.lblMonday, 1, 0)
        Me.tblCal.Controls.Add(Me.lblSunday, 0, 0)
        Me.tblCal.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.tblCal.Location = New System.Drawing.Point(3, 70)
        Me.tblCal.Name = "tblCal"
        Me.tblCal.RowCount = 7
        Me.tblCal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblCal.Size = New System.Drawing.Size(387, 384)
        Me.tblCal.TabIndex = 130
        '
        'lblSaturday
        '
        Me.lblSaturday.AutoSize = True
        Me.lblSaturday.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSaturday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSaturday.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblSaturday.Location = New System.Drawing.Point(330, 0)
        Me.lblSaturday.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSaturday.Name = "lblSaturday"
        Me.lblSaturday.Size = New System.Drawing.Size(57, 55)
        Me.lblSaturday.TabIndex = 6
        Me.lblSaturday.Text = "S"
        Me.lblSaturday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFriday
        '
        Me.lblFriday.AutoSize = True
        Me.lblFriday.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblFriday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFriday.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblFriday.Location = New System.Drawing.Point(275, 0)
        Me.lblFriday.Margin = New System.Windows.Forms.Padding(0)
        Me.lblFriday.Name = "lblFriday"
        Me.lblFriday.Size = New System.Drawing.Size(55, 55)
        Me.lblFriday.TabIndex = 5
        Me.lblFriday.Text = "F"
        Me.lblFriday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblThursday
        '
        Me.lblThursday.AutoSize = True
        Me.lblThursday.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblThursday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblThursday.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblThursday.Location = New System.Drawing.Point(220, 0)
        Me.lblThursday.Margin = New System.Windows.Forms.Padding(0)
        Me.lblThursday.Name = "lblThursday"
        Me.lblThursday.Size = New System.Drawing.Size(55, 55)
        Me.lblThursday.TabIndex = 4
        Me.lblThursday.Text = "T"
        Me.lblThursday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWednesday
        '
        Me.lblWednesday.AutoSize = True
        Me.lblWednesday.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblWednesday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWednesday.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblWednesday.Location = New System.Drawing.Point(165, 0)
        Me.lblWednesday.Margin = New System.Windows.Forms.Padding(0)
        Me.lblWednesday.Name = "lblWednesday"
        Me.lblWednesday.Size = New System.Drawing.Size(55, 55)
        Me.lblWednesday.TabIndex = 3
        Me.lblWednesday.Text = "W"
        Me.lblWednesday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTuesday
        '
        Me.lblTuesday.AutoSize = True
        Me.lblTuesday.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTuesday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTuesday.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTuesday.Location = New System.Drawing.Point(110, 0)
        Me.lblTuesday.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTuesday.Name = "lblTuesday"
        Me.lblTuesday.Size = New System.Drawing.Size(55, 55)
        Me.lblTuesday.TabIndex = 2
        Me.lblTuesday.Text = "T"
        Me.lblTuesday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMonday
        '
        Me.lblMonday.AutoSize = True
        Me.lblMonday.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMonday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMonday.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblMonday.Location = New System.Drawing.Point(55, 0)
        Me.lblMonday.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMonday.Name = "lblMonday"
        Me.lblMonday.Size = New System.Drawing.Size(55, 55)
        Me.lblMonday.TabIndex = 1
        Me.lblMonday.Text = "M"
        Me.lblMonday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSunday
        '
        Me.lblSunday.AutoSize = True
        Me.lblSunday.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSunday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSunday.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblSunday.Location = New System.Drawing.Point(0, 0)
        Me.lblSunday.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSunday.Name = "lblSunday"
        Me.lblSunday.Size = New System.Drawing.Size(55, 55)
        Me.lblSunday.TabIndex = 0
        Me.lblSunday.Text = "S"
        Me.lblSunday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMonth
        '
        Me.btnMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMonth.ForeColor = System.Drawing.Color.Black
        Me.btnMonth.GlowColor = System.Drawing.Color.White
        Me.btnMonth.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnMonth.Location = New System.Drawing.Point(86, 8)
        Me.btnMonth.Name = "btnMonth"
        Me.btnMonth.Size = New System.Drawing.Size(121, 40)
        Me.btnMonth.TabIndex = 125
        Me.btnMonth.Tag = ""
        Me.btnMonth.Text = "January"
        '
        'Calendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "Calendar"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(396, 461)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.picNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrevious, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblCal.ResumeLayout(False)
        Me.tblCal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Private WithEvents btnMonth As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents tblCal As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSaturday As System.Windows.Forms.Label
    Friend WithEvents lblFriday As System.Windows.Forms.Label
    Friend WithEvents lblThursday As System.Windows.Forms.Label
    Friend WithEvents lblWednesday As System.Windows.Forms.Label
    Friend WithEvents lblTuesday As System.Windows.Forms.Label
    Friend WithEvents lblMonday As System.Windows.Forms.Label
    Friend WithEvents lblSunday As System.Windows.Forms.Label
    Friend WithEvents picPrevious As System.Windows.Forms.PictureBox
    Friend WithEvents picNext As System.Windows.Forms.PictureBox
    Private WithEvents btnYear As FENRIZA.Court.CourtControls.Touch.GlassButton

End Class
