<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseFee
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.pnlFeeDetail = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnOutstanding = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnPaid = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnWaived = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.lblTotalFees = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDueDateCalculator = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDueDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnEffectiveDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnAmount = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnAssessed = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.ChargeCountComboBox = New System.Windows.Forms.ComboBox()
        Me.btnVictim = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnTotalFee = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblVictim = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRemove = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.lblFeeDetail = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlFeeDetail.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFeeDetail
        '
        Me.pnlFeeDetail.BackColor = System.Drawing.Color.Transparent
        Me.pnlFeeDetail.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlFeeDetail.Controls.Add(Me.Panel1)
        Me.pnlFeeDetail.Controls.Add(Me.lblFeeDetail)
        Me.pnlFeeDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFeeDetail.Location = New System.Drawing.Point(3, 3)
        Me.pnlFeeDetail.Name = "pnlFeeDetail"
        Me.pnlFeeDetail.Size = New System.Drawing.Size(385, 655)
        Me.pnlFeeDetail.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnOutstanding, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPaid, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnWaived, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTotalFees, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.btnDueDateCalculator, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.lblAmount, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnDueDate, 2, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.btnEffectiveDate, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAmount, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAssessed, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ChargeCountComboBox, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnVictim, 2, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.btnTotalFee, 2, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.lblVictim, 0, 9)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 71)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 13
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(385, 512)
        Me.TableLayoutPanel2.TabIndex = 142
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(3, 216)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(5)
        Me.Label8.Size = New System.Drawing.Size(108, 28)
        Me.Label8.TabIndex = 150
        Me.Label8.Text = "Outstanding"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(3, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(5)
        Me.Label7.Size = New System.Drawing.Size(51, 28)
        Me.Label7.TabIndex = 149
        Me.Label7.Text = "Paid"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(3, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(5)
        Me.Label2.Size = New System.Drawing.Size(73, 28)
        Me.Label2.TabIndex = 148
        Me.Label2.Text = "Waived"
        '
        'btnOutstanding
        '
        Me.btnOutstanding.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnOutstanding.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOutstanding.ForeColor = System.Drawing.Color.Black
        Me.btnOutstanding.GlowColor = System.Drawing.Color.White
        Me.btnOutstanding.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnOutstanding.Location = New System.Drawing.Point(197, 219)
        Me.btnOutstanding.Name = "btnOutstanding"
        Me.btnOutstanding.Size = New System.Drawing.Size(151, 40)
        Me.btnOutstanding.TabIndex = 147
        Me.btnOutstanding.Tag = ""
        '
        'btnPaid
        '
        Me.btnPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnPaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPaid.ForeColor = System.Drawing.Color.Black
        Me.btnPaid.GlowColor = System.Drawing.Color.White
        Me.btnPaid.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnPaid.Location = New System.Drawing.Point(197, 173)
        Me.btnPaid.Name = "btnPaid"
        Me.btnPaid.Size = New System.Drawing.Size(151, 40)
        Me.btnPaid.TabIndex = 146
        Me.btnPaid.Tag = ""
        '
        'btnWaived
        '
        Me.btnWaived.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnWaived.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWaived.ForeColor = System.Drawing.Color.Black
        Me.btnWaived.GlowColor = System.Drawing.Color.White
        Me.btnWaived.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnWaived.Location = New System.Drawing.Point(197, 127)
        Me.btnWaived.Name = "btnWaived"
        Me.btnWaived.Size = New System.Drawing.Size(151, 40)
        Me.btnWaived.TabIndex = 145
        Me.btnWaived.Tag = ""
        '
        'lblTotalFees
        '
        Me.lblTotalFees.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblTotalFees, 3)
        Me.lblTotalFees.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTotalFees.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalFees.Location = New System.Drawing.Point(3, 480)
        Me.lblTotalFees.Name = "lblTotalFees"
        Me.lblTotalFees.Padding = New System.Windows.Forms.Padding(5)
        Me.lblTotalFees.Size = New System.Drawing.Size(379, 32)
        Me.lblTotalFees.TabIndex = 3
        Me.lblTotalFees.Text = "Total Fees"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(5)
        Me.Label6.Size = New System.Drawing.Size(122, 28)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "Charge Count"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(3, 308)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(5)
        Me.Label5.Size = New System.Drawing.Size(88, 28)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Due Date"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDueDateCalculator
        '
        Me.btnDueDateCalculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDueDateCalculator.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDueDateCalculator.ForeColor = System.Drawing.Color.Black
        Me.btnDueDateCalculator.GlowColor = System.Drawing.Color.White
        Me.btnDueDateCalculator.Image = My.Resources.Calendar_32
        Me.btnDueDateCalculator.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDueDateCalculator.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDueDateCalculator.Location = New System.Drawing.Point(132, 311)
        Me.btnDueDateCalculator.Name = "btnDueDateCalculator"
        Me.btnDueDateCalculator.Size = New System.Drawing.Size(59, 40)
        Me.btnDueDateCalculator.TabIndex = 140
        Me.btnDueDateCalculator.Tag = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(3, 262)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(5)
        Me.Label4.Size = New System.Drawing.Size(123, 28)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Effective Date"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblAmount.Location = New System.Drawing.Point(3, 78)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Padding = New System.Windows.Forms.Padding(5)
        Me.lblAmount.Size = New System.Drawing.Size(75, 28)
        Me.lblAmount.TabIndex = 1
        Me.lblAmount.Text = "Amount"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(3, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(91, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Assessed"
        '
        'btnDueDate
        '
        Me.btnDueDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDueDate.ForeColor = System.Drawing.Color.Black
        Me.btnDueDate.GlowColor = System.Drawing.Color.White
        Me.btnDueDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDueDate.Location = New System.Drawing.Point(197, 311)
        Me.btnDueDate.Name = "btnDueDate"
        Me.btnDueDate.Size = New System.Drawing.Size(151, 40)
        Me.btnDueDate.TabIndex = 138
        Me.btnDueDate.Tag = ""
        '
        'btnEffectiveDate
        '
        Me.btnEffectiveDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnEffectiveDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEffectiveDate.ForeColor = System.Drawing.Color.Black
        Me.btnEffectiveDate.GlowColor = System.Drawing.Color.White
        Me.btnEffectiveDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnEffectiveDate.Location = New System.Drawing.Point(197, 265)
        Me.btnEffectiveDate.Name = "btnEffectiveDate"
        Me.btnEffectiveDate.Size = New System.Drawing.Size(151, 40)
        Me.btnEffectiveDate.TabIndex = 137
        Me.btnEffectiveDate.Tag = ""
        '
        'btnAmount
        '
        Me.btnAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmount.ForeColor = System.Drawing.Color.Black
        Me.btnAmount.GlowColor = System.Drawing.Color.White
        Me.btnAmount.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAmount.Location = New System.Drawing.Point(197, 81)
        Me.btnAmount.Name = "btnAmount"
        Me.btnAmount.Size = New System.Drawing.Size(151, 40)
        Me.btnAmount.TabIndex = 135
        Me.btnAmount.Tag = ""
        '
        'btnAssessed
        '
        Me.btnAssessed.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAssessed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAssessed.ForeColor = System.Drawing.Color.Black
        Me.btnAssessed.GlowColor = System.Drawing.Color.White
        Me.btnAssessed.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAssessed.Location = New System.Drawing.Point(197, 35)
        Me.btnAssessed.Name = "btnAssessed"
        Me.btnAssessed.Size = New System.Drawing.Size(151, 40)
        Me.btnAssessed.TabIndex = 134
        Me.btnAssessed.Tag = ""
        '
        'ChargeCountComboBox
        '
        Me.ChargeCountComboBox.BackColor = System.Drawing.Color.AliceBlue
        Me.ChargeCountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChargeCountComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ChargeCountComboBox.FormattingEnabled = True
        Me.ChargeCountComboBox.Location = New System.Drawing.Point(197, 3)
        Me.ChargeCountComboBox.Name = "ChargeCountComboBox"
        Me.ChargeCountComboBox.Size = New System.Drawing.Size(69, 26)
        Me.ChargeCountComboBox.TabIndex = 142
        '
        'btnVictim
        '
        Me.btnVictim.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnVictim.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVictim.ForeColor = System.Drawing.Color.Black
        Me.btnVictim.GlowColor = System.Drawing.Color.White
        Me.btnVictim.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnVictim.Location = New System.Drawing.Point(197, 357)
        Me.btnVictim.Name = "btnVictim"
        Me.btnVictim.Size = New System.Drawing.Size(151, 40)
        Me.btnVictim.TabIndex = 143
        Me.btnVictim.Tag = ""
        '
        'btnTotalFee
        '
        Me.btnTotalFee.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnTotalFee.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTotalFee.ForeColor = System.Drawing.Color.Black
        Me.btnTotalFee.GlowColor = System.Drawing.Color.White
        Me.btnTotalFee.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnTotalFee.Location = New System.Drawing.Point(197, 423)
        Me.btnTotalFee.Name = "btnTotalFee"
        Me.btnTotalFee.Size = New System.Drawing.Size(151, 40)
        Me.btnTotalFee.TabIndex = 136
        Me.btnTotalFee.Tag = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(3, 420)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(5)
        Me.Label3.Size = New System.Drawing.Size(106, 32)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Total Fee"
        '
        'lblVictim
        '
        Me.lblVictim.AutoSize = True
        Me.lblVictim.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblVictim.Location = New System.Drawing.Point(3, 354)
        Me.lblVictim.Name = "lblVictim"
        Me.lblVictim.Padding = New System.Windows.Forms.Padding(5)
        Me.lblVictim.Size = New System.Drawing.Size(64, 28)
        Me.lblVictim.TabIndex = 144
        Me.lblVictim.Text = "Victim"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnRemove)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 583)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(385, 72)
        Me.Panel1.TabIndex = 143
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.ForeColor = System.Drawing.Color.Black
        Me.btnRemove.GlowColor = System.Drawing.Color.White
        Me.btnRemove.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRemove.Location = New System.Drawing.Point(120, 13)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(151, 40)
        Me.btnRemove.TabIndex = 141
        Me.btnRemove.Tag = ""
        Me.btnRemove.Text = "Remove Fee"
        '
        'lblFeeDetail
        '
        Me.lblFeeDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFeeDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblFeeDetail.Location = New System.Drawing.Point(0, 0)
        Me.lblFeeDetail.Name = "lblFeeDetail"
        Me.lblFeeDetail.Padding = New System.Windows.Forms.Padding(10)
        Me.lblFeeDetail.Size = New System.Drawing.Size(385, 71)
        Me.lblFeeDetail.TabIndex = 139
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.pnlFeeDetail, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(799, 661)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(394, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(404, 655)
        Me.Panel2.TabIndex = 1
        '
        'ucCaseFee
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(799, 661)
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ucCaseFee"
        Me.Size = New System.Drawing.Size(799, 661)
        Me.pnlFeeDetail.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFeeDetail As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnDueDate As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnEffectiveDate As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnTotalFee As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnAmount As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnAssessed As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents lblFeeDetail As System.Windows.Forms.Label
    Private WithEvents btnRemove As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents btnDueDateCalculator As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents ChargeCountComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents btnVictim As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents lblVictim As System.Windows.Forms.Label
    Friend WithEvents lblTotalFees As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents btnOutstanding As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnPaid As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnWaived As FENRIZA.Court.CourtControls.Touch.GlassButton

End Class
