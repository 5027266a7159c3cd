<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditParty
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbrDelete")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Party")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Import Signature")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit User Login")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add Relationship")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Relationship")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Merge Party")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Party")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Edit User Login")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("Import Signature")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("From File")
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("From Sign Pad")
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Clear Signature")
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("From File")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("From Sign Pad")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Merge Party")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add Party")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add Relationship")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete Relationship")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("addpartyimage")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool1000 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Clear Signature")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditParty))
        Me.tabPartyInfo = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlPartyInfo = New System.Windows.Forms.Panel
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlPartyAKAs = New System.Windows.Forms.Panel
        Me.tabPartyAddress = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlPartyAddress = New System.Windows.Forms.Panel
        Me.tabPartyPhone = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlPartyPhone = New System.Windows.Forms.Panel
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlPartyEmail = New System.Windows.Forms.Panel
        Me.tabPartyRelationship = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlPartyRelationship = New System.Windows.Forms.Panel
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlSignature = New System.Windows.Forms.Panel
        Me.pnlPic = New System.Windows.Forms.Panel
        Me.picSignature = New System.Windows.Forms.PictureBox
        Me.pnlPartyImages = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlEditParty = New System.Windows.Forms.Panel
        Me.utcParty = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.utmParty = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmEditParty_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmEditParty_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmEditParty_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmEditParty_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlPartyAttributes = New System.Windows.Forms.Panel
        Me.tabPartyInfo.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.tabPartyAddress.SuspendLayout()
        Me.tabPartyPhone.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.tabPartyRelationship.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.pnlSignature.SuspendLayout()
        Me.pnlPic.SuspendLayout()
        CType(Me.picSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlEditParty.SuspendLayout()
        CType(Me.utcParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcParty.SuspendLayout()
        CType(Me.utmParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabPartyInfo
        '
        Me.tabPartyInfo.Controls.Add(Me.pnlPartyInfo)
        Me.tabPartyInfo.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabPartyInfo.Name = "tabPartyInfo"
        Me.tabPartyInfo.Size = New System.Drawing.Size(646, 402)
        '
        'pnlPartyInfo
        '
        Me.pnlPartyInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartyInfo.Name = "pnlPartyInfo"
        Me.pnlPartyInfo.Size = New System.Drawing.Size(646, 402)
        Me.pnlPartyInfo.TabIndex = 0
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.pnlPartyAKAs)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(646, 402)
        '
        'pnlPartyAKAs
        '
        Me.pnlPartyAKAs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyAKAs.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartyAKAs.Name = "pnlPartyAKAs"
        Me.pnlPartyAKAs.Size = New System.Drawing.Size(646, 402)
        Me.pnlPartyAKAs.TabIndex = 0
        '
        'tabPartyAddress
        '
        Me.tabPartyAddress.Controls.Add(Me.pnlPartyAddress)
        Me.tabPartyAddress.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabPartyAddress.Name = "tabPartyAddress"
        Me.tabPartyAddress.Size = New System.Drawing.Size(646, 402)
        '
        'pnlPartyAddress
        '
        Me.pnlPartyAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyAddress.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartyAddress.Name = "pnlPartyAddress"
        Me.pnlPartyAddress.Size = New System.Drawing.Size(646, 402)
        Me.pnlPartyAddress.TabIndex = 0
        '
        'tabPartyPhone
        '
        Me.tabPartyPhone.Controls.Add(Me.pnlPartyPhone)
        Me.tabPartyPhone.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabPartyPhone.Name = "tabPartyPhone"
        Me.tabPartyPhone.Size = New System.Drawing.Size(646, 402)
        '
        'pnlPartyPhone
        '
        Me.pnlPartyPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyPhone.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartyPhone.Name = "pnlPartyPhone"
        Me.pnlPartyPhone.Size = New System.Drawing.Size(646, 402)
        Me.pnlPartyPhone.TabIndex = 0
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.pnlPartyEmail)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(646, 402)
        '
        'pnlPartyEmail
        '
        Me.pnlPartyEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyEmail.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartyEmail.Name = "pnlPartyEmail"
        Me.pnlPartyEmail.Size = New System.Drawing.Size(646, 402)
        Me.pnlPartyEmail.TabIndex = 1
        '
        'tabPartyRelationship
        '
        Me.tabPartyRelationship.Controls.Add(Me.pnlPartyRelationship)
        Me.tabPartyRelationship.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabPartyRelationship.Name = "tabPartyRelationship"
        Me.tabPartyRelationship.Size = New System.Drawing.Size(646, 402)
        '
        'pnlPartyRelationship
        '
        Me.pnlPartyRelationship.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyRelationship.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartyRelationship.Name = "pnlPartyRelationship"
        Me.pnlPartyRelationship.Size = New System.Drawing.Size(646, 402)
        Me.pnlPartyRelationship.TabIndex = 0
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.pnlSignature)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(646, 402)
        '
        'pnlSignature
        '
        Me.pnlSignature.Controls.Add(Me.pnlPic)
        Me.pnlSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSignature.Location = New System.Drawing.Point(0, 0)
        Me.pnlSignature.Name = "pnlSignature"
        Me.pnlSignature.Size = New System.Drawing.Size(646, 402)
        Me.pnlSignature.TabIndex = 1
        '
        'pnlPic
        '
        Me.pnlPic.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlPic.Controls.Add(Me.picSignature)
        Me.pnlPic.Location = New System.Drawing.Point(11, 3)
        Me.pnlPic.Name = "pnlPic"
        Me.pnlPic.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlPic.Size = New System.Drawing.Size(422, 100)
        Me.pnlPic.TabIndex = 1
        '
        'picSignature
        '
        Me.picSignature.BackColor = System.Drawing.Color.White
        Me.picSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSignature.Location = New System.Drawing.Point(1, 1)
        Me.picSignature.Name = "picSignature"
        Me.picSignature.Size = New System.Drawing.Size(420, 98)
        Me.picSignature.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSignature.TabIndex = 0
        Me.picSignature.TabStop = False
        '
        'pnlPartyImages
        '
        Me.pnlPartyImages.Location = New System.Drawing.Point(-10000, -10000)
        Me.pnlPartyImages.Name = "pnlPartyImages"
        Me.pnlPartyImages.Size = New System.Drawing.Size(646, 402)
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.pnlPartyAttributes)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(646, 402)
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 456)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(650, 36)
        Me.pnlBottom.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(569, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(488, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'pnlEditParty
        '
        Me.pnlEditParty.Controls.Add(Me.utcParty)
        Me.pnlEditParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEditParty.Location = New System.Drawing.Point(0, 28)
        Me.pnlEditParty.Name = "pnlEditParty"
        Me.pnlEditParty.Size = New System.Drawing.Size(650, 428)
        Me.pnlEditParty.TabIndex = 1
        '
        'utcParty
        '
        Me.utcParty.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcParty.Controls.Add(Me.tabPartyInfo)
        Me.utcParty.Controls.Add(Me.tabPartyAddress)
        Me.utcParty.Controls.Add(Me.tabPartyPhone)
        Me.utcParty.Controls.Add(Me.tabPartyRelationship)
        Me.utcParty.Controls.Add(Me.UltraTabPageControl1)
        Me.utcParty.Controls.Add(Me.UltraTabPageControl2)
        Me.utcParty.Controls.Add(Me.pnlPartyImages)
        Me.utcParty.Controls.Add(Me.UltraTabPageControl3)
        Me.utcParty.Controls.Add(Me.UltraTabPageControl4)
        Me.utcParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcParty.Location = New System.Drawing.Point(0, 0)
        Me.utcParty.Name = "utcParty"
        Me.utcParty.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcParty.Size = New System.Drawing.Size(650, 428)
        Me.utcParty.TabIndex = 0
        UltraTab1.Key = "ucPartyInfoGrid"
        UltraTab1.TabPage = Me.tabPartyInfo
        UltraTab1.Text = "Party &Information"
        UltraTab2.Key = "ucPartyNames"
        UltraTab2.TabPage = Me.UltraTabPageControl1
        UltraTab2.Text = "Party A&KA's"
        UltraTab3.Key = "ucPartyAddressGrid"
        UltraTab3.TabPage = Me.tabPartyAddress
        UltraTab3.Text = "Party &Address"
        UltraTab4.Key = "ucPartyPhoneGrid"
        UltraTab4.TabPage = Me.tabPartyPhone
        UltraTab4.Text = "Party &Phone"
        UltraTab5.Key = "ucPartyEmailGrid"
        UltraTab5.TabPage = Me.UltraTabPageControl3
        UltraTab5.Text = "Party &Emails"
        UltraTab6.Key = "ucPartyRelationshipGrid"
        UltraTab6.TabPage = Me.tabPartyRelationship
        UltraTab6.Text = "Party &Relationship"
        UltraTab7.Key = "signature"
        UltraTab7.TabPage = Me.UltraTabPageControl2
        UltraTab7.Text = "Signature"
        UltraTab8.Key = "ucPartyImages"
        UltraTab8.TabPage = Me.pnlPartyImages
        UltraTab8.Text = "Party Images"
        UltraTab9.Key = "ucPartyAttributes"
        UltraTab9.TabPage = Me.UltraTabPageControl4
        UltraTab9.Text = "Party Attributes"
        Me.utcParty.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7, UltraTab8, UltraTab9})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(646, 402)
        '
        'utmParty
        '
        Me.utmParty.DesignerFlags = 1
        Me.utmParty.DockWithinContainer = Me
        Me.utmParty.DockWithinContainerBaseType = GetType(FENRIZA.DradaNo.FENRIZAForm)
        Me.utmParty.LockToolbars = True
        Me.utmParty.ShowFullMenusDelay = 500
        Me.utmParty.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, PopupMenuTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Text = "tbrParty"
        Me.utmParty.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmParty.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmParty.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmParty.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmParty.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance9.Image = My.Resources.Resources.Delete_16
        ButtonTool23.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9
        Appearance10.Image = My.Resources.Resources.Delete_16
        ButtonTool23.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10
        ButtonTool23.SharedPropsInternal.Caption = "Delete Party"
        ButtonTool23.SharedPropsInternal.ToolTipText = "(When viewing a grid:  Delete Grid Entry)"
        ButtonTool23.SharedPropsInternal.ToolTipTitle = "Delete Party"
        Appearance11.Image = My.Resources.Resources.User_Business_Male_Security_16
        ButtonTool24.SharedPropsInternal.AppearancesLarge.Appearance = Appearance11
        Appearance12.Image = My.Resources.Resources.User_Business_Male_Security_16
        ButtonTool24.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        ButtonTool24.SharedPropsInternal.Caption = "Edit User Login"
        Appearance13.Image = My.Resources.Resources.Edit_Pen_16
        PopupMenuTool2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = My.Resources.Resources.Edit_Pen_16
        PopupMenuTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        Appearance15.Image = My.Resources.Resources.Edit_Pen_16
        PopupMenuTool2.SharedPropsInternal.AppearancesSmall.AppearanceOnMenu = Appearance15
        Appearance16.Image = My.Resources.Resources.Edit_Pen_16
        PopupMenuTool2.SharedPropsInternal.AppearancesSmall.AppearanceOnToolbar = Appearance16
        PopupMenuTool2.SharedPropsInternal.Caption = "Import Signature"
        PopupMenuTool2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool34, ButtonTool35, ButtonTool40})
        Appearance17.Image = My.Resources.Resources.Folder_16
        ButtonTool36.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool36.SharedPropsInternal.Caption = "From File"
        Appearance18.Image = My.Resources.Resources.Edit_Pen_16
        ButtonTool37.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        ButtonTool37.SharedPropsInternal.Caption = "From Sign Pad"
        Appearance19.Image = My.Resources.Resources.UserGroupHome_16
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        ButtonTool11.SharedPropsInternal.Caption = "Merge Party"
        ButtonTool11.SharedPropsInternal.ToolTipText = "Merge two or more parties into the Current Party"
        ButtonTool6.SharedPropsInternal.Caption = "Add Party"
        Appearance4.Image = My.Resources.Resources.add_party_16
        ButtonTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance4
        Appearance5.Image = My.Resources.Resources.add_party_16
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool7.SharedPropsInternal.Caption = "Add Relationship"
        Appearance6.Image = My.Resources.Resources.delete_party_16
        ButtonTool8.SharedPropsInternal.AppearancesLarge.Appearance = Appearance6
        Appearance7.Image = My.Resources.Resources.delete_party_16
        ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool8.SharedPropsInternal.Caption = "Delete Relationship"
        Appearance8.Image = My.Resources.Resources.Picture
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        ButtonTool9.SharedPropsInternal.Caption = "Add Party Image"
        ButtonTool1000.SharedPropsInternal.Caption = "Clear Signature"
        Me.utmParty.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool23, ButtonTool24, PopupMenuTool2, ButtonTool36, ButtonTool37, ButtonTool11, ButtonTool6, ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool1000})
        '
        '_frmEditParty_Toolbars_Dock_Area_Left
        '
        Me._frmEditParty_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmEditParty_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmEditParty_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmEditParty_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmEditParty_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._frmEditParty_Toolbars_Dock_Area_Left.Name = "_frmEditParty_Toolbars_Dock_Area_Left"
        Me._frmEditParty_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 464)
        Me._frmEditParty_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmParty
        '
        '_frmEditParty_Toolbars_Dock_Area_Right
        '
        Me._frmEditParty_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmEditParty_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmEditParty_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmEditParty_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmEditParty_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(650, 28)
        Me._frmEditParty_Toolbars_Dock_Area_Right.Name = "_frmEditParty_Toolbars_Dock_Area_Right"
        Me._frmEditParty_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 464)
        Me._frmEditParty_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmParty
        '
        '_frmEditParty_Toolbars_Dock_Area_Top
        '
        Me._frmEditParty_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmEditParty_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmEditParty_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmEditParty_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmEditParty_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmEditParty_Toolbars_Dock_Area_Top.Name = "_frmEditParty_Toolbars_Dock_Area_Top"
        Me._frmEditParty_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(650, 28)
        Me._frmEditParty_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmParty
        '
        '_frmEditParty_Toolbars_Dock_Area_Bottom
        '
        Me._frmEditParty_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmEditParty_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmEditParty_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmEditParty_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmEditParty_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 492)
        Me._frmEditParty_Toolbars_Dock_Area_Bottom.Name = "_frmEditParty_Toolbars_Dock_Area_Bottom"
        Me._frmEditParty_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(650, 0)
        Me._frmEditParty_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmParty
        '
        'pnlPartyAttributes
        '
        Me.pnlPartyAttributes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyAttributes.Location = New System.Drawing.Point(0, 0)
        Me.pnlPartyAttributes.Name = "pnlPartyAttributes"
        Me.pnlPartyAttributes.Size = New System.Drawing.Size(646, 402)
        Me.pnlPartyAttributes.TabIndex = 0
        '
        'frmEditParty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(650, 492)
        Me.Controls.Add(Me.pnlEditParty)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me._frmEditParty_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmEditParty_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmEditParty_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmEditParty_Toolbars_Dock_Area_Top)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditParty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Party"
        Me.tabPartyInfo.ResumeLayout(False)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.tabPartyAddress.ResumeLayout(False)
        Me.tabPartyPhone.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.tabPartyRelationship.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.pnlSignature.ResumeLayout(False)
        Me.pnlPic.ResumeLayout(False)
        CType(Me.picSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlEditParty.ResumeLayout(False)
        CType(Me.utcParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcParty.ResumeLayout(False)
        CType(Me.utmParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlEditParty As System.Windows.Forms.Panel
    Friend WithEvents utmParty As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmEditParty_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmEditParty_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmEditParty_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmEditParty_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utcParty As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tabPartyInfo As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabPartyAddress As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabPartyPhone As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabPartyRelationship As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlPartyInfo As System.Windows.Forms.Panel
    Friend WithEvents pnlPartyAddress As System.Windows.Forms.Panel
    Friend WithEvents pnlPartyPhone As System.Windows.Forms.Panel
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlPartyAKAs As System.Windows.Forms.Panel
    Friend WithEvents pnlPartyRelationship As System.Windows.Forms.Panel
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlSignature As System.Windows.Forms.Panel
    Friend WithEvents pnlPic As System.Windows.Forms.Panel
    Friend WithEvents picSignature As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPartyImages As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlPartyEmail As System.Windows.Forms.Panel
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlPartyAttributes As System.Windows.Forms.Panel
End Class
