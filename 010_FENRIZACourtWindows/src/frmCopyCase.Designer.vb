<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyCase))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Case Information", 0)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Parties", 0)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Charges", 0)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Dockets", 0)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Bonds", 0)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Warrants", 0)
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.cboCourtType = New System.Windows.Forms.ComboBox()
        Me.cboJudge = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.images = New System.Windows.Forms.ImageList(Me.components)
        Me.lblCaseType = New System.Windows.Forms.Label()
        Me.cboCaseType = New System.Windows.Forms.ComboBox()
        Me.lblBranch = New System.Windows.Forms.Label()
        Me.cboBranch = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.SuppressAutoDocketsCheckBox = New System.Windows.Forms.CheckBox()
        Me.ugbDockets2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lvCopy = New System.Windows.Forms.ListView()
        Me.colItem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkDockets = New System.Windows.Forms.CheckBox()
        Me.ugbCharges2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkCharges = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ugbParties = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.fgParties = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkParties = New System.Windows.Forms.CheckBox()
        Me.ugbBonds = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.fgBonds = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkBonds = New System.Windows.Forms.CheckBox()
        Me.ugbWarrants = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.fgWarrants = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkWarrants = New System.Windows.Forms.CheckBox()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ugbDockets2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDockets2.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbCharges2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCharges2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.ugbParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParties.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.fgParties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbBonds.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.fgBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbWarrants, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbWarrants.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.fgWarrants, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboCourtType
        '
        Me.cboCourtType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCourtType.FormattingEnabled = True
        Me.cboCourtType.Location = New System.Drawing.Point(80, 4)
        Me.cboCourtType.Name = "cboCourtType"
        Me.cboCourtType.Size = New System.Drawing.Size(123, 28)
        Me.cboCourtType.TabIndex = 0
        '
        'cboJudge
        '
        Me.cboJudge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJudge.FormattingEnabled = True
        Me.cboJudge.Location = New System.Drawing.Point(399, 4)
        Me.cboJudge.Name = "cboJudge"
        Me.cboJudge.Size = New System.Drawing.Size(195, 28)
        Me.cboJudge.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Court Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(354, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Judge:"
        '
        'images
        '
        Me.images.ImageStream = CType(resources.GetObject("images.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.images.TransparentColor = System.Drawing.Color.Transparent
        Me.images.Images.SetKeyName(0, "waiting.ico")
        Me.images.Images.SetKeyName(1, "transfer.ico")
        Me.images.Images.SetKeyName(2, "complete.ico")
        '
        'lblCaseType
        '
        Me.lblCaseType.AutoSize = True
        Me.lblCaseType.Location = New System.Drawing.Point(209, 7)
        Me.lblCaseType.Name = "lblCaseType"
        Me.lblCaseType.Size = New System.Drawing.Size(88, 20)
        Me.lblCaseType.TabIndex = 38
        Me.lblCaseType.Text = "Case Type:"
        Me.lblCaseType.Visible = False
        '
        'cboCaseType
        '
        Me.cboCaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCaseType.FormattingEnabled = True
        Me.cboCaseType.Location = New System.Drawing.Point(276, 4)
        Me.cboCaseType.Name = "cboCaseType"
        Me.cboCaseType.Size = New System.Drawing.Size(72, 28)
        Me.cboCaseType.TabIndex = 1
        Me.cboCaseType.Visible = False
        '
        'lblBranch
        '
        Me.lblBranch.AutoSize = True
        Me.lblBranch.Location = New System.Drawing.Point(33, 30)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(60, 20)
        Me.lblBranch.TabIndex = 40
        Me.lblBranch.Text = "Branch"
        '
        'cboBranch
        '
        Me.cboBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBranch.FormattingEnabled = True
        Me.cboBranch.Location = New System.Drawing.Point(80, 27)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Size = New System.Drawing.Size(123, 28)
        Me.cboBranch.TabIndex = 41
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(15, 54)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(611, 603)
        Me.TabControl1.TabIndex = 45
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.AliceBlue
        Me.TabPage1.Controls.Add(Me.btnCancel)
        Me.TabPage1.Controls.Add(Me.btnOk)
        Me.TabPage1.Controls.Add(Me.SuppressAutoDocketsCheckBox)
        Me.TabPage1.Controls.Add(Me.ugbDockets2)
        Me.TabPage1.Controls.Add(Me.UltraGroupBox1)
        Me.TabPage1.Controls.Add(Me.ugbCharges2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(603, 570)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Charges/Dockets"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.Location = New System.Drawing.Point(500, 527)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 42
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOk.Location = New System.Drawing.Point(419, 527)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 28)
        Me.btnOk.TabIndex = 41
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'SuppressAutoDocketsCheckBox
        '
        Me.SuppressAutoDocketsCheckBox.AutoSize = True
        Me.SuppressAutoDocketsCheckBox.Location = New System.Drawing.Point(392, 399)
        Me.SuppressAutoDocketsCheckBox.Name = "SuppressAutoDocketsCheckBox"
        Me.SuppressAutoDocketsCheckBox.Size = New System.Drawing.Size(205, 24)
        Me.SuppressAutoDocketsCheckBox.TabIndex = 40
        Me.SuppressAutoDocketsCheckBox.Text = "Suppress Auto-Dockets"
        Me.SuppressAutoDocketsCheckBox.UseVisualStyleBackColor = True
        '
        'ugbDockets2
        '
        Me.ugbDockets2.Controls.Add(Me.lvCopy)
        Me.ugbDockets2.Controls.Add(Me.pb)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Appearance1.Image = My.Resources.Resources.Configuration_16
        Me.ugbDockets2.HeaderAppearance = Appearance1
        Me.ugbDockets2.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbDockets2.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbDockets2.Location = New System.Drawing.Point(12, 343)
        Me.ugbDockets2.Name = "ugbDockets2"
        Me.ugbDockets2.Size = New System.Drawing.Size(332, 210)
        Me.ugbDockets2.TabIndex = 6
        Me.ugbDockets2.Text = "Progress"
        Me.ugbDockets2.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'lvCopy
        '
        Me.lvCopy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItem})
        Me.lvCopy.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvCopy.GridLines = True
        Me.lvCopy.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvCopy.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        Me.lvCopy.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6})
        Me.lvCopy.LargeImageList = Me.images
        Me.lvCopy.Location = New System.Drawing.Point(3, 28)
        Me.lvCopy.MultiSelect = False
        Me.lvCopy.Name = "lvCopy"
        Me.lvCopy.Size = New System.Drawing.Size(326, 164)
        Me.lvCopy.SmallImageList = Me.images
        Me.lvCopy.TabIndex = 6
        Me.lvCopy.UseCompatibleStateImageBehavior = False
        Me.lvCopy.View = System.Windows.Forms.View.Details
        '
        'colItem
        '
        Me.colItem.Text = "Item"
        Me.colItem.Width = 255
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.Panel2)
        Me.UltraGroupBox1.Controls.Add(Me.chkDockets)
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance2
        Me.UltraGroupBox1.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.UltraGroupBox1.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(9, 174)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(582, 162)
        Me.UltraGroupBox1.TabIndex = 5
        Me.UltraGroupBox1.Text = "        Dockets"
        Me.UltraGroupBox1.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.fgDockets)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(576, 131)
        Me.Panel2.TabIndex = 0
        '
        'fgDockets
        '
        Me.fgDockets.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDockets.AutoGenerateColumns = False
        Me.fgDockets.BorderStyle = CType(1, C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum)
        Me.fgDockets.ColumnInfo = resources.GetString("fgDockets.ColumnInfo")
        Me.fgDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDockets.Enabled = False
        Me.fgDockets.ExtendLastCol = True
        Me.fgDockets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgDockets.Location = New System.Drawing.Point(0, 0)
        Me.fgDockets.Name = "fgDockets"
        Me.fgDockets.Rows.DefaultSize = 25
        Me.fgDockets.Size = New System.Drawing.Size(576, 131)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 9
        '
        'chkDockets
        '
        Me.chkDockets.AutoSize = True
        Me.chkDockets.Checked = True
        Me.chkDockets.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDockets.Location = New System.Drawing.Point(15, 4)
        Me.chkDockets.Name = "chkDockets"
        Me.chkDockets.Size = New System.Drawing.Size(22, 21)
        Me.chkDockets.TabIndex = 10
        Me.chkDockets.UseVisualStyleBackColor = True
        '
        'ugbCharges2
        '
        Me.ugbCharges2.Controls.Add(Me.Panel1)
        Me.ugbCharges2.Controls.Add(Me.chkCharges)
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbCharges2.HeaderAppearance = Appearance3
        Me.ugbCharges2.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCharges2.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbCharges2.Location = New System.Drawing.Point(6, 6)
        Me.ugbCharges2.Name = "ugbCharges2"
        Me.ugbCharges2.Size = New System.Drawing.Size(584, 162)
        Me.ugbCharges2.TabIndex = 4
        Me.ugbCharges2.Text = "        Charges"
        Me.ugbCharges2.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgCharges)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(578, 131)
        Me.Panel1.TabIndex = 0
        '
        'fgCharges
        '
        Me.fgCharges.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCharges.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCharges.BorderStyle = CType(1, C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum)
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.Enabled = False
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.DefaultSize = 25
        Me.fgCharges.Size = New System.Drawing.Size(578, 131)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 9
        '
        'chkCharges
        '
        Me.chkCharges.AutoSize = True
        Me.chkCharges.Checked = True
        Me.chkCharges.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCharges.Location = New System.Drawing.Point(15, 4)
        Me.chkCharges.Name = "chkCharges"
        Me.chkCharges.Size = New System.Drawing.Size(22, 21)
        Me.chkCharges.TabIndex = 10
        Me.chkCharges.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ugbParties)
        Me.TabPage2.Controls.Add(Me.ugbBonds)
        Me.TabPage2.Controls.Add(Me.ugbWarrants)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(603, 598)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Parties/Bonds/Warrants"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ugbParties
        '
        Me.ugbParties.Controls.Add(Me.Panel3)
        Me.ugbParties.Controls.Add(Me.chkParties)
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Me.ugbParties.HeaderAppearance = Appearance4
        Me.ugbParties.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbParties.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbParties.Location = New System.Drawing.Point(11, 9)
        Me.ugbParties.Name = "ugbParties"
        Me.ugbParties.Size = New System.Drawing.Size(582, 155)
        Me.ugbParties.TabIndex = 47
        Me.ugbParties.Text = "        Parties"
        Me.ugbParties.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.fgParties)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 28)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(576, 124)
        Me.Panel3.TabIndex = 0
        '
        'fgParties
        '
        Me.fgParties.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgParties.AutoGenerateColumns = False
        Me.fgParties.BorderStyle = CType(1, C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum)
        Me.fgParties.ColumnInfo = resources.GetString("fgParties.ColumnInfo")
        Me.fgParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgParties.Enabled = False
        Me.fgParties.ExtendLastCol = True
        Me.fgParties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgParties.Location = New System.Drawing.Point(0, 0)
        Me.fgParties.Name = "fgParties"
        Me.fgParties.Rows.DefaultSize = 25
        Me.fgParties.Size = New System.Drawing.Size(576, 124)
        Me.fgParties.StyleInfo = resources.GetString("fgParties.StyleInfo")
        Me.fgParties.TabIndex = 9
        '
        'chkParties
        '
        Me.chkParties.AutoSize = True
        Me.chkParties.Checked = True
        Me.chkParties.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkParties.Location = New System.Drawing.Point(15, 4)
        Me.chkParties.Name = "chkParties"
        Me.chkParties.Size = New System.Drawing.Size(22, 21)
        Me.chkParties.TabIndex = 10
        Me.chkParties.UseVisualStyleBackColor = True
        '
        'ugbBonds
        '
        Me.ugbBonds.Controls.Add(Me.Panel4)
        Me.ugbBonds.Controls.Add(Me.chkBonds)
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Me.ugbBonds.HeaderAppearance = Appearance5
        Me.ugbBonds.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbBonds.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbBonds.Location = New System.Drawing.Point(11, 170)
        Me.ugbBonds.Name = "ugbBonds"
        Me.ugbBonds.Size = New System.Drawing.Size(582, 138)
        Me.ugbBonds.TabIndex = 46
        Me.ugbBonds.Text = "        Bonds"
        Me.ugbBonds.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.fgBonds)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 28)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(576, 107)
        Me.Panel4.TabIndex = 0
        '
        'fgBonds
        '
        Me.fgBonds.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgBonds.AutoGenerateColumns = False
        Me.fgBonds.BorderStyle = CType(1, C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum)
        Me.fgBonds.ColumnInfo = resources.GetString("fgBonds.ColumnInfo")
        Me.fgBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgBonds.Enabled = False
        Me.fgBonds.ExtendLastCol = True
        Me.fgBonds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgBonds.Location = New System.Drawing.Point(0, 0)
        Me.fgBonds.Name = "fgBonds"
        Me.fgBonds.Rows.DefaultSize = 25
        Me.fgBonds.Size = New System.Drawing.Size(576, 107)
        Me.fgBonds.StyleInfo = resources.GetString("fgBonds.StyleInfo")
        Me.fgBonds.TabIndex = 9
        '
        'chkBonds
        '
        Me.chkBonds.AutoSize = True
        Me.chkBonds.Checked = True
        Me.chkBonds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBonds.Location = New System.Drawing.Point(15, 4)
        Me.chkBonds.Name = "chkBonds"
        Me.chkBonds.Size = New System.Drawing.Size(22, 21)
        Me.chkBonds.TabIndex = 10
        Me.chkBonds.UseVisualStyleBackColor = True
        '
        'ugbWarrants
        '
        Me.ugbWarrants.Controls.Add(Me.Panel5)
        Me.ugbWarrants.Controls.Add(Me.chkWarrants)
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Me.ugbWarrants.HeaderAppearance = Appearance6
        Me.ugbWarrants.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbWarrants.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbWarrants.Location = New System.Drawing.Point(11, 312)
        Me.ugbWarrants.Name = "ugbWarrants"
        Me.ugbWarrants.Size = New System.Drawing.Size(582, 116)
        Me.ugbWarrants.TabIndex = 45
        Me.ugbWarrants.Text = "        Warrants"
        Me.ugbWarrants.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.fgWarrants)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 28)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(576, 85)
        Me.Panel5.TabIndex = 0
        '
        'fgWarrants
        '
        Me.fgWarrants.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgWarrants.AutoGenerateColumns = False
        Me.fgWarrants.BorderStyle = CType(1, C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum)
        Me.fgWarrants.ColumnInfo = resources.GetString("fgWarrants.ColumnInfo")
        Me.fgWarrants.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgWarrants.Enabled = False
        Me.fgWarrants.ExtendLastCol = True
        Me.fgWarrants.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgWarrants.Location = New System.Drawing.Point(0, 0)
        Me.fgWarrants.Name = "fgWarrants"
        Me.fgWarrants.Rows.DefaultSize = 25
        Me.fgWarrants.Size = New System.Drawing.Size(576, 85)
        Me.fgWarrants.StyleInfo = resources.GetString("fgWarrants.StyleInfo")
        Me.fgWarrants.TabIndex = 9
        '
        'chkWarrants
        '
        Me.chkWarrants.AutoSize = True
        Me.chkWarrants.Checked = True
        Me.chkWarrants.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWarrants.Location = New System.Drawing.Point(15, 4)
        Me.chkWarrants.Name = "chkWarrants"
        Me.chkWarrants.Size = New System.Drawing.Size(22, 21)
        Me.chkWarrants.TabIndex = 10
        Me.chkWarrants.UseVisualStyleBackColor = True
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.Color.White
        Me.pb.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb.ForeColor = System.Drawing.Color.LawnGreen
        Me.pb.Location = New System.Drawing.Point(3, 189)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(326, 18)
        Me.pb.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pb.TabIndex = 8
        Me.pb.Value = 50
        '
        'frmCopyCase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(633, 664)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cboBranch)
        Me.Controls.Add(Me.lblBranch)
        Me.Controls.Add(Me.lblCaseType)
        Me.Controls.Add(Me.cboCaseType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboJudge)
        Me.Controls.Add(Me.cboCourtType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCopyCase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copy Case"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.ugbDockets2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDockets2.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbCharges2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCharges2.ResumeLayout(False)
        Me.ugbCharges2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.ugbParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParties.ResumeLayout(False)
        Me.ugbParties.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.fgParties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbBonds.ResumeLayout(False)
        Me.ugbBonds.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.fgBonds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbWarrants, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbWarrants.ResumeLayout(False)
        Me.ugbWarrants.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.fgWarrants, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboCourtType As System.Windows.Forms.ComboBox
    Friend WithEvents cboJudge As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents images As System.Windows.Forms.ImageList
    Friend WithEvents lblCaseType As System.Windows.Forms.Label
    Friend WithEvents cboCaseType As System.Windows.Forms.ComboBox
    Friend WithEvents lblBranch As System.Windows.Forms.Label
    Friend WithEvents cboBranch As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents SuppressAutoDocketsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ugbDockets2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lvCopy As System.Windows.Forms.ListView
    Friend WithEvents colItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkDockets As System.Windows.Forms.CheckBox
    Friend WithEvents ugbCharges2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkCharges As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ugbParties As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents fgParties As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkParties As System.Windows.Forms.CheckBox
    Friend WithEvents ugbBonds As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents fgBonds As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkBonds As System.Windows.Forms.CheckBox
    Friend WithEvents ugbWarrants As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents fgWarrants As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkWarrants As System.Windows.Forms.CheckBox
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
End Class
