<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucJailBookingDetail
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPartyData = New System.Windows.Forms.TabPage()
        Me.groupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblOtherParties = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.lvOtherParties = New System.Windows.Forms.ListView()
        Me.pName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.partyType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.groupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblPartyPics = New System.Windows.Forms.Label()
        Me.picParty = New System.Windows.Forms.PictureBox()
        Me.lvPartyPhotos = New System.Windows.Forms.ListView()
        Me.ImageType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Extenstion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtMarks = New System.Windows.Forms.TextBox()
        Me.label20 = New System.Windows.Forms.Label()
        Me.txtEyes = New System.Windows.Forms.TextBox()
        Me.label18 = New System.Windows.Forms.Label()
        Me.txtHair = New System.Windows.Forms.TextBox()
        Me.label19 = New System.Windows.Forms.Label()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.label17 = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.label16 = New System.Windows.Forms.Label()
        Me.txtCellPhone = New System.Windows.Forms.TextBox()
        Me.txtWorkPhone = New System.Windows.Forms.TextBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.label14 = New System.Windows.Forms.Label()
        Me.txtHomePhone = New System.Windows.Forms.TextBox()
        Me.label15 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.label12 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label9 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.Charges = New System.Windows.Forms.TabPage()
        Me.lblNoChargesFound = New System.Windows.Forms.Label()
        Me.lvCharges = New System.Windows.Forms.ListView()
        Me.Count = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Statute = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ChargeDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RefNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.WarrantNumber = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabDocuments = New System.Windows.Forms.TabPage()
        Me.groupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblNoDocsFound = New System.Windows.Forms.Label()
        Me.lvDocuments = New System.Windows.Forms.ListView()
        Me.Description = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Ext = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.webBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.picDoc = New System.Windows.Forms.PictureBox()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCustody = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.txtDateTimeIn = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.txtBookingNumber = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.tabPartyData.SuspendLayout()
        Me.groupBox3.SuspendLayout()
        Me.groupBox5.SuspendLayout()
        CType(Me.picParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Charges.SuspendLayout()
        Me.tabDocuments.SuspendLayout()
        Me.groupBox4.SuspendLayout()
        CType(Me.picDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Me.UltraGroupBox1.ContentAreaAppearance = Appearance1
        Me.UltraGroupBox1.Controls.Add(Me.tabControl1)
        Me.UltraGroupBox1.Controls.Add(Me.groupBox2)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance2
        Me.UltraGroupBox1.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(786, 463)
        Me.UltraGroupBox1.TabIndex = 0
        Me.UltraGroupBox1.Text = "Booking Details"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'tabControl1
        '
        Me.tabControl1.Controls.Add(Me.tabPartyData)
        Me.tabControl1.Controls.Add(Me.Charges)
        Me.tabControl1.Controls.Add(Me.tabDocuments)
        Me.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl1.Location = New System.Drawing.Point(3, 80)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(780, 380)
        Me.tabControl1.TabIndex = 5
        '
        'tabPartyData
        '
        Me.tabPartyData.AutoScroll = True
        Me.tabPartyData.BackColor = System.Drawing.Color.AliceBlue
        Me.tabPartyData.Controls.Add(Me.groupBox3)
        Me.tabPartyData.Location = New System.Drawing.Point(4, 22)
        Me.tabPartyData.Name = "tabPartyData"
        Me.tabPartyData.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPartyData.Size = New System.Drawing.Size(772, 354)
        Me.tabPartyData.TabIndex = 0
        Me.tabPartyData.Text = "Party Info"
        '
        'groupBox3
        '
        Me.groupBox3.BackColor = System.Drawing.Color.AliceBlue
        Me.groupBox3.Controls.Add(Me.lblOtherParties)
        Me.groupBox3.Controls.Add(Me.label2)
        Me.groupBox3.Controls.Add(Me.lvOtherParties)
        Me.groupBox3.Controls.Add(Me.groupBox5)
        Me.groupBox3.Controls.Add(Me.txtMarks)
        Me.groupBox3.Controls.Add(Me.label20)
        Me.groupBox3.Controls.Add(Me.txtEyes)
        Me.groupBox3.Controls.Add(Me.label18)
        Me.groupBox3.Controls.Add(Me.txtHair)
        Me.groupBox3.Controls.Add(Me.label19)
        Me.groupBox3.Controls.Add(Me.txtWeight)
        Me.groupBox3.Controls.Add(Me.label17)
        Me.groupBox3.Controls.Add(Me.txtHeight)
        Me.groupBox3.Controls.Add(Me.label16)
        Me.groupBox3.Controls.Add(Me.txtCellPhone)
        Me.groupBox3.Controls.Add(Me.txtWorkPhone)
        Me.groupBox3.Controls.Add(Me.label13)
        Me.groupBox3.Controls.Add(Me.label14)
        Me.groupBox3.Controls.Add(Me.txtHomePhone)
        Me.groupBox3.Controls.Add(Me.label15)
        Me.groupBox3.Controls.Add(Me.txtZip)
        Me.groupBox3.Controls.Add(Me.txtState)
        Me.groupBox3.Controls.Add(Me.txtCity)
        Me.groupBox3.Controls.Add(Me.txtAddress2)
        Me.groupBox3.Controls.Add(Me.label12)
        Me.groupBox3.Controls.Add(Me.label11)
        Me.groupBox3.Controls.Add(Me.label10)
        Me.groupBox3.Controls.Add(Me.label9)
        Me.groupBox3.Controls.Add(Me.txtAddress1)
        Me.groupBox3.Controls.Add(Me.label8)
        Me.groupBox3.Controls.Add(Me.txtLastName)
        Me.groupBox3.Controls.Add(Me.txtMiddleName)
        Me.groupBox3.Controls.Add(Me.label7)
        Me.groupBox3.Controls.Add(Me.label6)
        Me.groupBox3.Controls.Add(Me.txtFirstName)
        Me.groupBox3.Controls.Add(Me.label5)
        Me.groupBox3.Location = New System.Drawing.Point(3, 3)
        Me.groupBox3.Name = "groupBox3"
        Me.groupBox3.Size = New System.Drawing.Size(764, 347)
        Me.groupBox3.TabIndex = 1
        Me.groupBox3.TabStop = False
        '
        'lblOtherParties
        '
        Me.lblOtherParties.AutoSize = True
        Me.lblOtherParties.BackColor = System.Drawing.SystemColors.Window
        Me.lblOtherParties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtherParties.ForeColor = System.Drawing.Color.Red
        Me.lblOtherParties.Location = New System.Drawing.Point(159, 293)
        Me.lblOtherParties.Name = "lblOtherParties"
        Me.lblOtherParties.Size = New System.Drawing.Size(217, 13)
        Me.lblOtherParties.TabIndex = 40
        Me.lblOtherParties.Text = "NO OTHER PARTIES WERE FOUND"
        Me.lblOtherParties.Visible = False
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(40, 250)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(71, 13)
        Me.label2.TabIndex = 39
        Me.label2.Text = "Other Parties:"
        '
        'lvOtherParties
        '
        Me.lvOtherParties.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.pName, Me.partyType})
        Me.lvOtherParties.Location = New System.Drawing.Point(114, 250)
        Me.lvOtherParties.Name = "lvOtherParties"
        Me.lvOtherParties.Size = New System.Drawing.Size(303, 79)
        Me.lvOtherParties.TabIndex = 38
        Me.lvOtherParties.UseCompatibleStateImageBehavior = False
        Me.lvOtherParties.View = System.Windows.Forms.View.Details
        '
        'pName
        '
        Me.pName.Text = "Name"
        Me.pName.Width = 162
        '
        'partyType
        '
        Me.partyType.Text = "Party Type"
        Me.partyType.Width = 90
        '
        'groupBox5
        '
        Me.groupBox5.Controls.Add(Me.lblPartyPics)
        Me.groupBox5.Controls.Add(Me.picParty)
        Me.groupBox5.Controls.Add(Me.lvPartyPhotos)
        Me.groupBox5.Location = New System.Drawing.Point(487, 19)
        Me.groupBox5.Name = "groupBox5"
        Me.groupBox5.Size = New System.Drawing.Size(213, 242)
        Me.groupBox5.TabIndex = 37
        Me.groupBox5.TabStop = False
        Me.groupBox5.Text = "Party Images"
        '
        'lblPartyPics
        '
        Me.lblPartyPics.AutoSize = True
        Me.lblPartyPics.BackColor = System.Drawing.SystemColors.Window
        Me.lblPartyPics.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartyPics.ForeColor = System.Drawing.Color.Red
        Me.lblPartyPics.Location = New System.Drawing.Point(34, 55)
        Me.lblPartyPics.Name = "lblPartyPics"
        Me.lblPartyPics.Size = New System.Drawing.Size(145, 13)
        Me.lblPartyPics.TabIndex = 36
        Me.lblPartyPics.Text = "NO PICS WERE FOUND"
        Me.lblPartyPics.Visible = False
        '
        'picParty
        '
        Me.picParty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picParty.Location = New System.Drawing.Point(37, 136)
        Me.picParty.Name = "picParty"
        Me.picParty.Size = New System.Drawing.Size(140, 96)
        Me.picParty.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picParty.TabIndex = 35
        Me.picParty.TabStop = False
        '
        'lvPartyPhotos
        '
        Me.lvPartyPhotos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ImageType, Me.Extenstion})
        Me.lvPartyPhotos.FullRowSelect = True
        Me.lvPartyPhotos.HideSelection = False
        Me.lvPartyPhotos.Location = New System.Drawing.Point(17, 25)
        Me.lvPartyPhotos.MultiSelect = False
        Me.lvPartyPhotos.Name = "lvPartyPhotos"
        Me.lvPartyPhotos.Size = New System.Drawing.Size(190, 97)
        Me.lvPartyPhotos.TabIndex = 34
        Me.lvPartyPhotos.UseCompatibleStateImageBehavior = False
        Me.lvPartyPhotos.View = System.Windows.Forms.View.Details
        '
        'ImageType
        '
        Me.ImageType.Text = "Type"
        Me.ImageType.Width = 125
        '
        'Extenstion
        '
        Me.Extenstion.Text = "Ext"
        Me.Extenstion.Width = 39
        '
        'txtMarks
        '
        Me.txtMarks.Location = New System.Drawing.Point(317, 215)
        Me.txtMarks.Name = "txtMarks"
        Me.txtMarks.Size = New System.Drawing.Size(100, 20)
        Me.txtMarks.TabIndex = 33
        '
        'label20
        '
        Me.label20.AutoSize = True
        Me.label20.Location = New System.Drawing.Point(275, 218)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(39, 13)
        Me.label20.TabIndex = 32
        Me.label20.Text = "Marks:"
        '
        'txtEyes
        '
        Me.txtEyes.Location = New System.Drawing.Point(317, 189)
        Me.txtEyes.Name = "txtEyes"
        Me.txtEyes.Size = New System.Drawing.Size(100, 20)
        Me.txtEyes.TabIndex = 31
        '
        'label18
        '
        Me.label18.AutoSize = True
        Me.label18.Location = New System.Drawing.Point(281, 192)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(33, 13)
        Me.label18.TabIndex = 30
        Me.label18.Text = "Eyes:"
        '
        'txtHair
        '
        Me.txtHair.Location = New System.Drawing.Point(317, 163)
        Me.txtHair.Name = "txtHair"
        Me.txtHair.Size = New System.Drawing.Size(100, 20)
        Me.txtHair.TabIndex = 29
        '
        'label19
        '
        Me.label19.AutoSize = True
        Me.label19.Location = New System.Drawing.Point(285, 166)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(29, 13)
        Me.label19.TabIndex = 28
        Me.label19.Text = "Hair:"
        '
        'txtWeight
        '
        Me.txtWeight.Location = New System.Drawing.Point(114, 211)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(100, 20)
        Me.txtWeight.TabIndex = 27
        '
        'label17
        '
        Me.label17.AutoSize = True
        Me.label17.Location = New System.Drawing.Point(67, 214)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(44, 13)
        Me.label17.TabIndex = 26
        Me.label17.Text = "Weight:"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(114, 187)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtHeight.TabIndex = 25
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Location = New System.Drawing.Point(70, 190)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(41, 13)
        Me.label16.TabIndex = 24
        Me.label16.Text = "Height:"
        '
        'txtCellPhone
        '
        Me.txtCellPhone.Location = New System.Drawing.Point(114, 153)
        Me.txtCellPhone.Name = "txtCellPhone"
        Me.txtCellPhone.Size = New System.Drawing.Size(100, 20)
        Me.txtCellPhone.TabIndex = 23
        '
        'txtWorkPhone
        '
        Me.txtWorkPhone.Location = New System.Drawing.Point(114, 128)
        Me.txtWorkPhone.Name = "txtWorkPhone"
        Me.txtWorkPhone.Size = New System.Drawing.Size(100, 20)
        Me.txtWorkPhone.TabIndex = 22
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(50, 156)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(61, 13)
        Me.label13.TabIndex = 21
        Me.label13.Text = "Cell Phone:"
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(41, 131)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(70, 13)
        Me.label14.TabIndex = 20
        Me.label14.Text = "Work Phone:"
        '
        'txtHomePhone
        '
        Me.txtHomePhone.Location = New System.Drawing.Point(114, 105)
        Me.txtHomePhone.Name = "txtHomePhone"
        Me.txtHomePhone.Size = New System.Drawing.Size(100, 20)
        Me.txtHomePhone.TabIndex = 19
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(39, 108)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(72, 13)
        Me.label15.TabIndex = 18
        Me.label15.Text = "Home Phone:"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(317, 131)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(83, 20)
        Me.txtZip.TabIndex = 17
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(317, 105)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(45, 20)
        Me.txtState.TabIndex = 16
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(317, 80)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(152, 20)
        Me.txtCity.TabIndex = 15
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(317, 55)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(83, 20)
        Me.txtAddress2.TabIndex = 14
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(289, 133)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(25, 13)
        Me.label12.TabIndex = 13
        Me.label12.Text = "Zip:"
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(279, 108)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(35, 13)
        Me.label11.TabIndex = 12
        Me.label11.Text = "State:"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(287, 83)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(27, 13)
        Me.label10.TabIndex = 11
        Me.label10.Text = "City:"
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(257, 60)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(57, 13)
        Me.label9.TabIndex = 10
        Me.label9.Text = "Address 2:"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(317, 31)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(152, 20)
        Me.txtAddress1.TabIndex = 9
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(260, 34)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(54, 13)
        Me.label8.TabIndex = 8
        Me.label8.Text = "Address1:"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(114, 75)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(100, 20)
        Me.txtLastName.TabIndex = 7
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Location = New System.Drawing.Point(114, 51)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(100, 20)
        Me.txtMiddleName.TabIndex = 6
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(50, 77)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(61, 13)
        Me.label7.TabIndex = 5
        Me.label7.Text = "Last Name:"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(39, 53)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(72, 13)
        Me.label6.TabIndex = 4
        Me.label6.Text = "Middle Name:"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(114, 28)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstName.TabIndex = 3
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(51, 31)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(60, 13)
        Me.label5.TabIndex = 2
        Me.label5.Text = "First Name:"
        '
        'Charges
        '
        Me.Charges.BackColor = System.Drawing.Color.AliceBlue
        Me.Charges.Controls.Add(Me.lblNoChargesFound)
        Me.Charges.Controls.Add(Me.lvCharges)
        Me.Charges.Location = New System.Drawing.Point(4, 22)
        Me.Charges.Name = "Charges"
        Me.Charges.Size = New System.Drawing.Size(635, 280)
        Me.Charges.TabIndex = 2
        Me.Charges.Text = "Charges"
        '
        'lblNoChargesFound
        '
        Me.lblNoChargesFound.AutoSize = True
        Me.lblNoChargesFound.BackColor = System.Drawing.SystemColors.Window
        Me.lblNoChargesFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoChargesFound.ForeColor = System.Drawing.Color.Red
        Me.lblNoChargesFound.Location = New System.Drawing.Point(155, 105)
        Me.lblNoChargesFound.Name = "lblNoChargesFound"
        Me.lblNoChargesFound.Size = New System.Drawing.Size(176, 13)
        Me.lblNoChargesFound.TabIndex = 4
        Me.lblNoChargesFound.Text = "NO CHARGES WERE FOUND"
        Me.lblNoChargesFound.Visible = False
        '
        'lvCharges
        '
        Me.lvCharges.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Count, Me.Statute, Me.ChargeDescription, Me.RefNumber, Me.WarrantNumber})
        Me.lvCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvCharges.FullRowSelect = True
        Me.lvCharges.HideSelection = False
        Me.lvCharges.Location = New System.Drawing.Point(0, 0)
        Me.lvCharges.MultiSelect = False
        Me.lvCharges.Name = "lvCharges"
        Me.lvCharges.Size = New System.Drawing.Size(635, 280)
        Me.lvCharges.TabIndex = 1
        Me.lvCharges.UseCompatibleStateImageBehavior = False
        Me.lvCharges.View = System.Windows.Forms.View.Details
        '
        'Count
        '
        Me.Count.Text = "Count"
        Me.Count.Width = 59
        '
        'Statute
        '
        Me.Statute.Text = "Statute"
        Me.Statute.Width = 109
        '
        'ChargeDescription
        '
        Me.ChargeDescription.Text = "Description"
        Me.ChargeDescription.Width = 192
        '
        'RefNumber
        '
        Me.RefNumber.Text = "RefNumber"
        Me.RefNumber.Width = 155
        '
        'WarrantNumber
        '
        Me.WarrantNumber.Text = "WarrantNumber"
        Me.WarrantNumber.Width = 110
        '
        'tabDocuments
        '
        Me.tabDocuments.Controls.Add(Me.groupBox4)
        Me.tabDocuments.Location = New System.Drawing.Point(4, 22)
        Me.tabDocuments.Name = "tabDocuments"
        Me.tabDocuments.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDocuments.Size = New System.Drawing.Size(800, 377)
        Me.tabDocuments.TabIndex = 1
        Me.tabDocuments.Text = "Documents"
        Me.tabDocuments.UseVisualStyleBackColor = True
        '
        'groupBox4
        '
        Me.groupBox4.BackColor = System.Drawing.Color.AliceBlue
        Me.groupBox4.Controls.Add(Me.lblNoDocsFound)
        Me.groupBox4.Controls.Add(Me.lvDocuments)
        Me.groupBox4.Controls.Add(Me.webBrowser1)
        Me.groupBox4.Controls.Add(Me.picDoc)
        Me.groupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupBox4.Location = New System.Drawing.Point(3, 3)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Size = New System.Drawing.Size(794, 371)
        Me.groupBox4.TabIndex = 2
        Me.groupBox4.TabStop = False
        '
        'lblNoDocsFound
        '
        Me.lblNoDocsFound.AutoSize = True
        Me.lblNoDocsFound.BackColor = System.Drawing.SystemColors.Window
        Me.lblNoDocsFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoDocsFound.ForeColor = System.Drawing.Color.Red
        Me.lblNoDocsFound.Location = New System.Drawing.Point(47, 112)
        Me.lblNoDocsFound.Name = "lblNoDocsFound"
        Me.lblNoDocsFound.Size = New System.Drawing.Size(151, 13)
        Me.lblNoDocsFound.TabIndex = 4
        Me.lblNoDocsFound.Text = "NO DOCS WERE FOUND"
        Me.lblNoDocsFound.Visible = False
        '
        'lvDocuments
        '
        Me.lvDocuments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvDocuments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Description, Me.Ext})
        Me.lvDocuments.FullRowSelect = True
        Me.lvDocuments.HideSelection = False
        Me.lvDocuments.Location = New System.Drawing.Point(15, 19)
        Me.lvDocuments.MultiSelect = False
        Me.lvDocuments.Name = "lvDocuments"
        Me.lvDocuments.Size = New System.Drawing.Size(192, 336)
        Me.lvDocuments.TabIndex = 0
        Me.lvDocuments.UseCompatibleStateImageBehavior = False
        Me.lvDocuments.View = System.Windows.Forms.View.Details
        '
        'Description
        '
        Me.Description.Text = "Description"
        Me.Description.Width = 135
        '
        'Ext
        '
        Me.Ext.Text = "Ext"
        Me.Ext.Width = 36
        '
        'webBrowser1
        '
        Me.webBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.webBrowser1.Location = New System.Drawing.Point(225, 19)
        Me.webBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webBrowser1.Name = "webBrowser1"
        Me.webBrowser1.Size = New System.Drawing.Size(554, 336)
        Me.webBrowser1.TabIndex = 5
        '
        'picDoc
        '
        Me.picDoc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDoc.Location = New System.Drawing.Point(225, 19)
        Me.picDoc.Name = "picDoc"
        Me.picDoc.Size = New System.Drawing.Size(554, 336)
        Me.picDoc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDoc.TabIndex = 1
        Me.picDoc.TabStop = False
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.txtCustody)
        Me.groupBox2.Controls.Add(Me.label3)
        Me.groupBox2.Controls.Add(Me.txtDateTimeIn)
        Me.groupBox2.Controls.Add(Me.label4)
        Me.groupBox2.Controls.Add(Me.txtBookingNumber)
        Me.groupBox2.Controls.Add(Me.label1)
        Me.groupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.groupBox2.Location = New System.Drawing.Point(3, 21)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(780, 59)
        Me.groupBox2.TabIndex = 4
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Incident Info"
        '
        'txtCustody
        '
        Me.txtCustody.Location = New System.Drawing.Point(528, 26)
        Me.txtCustody.Name = "txtCustody"
        Me.txtCustody.Size = New System.Drawing.Size(84, 20)
        Me.txtCustody.TabIndex = 7
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(468, 29)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(48, 13)
        Me.label3.TabIndex = 6
        Me.label3.Text = "Custody:"
        '
        'txtDateTimeIn
        '
        Me.txtDateTimeIn.Location = New System.Drawing.Point(314, 26)
        Me.txtDateTimeIn.Name = "txtDateTimeIn"
        Me.txtDateTimeIn.Size = New System.Drawing.Size(126, 20)
        Me.txtDateTimeIn.TabIndex = 5
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(229, 29)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(73, 13)
        Me.label4.TabIndex = 4
        Me.label4.Text = "Date/Time In:"
        '
        'txtBookingNumber
        '
        Me.txtBookingNumber.Location = New System.Drawing.Point(114, 26)
        Me.txtBookingNumber.Name = "txtBookingNumber"
        Me.txtBookingNumber.Size = New System.Drawing.Size(84, 20)
        Me.txtBookingNumber.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(19, 29)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(89, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Booking Number:"
        '
        'ucJailBookingDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "ucJailBookingDetail"
        Me.Size = New System.Drawing.Size(786, 463)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.tabControl1.ResumeLayout(False)
        Me.tabPartyData.ResumeLayout(False)
        Me.groupBox3.ResumeLayout(False)
        Me.groupBox3.PerformLayout()
        Me.groupBox5.ResumeLayout(False)
        Me.groupBox5.PerformLayout()
        CType(Me.picParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Charges.ResumeLayout(False)
        Me.Charges.PerformLayout()
        Me.tabDocuments.ResumeLayout(False)
        Me.groupBox4.ResumeLayout(False)
        Me.groupBox4.PerformLayout()
        CType(Me.picDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents tabControl1 As System.Windows.Forms.TabControl
    Private WithEvents tabPartyData As System.Windows.Forms.TabPage
    Private WithEvents groupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents lblOtherParties As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents lvOtherParties As System.Windows.Forms.ListView
    Private WithEvents pName As System.Windows.Forms.ColumnHeader
    Private WithEvents partyType As System.Windows.Forms.ColumnHeader
    Private WithEvents groupBox5 As System.Windows.Forms.GroupBox
    Private WithEvents lblPartyPics As System.Windows.Forms.Label
    Private WithEvents picParty As System.Windows.Forms.PictureBox
    Private WithEvents lvPartyPhotos As System.Windows.Forms.ListView
    Private WithEvents ImageType As System.Windows.Forms.ColumnHeader
    Private WithEvents Extenstion As System.Windows.Forms.ColumnHeader
    Private WithEvents txtMarks As System.Windows.Forms.TextBox
    Private WithEvents label20 As System.Windows.Forms.Label
    Private WithEvents txtEyes As System.Windows.Forms.TextBox
    Private WithEvents label18 As System.Windows.Forms.Label
    Private WithEvents txtHair As System.Windows.Forms.TextBox
    Private WithEvents label19 As System.Windows.Forms.Label
    Private WithEvents txtWeight As System.Windows.Forms.TextBox
    Private WithEvents label17 As System.Windows.Forms.Label
    Private WithEvents txtHeight As System.Windows.Forms.TextBox
    Private WithEvents label16 As System.Windows.Forms.Label
    Private WithEvents txtCellPhone As System.Windows.Forms.TextBox
    Private WithEvents txtWorkPhone As System.Windows.Forms.TextBox
    Private WithEvents label13 As System.Windows.Forms.Label
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents txtHomePhone As System.Windows.Forms.TextBox
    Private WithEvents label15 As System.Windows.Forms.Label
    Private WithEvents txtZip As System.Windows.Forms.TextBox
    Private WithEvents txtState As System.Windows.Forms.TextBox
    Private WithEvents txtCity As System.Windows.Forms.TextBox
    Private WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Private WithEvents label12 As System.Windows.Forms.Label
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents txtLastName As System.Windows.Forms.TextBox
    Private WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents txtFirstName As System.Windows.Forms.TextBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents Charges As System.Windows.Forms.TabPage
    Private WithEvents lblNoChargesFound As System.Windows.Forms.Label
    Private WithEvents lvCharges As System.Windows.Forms.ListView
    Private WithEvents Count As System.Windows.Forms.ColumnHeader
    Private WithEvents Statute As System.Windows.Forms.ColumnHeader
    Private WithEvents ChargeDescription As System.Windows.Forms.ColumnHeader
    Private WithEvents RefNumber As System.Windows.Forms.ColumnHeader
    Private WithEvents WarrantNumber As System.Windows.Forms.ColumnHeader
    Private WithEvents tabDocuments As System.Windows.Forms.TabPage
    Private WithEvents groupBox4 As System.Windows.Forms.GroupBox
    Private WithEvents lblNoDocsFound As System.Windows.Forms.Label
    Private WithEvents lvDocuments As System.Windows.Forms.ListView
    Private WithEvents Description As System.Windows.Forms.ColumnHeader
    Private WithEvents Ext As System.Windows.Forms.ColumnHeader
    Private WithEvents webBrowser1 As System.Windows.Forms.WebBrowser
    Private WithEvents picDoc As System.Windows.Forms.PictureBox
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents txtCustody As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents txtDateTimeIn As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents txtBookingNumber As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label

End Class
