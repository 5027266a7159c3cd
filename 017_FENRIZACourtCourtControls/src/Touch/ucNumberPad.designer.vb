Namespace Touch
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNumberPad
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
        Me.pnlActions = New System.Windows.Forms.Panel()
        Me.pnlCourtCostActions = New System.Windows.Forms.Panel()
        Me.btn_CourtCosts = New GlassButton()
        Me.btn_TotalCostsAndFines = New GlassButton()
        Me.btn_Fines = New GlassButton()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.pnlCommunityServiceActions = New System.Windows.Forms.Panel()
        Me.btn_CostOfSupervision = New GlassButton()
        Me.btn_Hours = New GlassButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlTermActions = New System.Windows.Forms.Panel()
        Me.btn_Years = New GlassButton()
        Me.btn_Months = New GlassButton()
        Me.btn_Days = New GlassButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTemp = New System.Windows.Forms.TextBox()
        Me.lblTerm = New System.Windows.Forms.Label()
        Me.btn_Backspace = New GlassButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btn_00 = New GlassButton()
        Me.btn_0 = New GlassButton()
        Me.btn_3 = New GlassButton()
        Me.btn_9 = New GlassButton()
        Me.btn_1 = New GlassButton()
        Me.btn_8 = New GlassButton()
        Me.btn_2 = New GlassButton()
        Me.btn_7 = New GlassButton()
        Me.btn_4 = New GlassButton()
        Me.btn_6 = New GlassButton()
        Me.btn_5 = New GlassButton()
        Me.pnlMain.SuspendLayout()
        Me.pnlActions.SuspendLayout()
        Me.pnlCourtCostActions.SuspendLayout()
        Me.pnlCommunityServiceActions.SuspendLayout()
        Me.pnlTermActions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMain.Controls.Add(Me.pnlActions)
        Me.pnlMain.Controls.Add(Me.Panel1)
        Me.pnlMain.Controls.Add(Me.lblTerm)
        Me.pnlMain.Controls.Add(Me.btn_Backspace)
        Me.pnlMain.Controls.Add(Me.lblTitle)
        Me.pnlMain.Controls.Add(Me.btn_00)
        Me.pnlMain.Controls.Add(Me.btn_0)
        Me.pnlMain.Controls.Add(Me.btn_3)
        Me.pnlMain.Controls.Add(Me.btn_9)
        Me.pnlMain.Controls.Add(Me.btn_1)
        Me.pnlMain.Controls.Add(Me.btn_8)
        Me.pnlMain.Controls.Add(Me.btn_2)
        Me.pnlMain.Controls.Add(Me.btn_7)
        Me.pnlMain.Controls.Add(Me.btn_4)
        Me.pnlMain.Controls.Add(Me.btn_6)
        Me.pnlMain.Controls.Add(Me.btn_5)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(1, 1)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(195, 342)
        Me.pnlMain.TabIndex = 0
        '
        'pnlActions
        '
        Me.pnlActions.Controls.Add(Me.pnlCourtCostActions)
        Me.pnlActions.Controls.Add(Me.Splitter2)
        Me.pnlActions.Controls.Add(Me.pnlCommunityServiceActions)
        Me.pnlActions.Controls.Add(Me.Splitter1)
        Me.pnlActions.Controls.Add(Me.pnlTermActions)
        Me.pnlActions.Location = New System.Drawing.Point(1, 280)
        Me.pnlActions.Name = "pnlActions"
        Me.pnlActions.Size = New System.Drawing.Size(197, 197)
        Me.pnlActions.TabIndex = 146
        '
        'pnlCourtCostActions
        '
        Me.pnlCourtCostActions.Controls.Add(Me.btn_CourtCosts)
        Me.pnlCourtCostActions.Controls.Add(Me.btn_TotalCostsAndFines)
        Me.pnlCourtCostActions.Controls.Add(Me.btn_Fines)
        Me.pnlCourtCostActions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCourtCostActions.Location = New System.Drawing.Point(0, 132)
        Me.pnlCourtCostActions.Name = "pnlCourtCostActions"
        Me.pnlCourtCostActions.Size = New System.Drawing.Size(197, 63)
        Me.pnlCourtCostActions.TabIndex = 4
        '
        'btn_CourtCosts
        '
        Me.btn_CourtCosts.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_CourtCosts.ForeColor = System.Drawing.Color.Black
        Me.btn_CourtCosts.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_CourtCosts.Location = New System.Drawing.Point(7, 3)
        Me.btn_CourtCosts.Name = "btn_CourtCosts"
        Me.btn_CourtCosts.Size = New System.Drawing.Size(55, 55)
        Me.btn_CourtCosts.TabIndex = 143
        Me.btn_CourtCosts.Tag = "False"
        Me.btn_CourtCosts.Text = "Court Cost"
        '
        'btn_TotalCostsAndFines
        '
        Me.btn_TotalCostsAndFines.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_TotalCostsAndFines.ForeColor = System.Drawing.Color.Black
        Me.btn_TotalCostsAndFines.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_TotalCostsAndFines.Location = New System.Drawing.Point(135, 3)
        Me.btn_TotalCostsAndFines.Name = "btn_TotalCostsAndFines"
        Me.btn_TotalCostsAndFines.Size = New System.Drawing.Size(55, 55)
        Me.btn_TotalCostsAndFines.TabIndex = 145
        Me.btn_TotalCostsAndFines.Tag = "False"
        Me.btn_TotalCostsAndFines.Text = "Total"
        '
        'btn_Fines
        '
        Me.btn_Fines.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_Fines.ForeColor = System.Drawing.Color.Black
        Me.btn_Fines.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_Fines.Location = New System.Drawing.Point(71, 3)
        Me.btn_Fines.Name = "btn_Fines"
        Me.btn_Fines.Size = New System.Drawing.Size(55, 55)
        Me.btn_Fines.TabIndex = 144
        Me.btn_Fines.Tag = "False"
        Me.btn_Fines.Text = "Fine Amount"
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 129)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(197, 3)
        Me.Splitter2.TabIndex = 3
        Me.Splitter2.TabStop = False
        '
        'pnlCommunityServiceActions
        '
        Me.pnlCommunityServiceActions.Controls.Add(Me.btn_CostOfSupervision)
        Me.pnlCommunityServiceActions.Controls.Add(Me.btn_Hours)
        Me.pnlCommunityServiceActions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCommunityServiceActions.Location = New System.Drawing.Point(0, 66)
        Me.pnlCommunityServiceActions.Name = "pnlCommunityServiceActions"
        Me.pnlCommunityServiceActions.Size = New System.Drawing.Size(197, 63)
        Me.pnlCommunityServiceActions.TabIndex = 2
        '
        'btn_CostOfSupervision
        '
        Me.btn_CostOfSupervision.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_CostOfSupervision.ForeColor = System.Drawing.Color.Black
        Me.btn_CostOfSupervision.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_CostOfSupervision.Location = New System.Drawing.Point(7, 3)
        Me.btn_CostOfSupervision.Name = "btn_CostOfSupervision"
        Me.btn_CostOfSupervision.Size = New System.Drawing.Size(86, 55)
        Me.btn_CostOfSupervision.TabIndex = 140
        Me.btn_CostOfSupervision.Tag = "False"
        Me.btn_CostOfSupervision.Text = "Supervision Cost"
        '
        'btn_Hours
        '
        Me.btn_Hours.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_Hours.ForeColor = System.Drawing.Color.Black
        Me.btn_Hours.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_Hours.Location = New System.Drawing.Point(99, 3)
        Me.btn_Hours.Name = "btn_Hours"
        Me.btn_Hours.Size = New System.Drawing.Size(91, 55)
        Me.btn_Hours.TabIndex = 142
        Me.btn_Hours.Tag = "False"
        Me.btn_Hours.Text = "Hours"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 63)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(197, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'pnlTermActions
        '
        Me.pnlTermActions.Controls.Add(Me.btn_Years)
        Me.pnlTermActions.Controls.Add(Me.btn_Months)
        Me.pnlTermActions.Controls.Add(Me.btn_Days)
        Me.pnlTermActions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTermActions.Location = New System.Drawing.Point(0, 0)
        Me.pnlTermActions.Name = "pnlTermActions"
        Me.pnlTermActions.Size = New System.Drawing.Size(197, 63)
        Me.pnlTermActions.TabIndex = 0
        '
        'btn_Years
        '
        Me.btn_Years.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_Years.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Years.ForeColor = System.Drawing.Color.Black
        Me.btn_Years.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_Years.Location = New System.Drawing.Point(7, 4)
        Me.btn_Years.Name = "btn_Years"
        Me.btn_Years.Size = New System.Drawing.Size(55, 55)
        Me.btn_Years.TabIndex = 134
        Me.btn_Years.Tag = "False"
        Me.btn_Years.Text = "Years"
        '
        'btn_Months
        '
        Me.btn_Months.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_Months.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Months.ForeColor = System.Drawing.Color.Black
        Me.btn_Months.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_Months.Location = New System.Drawing.Point(71, 4)
        Me.btn_Months.Name = "btn_Months"
        Me.btn_Months.Size = New System.Drawing.Size(55, 55)
        Me.btn_Months.TabIndex = 135
        Me.btn_Months.Tag = "False"
        Me.btn_Months.Text = "Months"
        '
        'btn_Days
        '
        Me.btn_Days.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_Days.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Days.ForeColor = System.Drawing.Color.Black
        Me.btn_Days.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_Days.Location = New System.Drawing.Point(135, 4)
        Me.btn_Days.Name = "btn_Days"
        Me.btn_Days.Size = New System.Drawing.Size(55, 55)
        Me.btn_Days.TabIndex = 136
        Me.btn_Days.Tag = "False"
        Me.btn_Days.Text = "Days"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Panel1.Controls.Add(Me.txtTemp)
        Me.Panel1.Location = New System.Drawing.Point(136, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1)
        Me.Panel1.Size = New System.Drawing.Size(55, 15)
        Me.Panel1.TabIndex = 139
        '
        'txtTemp
        '
        Me.txtTemp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTemp.Cursor = System.Windows.Forms.Cursors.No
        Me.txtTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTemp.Location = New System.Drawing.Point(1, 1)
        Me.txtTemp.Multiline = True
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.ReadOnly = True
        Me.txtTemp.Size = New System.Drawing.Size(53, 13)
        Me.txtTemp.TabIndex = 138
        Me.txtTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTerm
        '
        Me.lblTerm.AutoSize = True
        Me.lblTerm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerm.Location = New System.Drawing.Point(7, 25)
        Me.lblTerm.Name = "lblTerm"
        Me.lblTerm.Size = New System.Drawing.Size(45, 13)
        Me.lblTerm.TabIndex = 137
        Me.lblTerm.Text = "Label1"
        '
        'btn_Backspace
        '
        Me.btn_Backspace.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_Backspace.ForeColor = System.Drawing.Color.Black
        Me.btn_Backspace.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_Backspace.Location = New System.Drawing.Point(136, 226)
        Me.btn_Backspace.Name = "btn_Backspace"
        Me.btn_Backspace.Size = New System.Drawing.Size(55, 55)
        Me.btn_Backspace.TabIndex = 133
        Me.btn_Backspace.Tag = "clear"
        Me.btn_Backspace.Text = "C"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(6, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(102, 14)
        Me.lblTitle.TabIndex = 121
        Me.lblTitle.Text = "Length of Term"
        '
        'btn_00
        '
        Me.btn_00.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_00.ForeColor = System.Drawing.Color.Black
        Me.btn_00.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_00.Location = New System.Drawing.Point(72, 226)
        Me.btn_00.Name = "btn_00"
        Me.btn_00.Size = New System.Drawing.Size(55, 55)
        Me.btn_00.TabIndex = 132
        Me.btn_00.Tag = "."
        Me.btn_00.Text = "."
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_0.ForeColor = System.Drawing.Color.Black
        Me.btn_0.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_0.Location = New System.Drawing.Point(8, 226)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(55, 55)
        Me.btn_0.TabIndex = 131
        Me.btn_0.Tag = "0"
        Me.btn_0.Text = "0"
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_3.ForeColor = System.Drawing.Color.Black
        Me.btn_3.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_3.Location = New System.Drawing.Point(136, 165)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(55, 55)
        Me.btn_3.TabIndex = 124
        Me.btn_3.Tag = "3"
        Me.btn_3.Text = "3"
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_9.ForeColor = System.Drawing.Color.Black
        Me.btn_9.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_9.Location = New System.Drawing.Point(136, 43)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(55, 55)
        Me.btn_9.TabIndex = 130
        Me.btn_9.Tag = "9"
        Me.btn_9.Text = "9"
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_1.ForeColor = System.Drawing.Color.Black
        Me.btn_1.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_1.Location = New System.Drawing.Point(8, 165)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(55, 55)
        Me.btn_1.TabIndex = 122
        Me.btn_1.Tag = "1"
        Me.btn_1.Text = "1"
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_8.ForeColor = System.Drawing.Color.Black
        Me.btn_8.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_8.Location = New System.Drawing.Point(72, 43)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(55, 55)
        Me.btn_8.TabIndex = 129
        Me.btn_8.Tag = "8"
        Me.btn_8.Text = "8"
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_2.ForeColor = System.Drawing.Color.Black
        Me.btn_2.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_2.Location = New System.Drawing.Point(72, 165)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(55, 55)
        Me.btn_2.TabIndex = 123
        Me.btn_2.Tag = "2"
        Me.btn_2.Text = "2"
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_7.ForeColor = System.Drawing.Color.Black
        Me.btn_7.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_7.Location = New System.Drawing.Point(8, 43)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(55, 55)
        Me.btn_7.TabIndex = 128
        Me.btn_7.Tag = "7"
        Me.btn_7.Text = "7"
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_4.ForeColor = System.Drawing.Color.Black
        Me.btn_4.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_4.Location = New System.Drawing.Point(8, 104)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(55, 55)
        Me.btn_4.TabIndex = 125
        Me.btn_4.Tag = "4"
        Me.btn_4.Text = "4"
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_6.ForeColor = System.Drawing.Color.Black
        Me.btn_6.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_6.Location = New System.Drawing.Point(136, 104)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(55, 55)
        Me.btn_6.TabIndex = 127
        Me.btn_6.Tag = "6"
        Me.btn_6.Text = "6"
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn_5.ForeColor = System.Drawing.Color.Black
        Me.btn_5.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn_5.Location = New System.Drawing.Point(72, 104)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(55, 55)
        Me.btn_5.TabIndex = 126
        Me.btn_5.Tag = "5"
        Me.btn_5.Text = "5"
        '
        'ucNumberPad
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucNumberPad"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(197, 344)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlActions.ResumeLayout(False)
        Me.pnlCourtCostActions.ResumeLayout(False)
        Me.pnlCommunityServiceActions.ResumeLayout(False)
        Me.pnlTermActions.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btn_Days As GlassButton
    Private WithEvents btn_Months As GlassButton
    Private WithEvents btn_Years As GlassButton
    Private WithEvents btn_Backspace As GlassButton
    Private WithEvents btn_00 As GlassButton
    Private WithEvents btn_0 As GlassButton
    Private WithEvents btn_3 As GlassButton
    Private WithEvents btn_9 As GlassButton
    Private WithEvents btn_1 As GlassButton
    Private WithEvents btn_8 As GlassButton
    Private WithEvents btn_2 As GlassButton
    Private WithEvents btn_7 As GlassButton
    Private WithEvents btn_4 As GlassButton
    Private WithEvents btn_6 As GlassButton
    Private WithEvents btn_5 As GlassButton
    Friend WithEvents lblTerm As System.Windows.Forms.Label
    Friend WithEvents txtTemp As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlActions As System.Windows.Forms.Panel
    Friend WithEvents pnlCourtCostActions As System.Windows.Forms.Panel
    Private WithEvents btn_CourtCosts As GlassButton
    Private WithEvents btn_TotalCostsAndFines As GlassButton
    Private WithEvents btn_Fines As GlassButton
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents pnlCommunityServiceActions As System.Windows.Forms.Panel
    Private WithEvents btn_CostOfSupervision As GlassButton
    Private WithEvents btn_Hours As GlassButton
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlTermActions As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
End Class
End Namespace
