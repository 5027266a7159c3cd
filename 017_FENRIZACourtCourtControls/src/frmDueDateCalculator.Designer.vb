<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDueDateCalculator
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
        Me.lblEffectiveDate = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_Days = New System.Windows.Forms.Button()
        Me.btn_Months = New System.Windows.Forms.Button()
        Me.btn_Years = New System.Windows.Forms.Button()
        Me.btn_Backspace = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_00 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.Days = New System.Windows.Forms.TextBox()
        Me.btn_9 = New System.Windows.Forms.Button()
        Me.Months = New System.Windows.Forms.TextBox()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.Years = New System.Windows.Forms.TextBox()
        Me.btn_8 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.btn_7 = New System.Windows.Forms.Button()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.btn_6 = New System.Windows.Forms.Button()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblDueDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ExcludeWeekendsComboBox = New System.Windows.Forms.ComboBox()
        Me.ExcludeHolidaysComboBox = New System.Windows.Forms.ComboBox()
        Me.pdbDueDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.pdbEffectiveDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Panel1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEffectiveDate
        '
        Me.lblEffectiveDate.AutoSize = True
        Me.lblEffectiveDate.Location = New System.Drawing.Point(11, 17)
        Me.lblEffectiveDate.Name = "lblEffectiveDate"
        Me.lblEffectiveDate.Size = New System.Drawing.Size(75, 13)
        Me.lblEffectiveDate.TabIndex = 1
        Me.lblEffectiveDate.Text = "Effective Date"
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
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(204, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(196, 220)
        Me.Panel1.TabIndex = 4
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
        Me.btn_Days.TabStop = False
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
        Me.btn_Months.TabStop = False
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
        Me.btn_Years.TabStop = False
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
        Me.btn_Backspace.TabStop = False
        Me.btn_Backspace.Tag = "backspace"
        Me.btn_Backspace.Text = "<--"
        Me.btn_Backspace.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(15, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 14)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Due In:"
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
        Me.btn_00.TabStop = False
        Me.btn_00.Tag = "00"
        Me.btn_00.Text = "00"
        Me.btn_00.UseVisualStyleBackColor = False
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
        Me.btn_0.TabStop = False
        Me.btn_0.Tag = "0"
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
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
        Me.btn_3.TabStop = False
        Me.btn_3.Tag = "3"
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'Days
        '
        Me.Days.Location = New System.Drawing.Point(134, 31)
        Me.Days.Name = "Days"
        Me.Days.Size = New System.Drawing.Size(47, 20)
        Me.Days.TabIndex = 2
        Me.Days.Text = "0"
        Me.Days.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.btn_9.TabStop = False
        Me.btn_9.Tag = "9"
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'Months
        '
        Me.Months.Location = New System.Drawing.Point(75, 31)
        Me.Months.Name = "Months"
        Me.Months.Size = New System.Drawing.Size(47, 20)
        Me.Months.TabIndex = 1
        Me.Months.Text = "0"
        Me.Months.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.btn_1.TabStop = False
        Me.btn_1.Tag = "1"
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'Years
        '
        Me.Years.Location = New System.Drawing.Point(18, 31)
        Me.Years.Name = "Years"
        Me.Years.Size = New System.Drawing.Size(47, 20)
        Me.Years.TabIndex = 0
        Me.Years.Text = "0"
        Me.Years.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.btn_8.TabStop = False
        Me.btn_8.Tag = "8"
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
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
        Me.btn_2.TabStop = False
        Me.btn_2.Tag = "2"
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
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
        Me.btn_7.TabStop = False
        Me.btn_7.Tag = "7"
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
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
        Me.btn_4.TabStop = False
        Me.btn_4.Tag = "4"
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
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
        Me.btn_6.TabStop = False
        Me.btn_6.Tag = "6"
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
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
        Me.btn_5.TabStop = False
        Me.btn_5.Tag = "5"
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 220)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(400, 35)
        Me.pnlBottom.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(237, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(318, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblDueDate
        '
        Me.lblDueDate.AutoSize = True
        Me.lblDueDate.Location = New System.Drawing.Point(11, 199)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Size = New System.Drawing.Size(53, 13)
        Me.lblDueDate.TabIndex = 113
        Me.lblDueDate.Text = "Due Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 116
        Me.Label1.Text = "Exclude Weekends"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "Exclude Holidays"
        '
        'ExcludeWeekendsComboBox
        '
        Me.ExcludeWeekendsComboBox.DisplayMember = "Description"
        Me.ExcludeWeekendsComboBox.FormattingEnabled = True
        Me.ExcludeWeekendsComboBox.Location = New System.Drawing.Point(14, 54)
        Me.ExcludeWeekendsComboBox.Name = "ExcludeWeekendsComboBox"
        Me.ExcludeWeekendsComboBox.Size = New System.Drawing.Size(171, 21)
        Me.ExcludeWeekendsComboBox.TabIndex = 118
        Me.ExcludeWeekendsComboBox.ValueMember = "Code"
        '
        'ExcludeHolidaysComboBox
        '
        Me.ExcludeHolidaysComboBox.DisplayMember = "Description"
        Me.ExcludeHolidaysComboBox.FormattingEnabled = True
        Me.ExcludeHolidaysComboBox.Location = New System.Drawing.Point(14, 97)
        Me.ExcludeHolidaysComboBox.Name = "ExcludeHolidaysComboBox"
        Me.ExcludeHolidaysComboBox.Size = New System.Drawing.Size(170, 21)
        Me.ExcludeHolidaysComboBox.TabIndex = 119
        Me.ExcludeHolidaysComboBox.ValueMember = "Code"
        '
        'pdbDueDate
        '
        Me.pdbDueDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbDueDate.IsInFrmScanBatch = False
        Me.pdbDueDate.Location = New System.Drawing.Point(92, 194)
        Me.pdbDueDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbDueDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbDueDate.MinDate = New Date(CType(0, Long))
        Me.pdbDueDate.Name = "pdbDueDate"
        Me.pdbDueDate.Size = New System.Drawing.Size(93, 20)
        Me.pdbDueDate.TabIndex = 3
        '
        'pdbEffectiveDate
        '
        Me.pdbEffectiveDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbEffectiveDate.IsInFrmScanBatch = False
        Me.pdbEffectiveDate.Location = New System.Drawing.Point(92, 12)
        Me.pdbEffectiveDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.pdbEffectiveDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbEffectiveDate.MinDate = New Date(CType(0, Long))
        Me.pdbEffectiveDate.Name = "pdbEffectiveDate"
        Me.pdbEffectiveDate.Size = New System.Drawing.Size(93, 20)
        Me.pdbEffectiveDate.TabIndex = 0
        '
        'frmDueDateCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(400, 255)
        Me.Controls.Add(Me.ExcludeHolidaysComboBox)
        Me.Controls.Add(Me.ExcludeWeekendsComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDueDate)
        Me.Controls.Add(Me.pdbDueDate)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lblEffectiveDate)
        Me.Controls.Add(Me.pdbEffectiveDate)
        Me.Name = "frmDueDateCalculator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Due Date Calculator"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pdbEffectiveDate As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents lblEffectiveDate As System.Windows.Forms.Label
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents btn_Days As System.Windows.Forms.Button
    Private WithEvents btn_Months As System.Windows.Forms.Button
    Private WithEvents btn_Years As System.Windows.Forms.Button
    Private WithEvents btn_Backspace As System.Windows.Forms.Button
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents btn_00 As System.Windows.Forms.Button
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents btn_0 As System.Windows.Forms.Button
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents btn_3 As System.Windows.Forms.Button
    Private WithEvents Days As System.Windows.Forms.TextBox
    Private WithEvents btn_9 As System.Windows.Forms.Button
    Private WithEvents Months As System.Windows.Forms.TextBox
    Private WithEvents btn_1 As System.Windows.Forms.Button
    Private WithEvents Years As System.Windows.Forms.TextBox
    Private WithEvents btn_8 As System.Windows.Forms.Button
    Private WithEvents btn_2 As System.Windows.Forms.Button
    Private WithEvents btn_7 As System.Windows.Forms.Button
    Private WithEvents btn_4 As System.Windows.Forms.Button
    Private WithEvents btn_6 As System.Windows.Forms.Button
    Private WithEvents btn_5 As System.Windows.Forms.Button
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblDueDate As System.Windows.Forms.Label
    Friend WithEvents pdbDueDate As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ExcludeWeekendsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ExcludeHolidaysComboBox As System.Windows.Forms.ComboBox
End Class
