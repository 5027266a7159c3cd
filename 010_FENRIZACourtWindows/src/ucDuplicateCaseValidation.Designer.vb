<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDuplicateCaseValidation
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDuplicateCaseValidation))
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.fgDuplicates = New C1.Win.C1FlexGrid.C1FlexGrid()
		Me.txtAttorneyFileNumber2 = New System.Windows.Forms.Label()
		Me.txtGrantorAddress2 = New System.Windows.Forms.Label()
		Me.txtGrantorName2 = New System.Windows.Forms.Label()
		Me.txtLoanNumber2 = New System.Windows.Forms.Label()
		Me.txtLoanType2 = New System.Windows.Forms.Label()
		Me.txtCaseStatus2 = New System.Windows.Forms.Label()
		Me.txtCaseNumber2 = New System.Windows.Forms.Label()
		Me.lblAttorneyFileNumber2 = New System.Windows.Forms.Label()
		Me.lblGrantorAddress2 = New System.Windows.Forms.Label()
		Me.lblGrantorName2 = New System.Windows.Forms.Label()
		Me.lblLoanNumber2 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.lblCaseStatus2 = New System.Windows.Forms.Label()
		Me.lblCaseNumber2 = New System.Windows.Forms.Label()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtGrantorName1 = New System.Windows.Forms.Label()
		Me.txtGrantorAddress1 = New System.Windows.Forms.Label()
		Me.txtAttorneyFileNumber1 = New System.Windows.Forms.Label()
		Me.txtLoanType1 = New System.Windows.Forms.Label()
		Me.txtLoanNumber1 = New System.Windows.Forms.Label()
		Me.txtCaseStatus1 = New System.Windows.Forms.Label()
		Me.txtCaseNumber1 = New System.Windows.Forms.Label()
		Me.lblAttorneyFileNumber1 = New System.Windows.Forms.Label()
		Me.lblGrantorAddress1 = New System.Windows.Forms.Label()
		Me.lblGrantorName1 = New System.Windows.Forms.Label()
		Me.lblLoanNumber1 = New System.Windows.Forms.Label()
		Me.lblLoanType = New System.Windows.Forms.Label()
		Me.lblCaseStatus1 = New System.Windows.Forms.Label()
		Me.lblCaseNumber1 = New System.Windows.Forms.Label()
		Me.PictureBox3 = New System.Windows.Forms.PictureBox()
		Me.lblNewCaseInfo = New System.Windows.Forms.Label()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		CType(Me.fgDuplicates, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'SplitContainer1
		'
		Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
		Me.SplitContainer1.Name = "SplitContainer1"
		Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
		Me.SplitContainer1.Panel1.Controls.Add(Me.fgDuplicates)
		Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(1)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Transparent
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtAttorneyFileNumber2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtGrantorAddress2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtGrantorName2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtLoanNumber2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtLoanType2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtCaseStatus2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtCaseNumber2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblAttorneyFileNumber2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblGrantorAddress2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblGrantorName2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblLoanNumber2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblCaseStatus2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblCaseNumber2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtGrantorName1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtGrantorAddress1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtAttorneyFileNumber1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtLoanType1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtLoanNumber1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtCaseStatus1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtCaseNumber1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblAttorneyFileNumber1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblGrantorAddress1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblGrantorName1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblLoanNumber1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblLoanType)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblCaseStatus1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblCaseNumber1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox3)
		Me.SplitContainer1.Panel2.Controls.Add(Me.lblNewCaseInfo)
		Me.SplitContainer1.Size = New System.Drawing.Size(1406, 579)
		Me.SplitContainer1.SplitterDistance = 207
		Me.SplitContainer1.TabIndex = 0
		'
		'fgDuplicates
		'
		Me.fgDuplicates.AllowEditing = False
		Me.fgDuplicates.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
		Me.fgDuplicates.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.fgDuplicates.BackColor = System.Drawing.Color.Transparent
		Me.fgDuplicates.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
		Me.fgDuplicates.ColumnInfo = resources.GetString("fgDuplicates.ColumnInfo")
		Me.fgDuplicates.Dock = System.Windows.Forms.DockStyle.Fill
		Me.fgDuplicates.ExtendLastCol = True
		Me.fgDuplicates.Location = New System.Drawing.Point(1, 1)
		Me.fgDuplicates.Name = "fgDuplicates"
		Me.fgDuplicates.Rows.Count = 1
		Me.fgDuplicates.Rows.DefaultSize = 17
		Me.fgDuplicates.Rows.MinSize = 20
		Me.fgDuplicates.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.fgDuplicates.Size = New System.Drawing.Size(1404, 205)
		Me.fgDuplicates.StyleInfo = resources.GetString("fgDuplicates.StyleInfo")
		Me.fgDuplicates.TabIndex = 0
		Me.fgDuplicates.TabStop = False
		'
		'txtAttorneyFileNumber2
		'
		Me.txtAttorneyFileNumber2.AutoSize = True
		Me.txtAttorneyFileNumber2.Location = New System.Drawing.Point(401, 268)
		Me.txtAttorneyFileNumber2.Name = "txtAttorneyFileNumber2"
		Me.txtAttorneyFileNumber2.Size = New System.Drawing.Size(0, 13)
		Me.txtAttorneyFileNumber2.TabIndex = 137
		'
		'txtGrantorAddress2
		'
		Me.txtGrantorAddress2.AutoSize = True
		Me.txtGrantorAddress2.Location = New System.Drawing.Point(401, 248)
		Me.txtGrantorAddress2.Name = "txtGrantorAddress2"
		Me.txtGrantorAddress2.Size = New System.Drawing.Size(0, 13)
		Me.txtGrantorAddress2.TabIndex = 136
		'
		'txtGrantorName2
		'
		Me.txtGrantorName2.AutoSize = True
		Me.txtGrantorName2.Location = New System.Drawing.Point(401, 228)
		Me.txtGrantorName2.Name = "txtGrantorName2"
		Me.txtGrantorName2.Size = New System.Drawing.Size(0, 13)
		Me.txtGrantorName2.TabIndex = 135
		'
		'txtLoanNumber2
		'
		Me.txtLoanNumber2.AutoSize = True
		Me.txtLoanNumber2.Location = New System.Drawing.Point(97, 288)
		Me.txtLoanNumber2.Name = "txtLoanNumber2"
		Me.txtLoanNumber2.Size = New System.Drawing.Size(0, 13)
		Me.txtLoanNumber2.TabIndex = 134
		'
		'txtLoanType2
		'
		Me.txtLoanType2.AutoSize = True
		Me.txtLoanType2.Location = New System.Drawing.Point(97, 268)
		Me.txtLoanType2.Name = "txtLoanType2"
		Me.txtLoanType2.Size = New System.Drawing.Size(0, 13)
		Me.txtLoanType2.TabIndex = 133
		'
		'txtCaseStatus2
		'
		Me.txtCaseStatus2.AutoSize = True
		Me.txtCaseStatus2.Location = New System.Drawing.Point(97, 248)
		Me.txtCaseStatus2.Name = "txtCaseStatus2"
		Me.txtCaseStatus2.Size = New System.Drawing.Size(0, 13)
		Me.txtCaseStatus2.TabIndex = 132
		'
		'txtCaseNumber2
		'
		Me.txtCaseNumber2.AutoSize = True
		Me.txtCaseNumber2.Location = New System.Drawing.Point(97, 228)
		Me.txtCaseNumber2.Name = "txtCaseNumber2"
		Me.txtCaseNumber2.Size = New System.Drawing.Size(0, 13)
		Me.txtCaseNumber2.TabIndex = 131
		'
		'lblAttorneyFileNumber2
		'
		Me.lblAttorneyFileNumber2.AutoSize = True
		Me.lblAttorneyFileNumber2.Location = New System.Drawing.Point(287, 268)
		Me.lblAttorneyFileNumber2.Name = "lblAttorneyFileNumber2"
		Me.lblAttorneyFileNumber2.Size = New System.Drawing.Size(108, 13)
		Me.lblAttorneyFileNumber2.TabIndex = 130
		Me.lblAttorneyFileNumber2.Text = "Attorney File Number:"
		'
		'lblGrantorAddress2
		'
		Me.lblGrantorAddress2.AutoSize = True
		Me.lblGrantorAddress2.Location = New System.Drawing.Point(309, 248)
		Me.lblGrantorAddress2.Name = "lblGrantorAddress2"
		Me.lblGrantorAddress2.Size = New System.Drawing.Size(86, 13)
		Me.lblGrantorAddress2.TabIndex = 129
		Me.lblGrantorAddress2.Text = "Grantor Address:"
		'
		'lblGrantorName2
		'
		Me.lblGrantorName2.AutoSize = True
		Me.lblGrantorName2.Location = New System.Drawing.Point(319, 228)
		Me.lblGrantorName2.Name = "lblGrantorName2"
		Me.lblGrantorName2.Size = New System.Drawing.Size(76, 13)
		Me.lblGrantorName2.TabIndex = 128
		Me.lblGrantorName2.Text = "Grantor Name:"
		'
		'lblLoanNumber2
		'
		Me.lblLoanNumber2.AutoSize = True
		Me.lblLoanNumber2.Location = New System.Drawing.Point(17, 288)
		Me.lblLoanNumber2.Name = "lblLoanNumber2"
		Me.lblLoanNumber2.Size = New System.Drawing.Size(74, 13)
		Me.lblLoanNumber2.TabIndex = 127
		Me.lblLoanNumber2.Text = "Loan Number:"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(30, 268)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(61, 13)
		Me.Label2.TabIndex = 126
		Me.Label2.Text = "Loan Type:"
		'
		'lblCaseStatus2
		'
		Me.lblCaseStatus2.AutoSize = True
		Me.lblCaseStatus2.Location = New System.Drawing.Point(24, 248)
		Me.lblCaseStatus2.Name = "lblCaseStatus2"
		Me.lblCaseStatus2.Size = New System.Drawing.Size(67, 13)
		Me.lblCaseStatus2.TabIndex = 125
		Me.lblCaseStatus2.Text = "Case Status:"
		'
		'lblCaseNumber2
		'
		Me.lblCaseNumber2.AutoSize = True
		Me.lblCaseNumber2.Location = New System.Drawing.Point(17, 228)
		Me.lblCaseNumber2.Name = "lblCaseNumber2"
		Me.lblCaseNumber2.Size = New System.Drawing.Size(74, 13)
		Me.lblCaseNumber2.TabIndex = 124
		Me.lblCaseNumber2.Text = "Case Number:"
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox1.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.blue_line
		Me.PictureBox1.Location = New System.Drawing.Point(17, 215)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(368, 4)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox1.TabIndex = 123
		Me.PictureBox1.TabStop = False
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(17, 196)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(210, 16)
		Me.Label1.TabIndex = 122
		Me.Label1.Text = "Potential Duplicate Information"
		'
		'txtGrantorName1
		'
		Me.txtGrantorName1.AutoSize = True
		Me.txtGrantorName1.Location = New System.Drawing.Point(401, 46)
		Me.txtGrantorName1.Name = "txtGrantorName1"
		Me.txtGrantorName1.Size = New System.Drawing.Size(0, 13)
		Me.txtGrantorName1.TabIndex = 121
		'
		'txtGrantorAddress1
		'
		Me.txtGrantorAddress1.AutoSize = True
		Me.txtGrantorAddress1.Location = New System.Drawing.Point(401, 66)
		Me.txtGrantorAddress1.Name = "txtGrantorAddress1"
		Me.txtGrantorAddress1.Size = New System.Drawing.Size(0, 13)
		Me.txtGrantorAddress1.TabIndex = 120
		'
		'txtAttorneyFileNumber1
		'
		Me.txtAttorneyFileNumber1.AutoSize = True
		Me.txtAttorneyFileNumber1.Location = New System.Drawing.Point(401, 86)
		Me.txtAttorneyFileNumber1.Name = "txtAttorneyFileNumber1"
		Me.txtAttorneyFileNumber1.Size = New System.Drawing.Size(0, 13)
		Me.txtAttorneyFileNumber1.TabIndex = 119
		'
		'txtLoanType1
		'
		Me.txtLoanType1.AutoSize = True
		Me.txtLoanType1.Location = New System.Drawing.Point(97, 86)
		Me.txtLoanType1.Name = "txtLoanType1"
		Me.txtLoanType1.Size = New System.Drawing.Size(0, 13)
		Me.txtLoanType1.TabIndex = 118
		'
		'txtLoanNumber1
		'
		Me.txtLoanNumber1.AutoSize = True
		Me.txtLoanNumber1.Location = New System.Drawing.Point(97, 106)
		Me.txtLoanNumber1.Name = "txtLoanNumber1"
		Me.txtLoanNumber1.Size = New System.Drawing.Size(0, 13)
		Me.txtLoanNumber1.TabIndex = 117
		'
		'txtCaseStatus1
		'
		Me.txtCaseStatus1.AutoSize = True
		Me.txtCaseStatus1.Location = New System.Drawing.Point(97, 66)
		Me.txtCaseStatus1.Name = "txtCaseStatus1"
		Me.txtCaseStatus1.Size = New System.Drawing.Size(0, 13)
		Me.txtCaseStatus1.TabIndex = 116
		'
		'txtCaseNumber1
		'
		Me.txtCaseNumber1.AutoSize = True
		Me.txtCaseNumber1.Location = New System.Drawing.Point(97, 46)
		Me.txtCaseNumber1.Name = "txtCaseNumber1"
		Me.txtCaseNumber1.Size = New System.Drawing.Size(0, 13)
		Me.txtCaseNumber1.TabIndex = 115
		'
		'lblAttorneyFileNumber1
		'
		Me.lblAttorneyFileNumber1.AutoSize = True
		Me.lblAttorneyFileNumber1.Location = New System.Drawing.Point(287, 86)
		Me.lblAttorneyFileNumber1.Name = "lblAttorneyFileNumber1"
		Me.lblAttorneyFileNumber1.Size = New System.Drawing.Size(108, 13)
		Me.lblAttorneyFileNumber1.TabIndex = 114
		Me.lblAttorneyFileNumber1.Text = "Attorney File Number:"
		'
		'lblGrantorAddress1
		'
		Me.lblGrantorAddress1.AutoSize = True
		Me.lblGrantorAddress1.Location = New System.Drawing.Point(309, 66)
		Me.lblGrantorAddress1.Name = "lblGrantorAddress1"
		Me.lblGrantorAddress1.Size = New System.Drawing.Size(86, 13)
		Me.lblGrantorAddress1.TabIndex = 113
		Me.lblGrantorAddress1.Text = "Grantor Address:"
		'
		'lblGrantorName1
		'
		Me.lblGrantorName1.AutoSize = True
		Me.lblGrantorName1.Location = New System.Drawing.Point(319, 46)
		Me.lblGrantorName1.Name = "lblGrantorName1"
		Me.lblGrantorName1.Size = New System.Drawing.Size(76, 13)
		Me.lblGrantorName1.TabIndex = 112
		Me.lblGrantorName1.Text = "Grantor Name:"
		'
		'lblLoanNumber1
		'
		Me.lblLoanNumber1.AutoSize = True
		Me.lblLoanNumber1.Location = New System.Drawing.Point(17, 106)
		Me.lblLoanNumber1.Name = "lblLoanNumber1"
		Me.lblLoanNumber1.Size = New System.Drawing.Size(74, 13)
		Me.lblLoanNumber1.TabIndex = 111
		Me.lblLoanNumber1.Text = "Loan Number:"
		'
		'lblLoanType
		'
		Me.lblLoanType.AutoSize = True
		Me.lblLoanType.Location = New System.Drawing.Point(30, 86)
		Me.lblLoanType.Name = "lblLoanType"
		Me.lblLoanType.Size = New System.Drawing.Size(61, 13)
		Me.lblLoanType.TabIndex = 110
		Me.lblLoanType.Text = "Loan Type:"
		'
		'lblCaseStatus1
		'
		Me.lblCaseStatus1.AutoSize = True
		Me.lblCaseStatus1.Location = New System.Drawing.Point(24, 66)
		Me.lblCaseStatus1.Name = "lblCaseStatus1"
		Me.lblCaseStatus1.Size = New System.Drawing.Size(67, 13)
		Me.lblCaseStatus1.TabIndex = 109
		Me.lblCaseStatus1.Text = "Case Status:"
		'
		'lblCaseNumber1
		'
		Me.lblCaseNumber1.AutoSize = True
		Me.lblCaseNumber1.Location = New System.Drawing.Point(17, 46)
		Me.lblCaseNumber1.Name = "lblCaseNumber1"
		Me.lblCaseNumber1.Size = New System.Drawing.Size(74, 13)
		Me.lblCaseNumber1.TabIndex = 108
		Me.lblCaseNumber1.Text = "Case Number:"
		'
		'PictureBox3
		'
		Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
		Me.PictureBox3.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.blue_line
		Me.PictureBox3.Location = New System.Drawing.Point(17, 33)
		Me.PictureBox3.Name = "PictureBox3"
		Me.PictureBox3.Size = New System.Drawing.Size(368, 4)
		Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox3.TabIndex = 107
		Me.PictureBox3.TabStop = False
		'
		'lblNewCaseInfo
		'
		Me.lblNewCaseInfo.AutoSize = True
		Me.lblNewCaseInfo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNewCaseInfo.Location = New System.Drawing.Point(17, 14)
		Me.lblNewCaseInfo.Name = "lblNewCaseInfo"
		Me.lblNewCaseInfo.Size = New System.Drawing.Size(150, 16)
		Me.lblNewCaseInfo.TabIndex = 0
		Me.lblNewCaseInfo.Text = "New Case Information"
		'
		'ucDuplicateCaseValidation
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.SplitContainer1)
		Me.Name = "ucDuplicateCaseValidation"
		Me.Size = New System.Drawing.Size(1406, 579)
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		Me.SplitContainer1.Panel2.PerformLayout()
		Me.SplitContainer1.ResumeLayout(False)
		CType(Me.fgDuplicates, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents fgDuplicates As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents lblNewCaseInfo As System.Windows.Forms.Label
	Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
	Friend WithEvents lblCaseNumber1 As System.Windows.Forms.Label
	Friend WithEvents lblCaseStatus1 As System.Windows.Forms.Label
	Friend WithEvents lblLoanType As System.Windows.Forms.Label
	Friend WithEvents lblLoanNumber1 As System.Windows.Forms.Label
	Friend WithEvents lblGrantorName1 As System.Windows.Forms.Label
	Friend WithEvents lblGrantorAddress1 As System.Windows.Forms.Label
	Friend WithEvents lblAttorneyFileNumber1 As System.Windows.Forms.Label
	Friend WithEvents txtCaseNumber1 As System.Windows.Forms.Label
	Friend WithEvents txtCaseStatus1 As System.Windows.Forms.Label
	Friend WithEvents txtLoanNumber1 As System.Windows.Forms.Label
	Friend WithEvents txtLoanType1 As System.Windows.Forms.Label
	Friend WithEvents txtAttorneyFileNumber1 As System.Windows.Forms.Label
	Friend WithEvents txtGrantorAddress1 As System.Windows.Forms.Label
	Friend WithEvents txtGrantorName1 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lblCaseNumber2 As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents lblCaseStatus2 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents lblLoanNumber2 As System.Windows.Forms.Label
	Friend WithEvents lblGrantorName2 As System.Windows.Forms.Label
	Friend WithEvents lblGrantorAddress2 As System.Windows.Forms.Label
	Friend WithEvents lblAttorneyFileNumber2 As System.Windows.Forms.Label
	Friend WithEvents txtCaseNumber2 As System.Windows.Forms.Label
	Friend WithEvents txtCaseStatus2 As System.Windows.Forms.Label
	Friend WithEvents txtLoanType2 As System.Windows.Forms.Label
	Friend WithEvents txtLoanNumber2 As System.Windows.Forms.Label
	Friend WithEvents txtGrantorName2 As System.Windows.Forms.Label
	Friend WithEvents txtGrantorAddress2 As System.Windows.Forms.Label
	Friend WithEvents txtAttorneyFileNumber2 As System.Windows.Forms.Label
End Class
