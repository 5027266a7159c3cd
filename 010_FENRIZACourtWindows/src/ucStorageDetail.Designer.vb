<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucStorageDetail
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucStorageDetail))
        Me.ugbStorage = New Infragistics.Win.Misc.UltraGroupBox()
        Me.scMainHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pnlItem = New System.Windows.Forms.Panel()
        Me.lblBioHazard = New System.Windows.Forms.Label()
        Me.txtVolumeNumber = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblCurrentLocation = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlGroup = New System.Windows.Forms.Panel()
        Me.lblNumberMembers = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblGroupName = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMaxNumberStorageItems = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkAcceptsItems = New System.Windows.Forms.CheckBox()
        Me.pnlLocation = New System.Windows.Forms.Panel()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.chkAcceptsContainers = New System.Windows.Forms.CheckBox()
        Me.pnlDetailBase = New System.Windows.Forms.Panel()
        Me.btnEditSpecialRights = New System.Windows.Forms.Button()
        Me.lblSpecialRights = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblHomeLocation = New System.Windows.Forms.Label()
        Me.ugbCheckouts = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlAssignedToInformation = New System.Windows.Forms.Panel()
        Me.fgCheckout = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.chkAvailableOnWeb = New System.Windows.Forms.CheckBox()
        CType(Me.ugbStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbStorage.SuspendLayout()
        Me.scMainHorizontal.Panel1.SuspendLayout()
        Me.scMainHorizontal.Panel2.SuspendLayout()
        Me.scMainHorizontal.SuspendLayout()
        Me.pnlItem.SuspendLayout()
        Me.pnlGroup.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.pnlLocation.SuspendLayout()
        Me.pnlDetailBase.SuspendLayout()
        CType(Me.ugbCheckouts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCheckouts.SuspendLayout()
        Me.pnlAssignedToInformation.SuspendLayout()
        CType(Me.fgCheckout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbStorage
        '
        Me.ugbStorage.ContentPadding.Bottom = 2
        Me.ugbStorage.ContentPadding.Left = 2
        Me.ugbStorage.ContentPadding.Right = 2
        Me.ugbStorage.ContentPadding.Top = 2
        Me.ugbStorage.Controls.Add(Me.scMainHorizontal)
        Me.ugbStorage.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbStorage.HeaderAppearance = Appearance1
        Me.ugbStorage.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbStorage.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbStorage.Location = New System.Drawing.Point(0, 0)
        Me.ugbStorage.Name = "ugbStorage"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbStorage, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbStorage, Nothing)
        Me.ugbStorage.Size = New System.Drawing.Size(537, 330)
        Me.ugbStorage.TabIndex = 39
        Me.ugbStorage.Text = "Type-Description"
        Me.ugbStorage.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'scMainHorizontal
        '
        Me.scMainHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMainHorizontal.Location = New System.Drawing.Point(5, 23)
        Me.scMainHorizontal.Name = "scMainHorizontal"
        Me.scMainHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMainHorizontal.Panel1
        '
        Me.scMainHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlLocation)
        Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlItem)
        Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlGroup)
        Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlContainer)
        Me.scMainHorizontal.Panel1.Controls.Add(Me.pnlDetailBase)
        Me.scMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scMainHorizontal.Panel1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scMainHorizontal.Panel1, Nothing)
        '
        'scMainHorizontal.Panel2
        '
        Me.scMainHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMainHorizontal.Panel2.Controls.Add(Me.ugbCheckouts)
        Me.scMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scMainHorizontal.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scMainHorizontal.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.scMainHorizontal, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.scMainHorizontal, Nothing)
        Me.scMainHorizontal.Size = New System.Drawing.Size(527, 302)
        Me.scMainHorizontal.SplitterDistance = 178
        Me.scMainHorizontal.TabIndex = 6
        '
        'pnlItem
        '
        Me.pnlItem.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlItem.Controls.Add(Me.lblBioHazard)
        Me.pnlItem.Controls.Add(Me.txtVolumeNumber)
        Me.pnlItem.Controls.Add(Me.Label13)
        Me.pnlItem.Controls.Add(Me.lblCurrentLocation)
        Me.pnlItem.Controls.Add(Me.Label12)
        Me.pnlItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlItem.Location = New System.Drawing.Point(0, 86)
        Me.pnlItem.Name = "pnlItem"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlItem, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlItem, Nothing)
        Me.pnlItem.Size = New System.Drawing.Size(527, 90)
        Me.pnlItem.TabIndex = 8
        '
        'lblBioHazard
        '
        Me.lblBioHazard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBioHazard.AutoSize = True
        Me.lblBioHazard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBioHazard.ForeColor = System.Drawing.Color.Red
        Me.lblBioHazard.Location = New System.Drawing.Point(407, 59)
        Me.lblBioHazard.Name = "lblBioHazard"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblBioHazard, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblBioHazard, Nothing)
        Me.lblBioHazard.Size = New System.Drawing.Size(79, 13)
        Me.lblBioHazard.TabIndex = 10
        Me.lblBioHazard.Text = "BIOHAZARD"
        '
        'txtVolumeNumber
        '
        Me.txtVolumeNumber.Location = New System.Drawing.Point(66, 52)
        Me.txtVolumeNumber.Name = "txtVolumeNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtVolumeNumber, "VolumeNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtVolumeNumber, "StorageItem")
        Me.txtVolumeNumber.Size = New System.Drawing.Size(67, 20)
        Me.txtVolumeNumber.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(11, 56)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Volume"
        '
        'lblCurrentLocation
        '
        Me.lblCurrentLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurrentLocation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentLocation.Location = New System.Drawing.Point(119, 13)
        Me.lblCurrentLocation.Name = "lblCurrentLocation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCurrentLocation, "CurrentLocation")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCurrentLocation, "StorageItem")
        Me.lblCurrentLocation.Size = New System.Drawing.Size(398, 33)
        Me.lblCurrentLocation.TabIndex = 7
        Me.lblCurrentLocation.Text = "Home"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(10, 14)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, Nothing)
        Me.Label12.Size = New System.Drawing.Size(101, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Current Location"
        '
        'pnlGroup
        '
        Me.pnlGroup.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlGroup.Controls.Add(Me.lblNumberMembers)
        Me.pnlGroup.Controls.Add(Me.Label16)
        Me.pnlGroup.Controls.Add(Me.lblGroupName)
        Me.pnlGroup.Controls.Add(Me.Label15)
        Me.pnlGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGroup.Location = New System.Drawing.Point(0, 86)
        Me.pnlGroup.Name = "pnlGroup"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlGroup, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlGroup, Nothing)
        Me.pnlGroup.Size = New System.Drawing.Size(527, 90)
        Me.pnlGroup.TabIndex = 9
        '
        'lblNumberMembers
        '
        Me.lblNumberMembers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumberMembers.AutoEllipsis = True
        Me.lblNumberMembers.AutoSize = True
        Me.lblNumberMembers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberMembers.Location = New System.Drawing.Point(109, 37)
        Me.lblNumberMembers.Name = "lblNumberMembers"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblNumberMembers, "MemberCount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblNumberMembers, "StorageItem")
        Me.lblNumberMembers.Size = New System.Drawing.Size(14, 13)
        Me.lblNumberMembers.TabIndex = 13
        Me.lblNumberMembers.Text = "8"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(11, 37)
        Me.Label16.Name = "Label16"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label16, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label16, Nothing)
        Me.Label16.Size = New System.Drawing.Size(91, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Number Items:"
        '
        'lblGroupName
        '
        Me.lblGroupName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGroupName.AutoEllipsis = True
        Me.lblGroupName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupName.Location = New System.Drawing.Point(102, 9)
        Me.lblGroupName.Name = "lblGroupName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblGroupName, "GroupName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblGroupName, "StorageItem")
        Me.lblGroupName.Size = New System.Drawing.Size(408, 19)
        Me.lblGroupName.TabIndex = 11
        Me.lblGroupName.Text = "scr_RecordsManagement"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(11, 9)
        Me.Label15.Name = "Label15"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label15, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label15, Nothing)
        Me.Label15.Size = New System.Drawing.Size(79, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Group Name:"
        '
        'pnlContainer
        '
        Me.pnlContainer.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlContainer.Controls.Add(Me.Label6)
        Me.pnlContainer.Controls.Add(Me.Label2)
        Me.pnlContainer.Controls.Add(Me.txtMaxNumberStorageItems)
        Me.pnlContainer.Controls.Add(Me.Label5)
        Me.pnlContainer.Controls.Add(Me.chkAcceptsItems)
        Me.pnlContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContainer.Location = New System.Drawing.Point(0, 86)
        Me.pnlContainer.Name = "pnlContainer"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlContainer, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlContainer, Nothing)
        Me.pnlContainer.Size = New System.Drawing.Size(527, 90)
        Me.pnlContainer.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(266, 48)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, "CurrentNumberStorageItems")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, "StorageContainer")
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Label6"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(45, 48)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(207, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Current Number Items In Container"
        '
        'txtMaxNumberStorageItems
        '
        Me.txtMaxNumberStorageItems.Location = New System.Drawing.Point(269, 24)
        Me.txtMaxNumberStorageItems.Name = "txtMaxNumberStorageItems"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMaxNumberStorageItems, "MaxNumberStorageItems")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMaxNumberStorageItems, "StorageContainer")
        Me.txtMaxNumberStorageItems.Size = New System.Drawing.Size(64, 20)
        Me.txtMaxNumberStorageItems.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(11, 27)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(241, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Max Number Of Items That Can Be Stored"
        '
        'chkAcceptsItems
        '
        Me.chkAcceptsItems.AutoSize = True
        Me.chkAcceptsItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAcceptsItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.chkAcceptsItems.Location = New System.Drawing.Point(13, 7)
        Me.chkAcceptsItems.Name = "chkAcceptsItems"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkAcceptsItems, "AcceptsStorageItems")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkAcceptsItems, "StorageContainer")
        Me.chkAcceptsItems.Size = New System.Drawing.Size(100, 17)
        Me.chkAcceptsItems.TabIndex = 2
        Me.chkAcceptsItems.Text = "Stores Items"
        Me.chkAcceptsItems.UseVisualStyleBackColor = True
        '
        'pnlLocation
        '
        Me.pnlLocation.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlLocation.Controls.Add(Me.chkAvailableOnWeb)
        Me.pnlLocation.Controls.Add(Me.chkActive)
        Me.pnlLocation.Controls.Add(Me.txtPhone)
        Me.pnlLocation.Controls.Add(Me.txtContact)
        Me.pnlLocation.Controls.Add(Me.Label4)
        Me.pnlLocation.Controls.Add(Me.Label3)
        Me.pnlLocation.Controls.Add(Me.txtZip)
        Me.pnlLocation.Controls.Add(Me.txtState)
        Me.pnlLocation.Controls.Add(Me.txtCity)
        Me.pnlLocation.Controls.Add(Me.txtAddress2)
        Me.pnlLocation.Controls.Add(Me.txtAddress1)
        Me.pnlLocation.Controls.Add(Me.Label11)
        Me.pnlLocation.Controls.Add(Me.Label10)
        Me.pnlLocation.Controls.Add(Me.Label9)
        Me.pnlLocation.Controls.Add(Me.Label7)
        Me.pnlLocation.Controls.Add(Me.lblAddress)
        Me.pnlLocation.Controls.Add(Me.chkAcceptsContainers)
        Me.pnlLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLocation.Location = New System.Drawing.Point(0, 86)
        Me.pnlLocation.Name = "pnlLocation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlLocation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlLocation, Nothing)
        Me.pnlLocation.Size = New System.Drawing.Size(527, 90)
        Me.pnlLocation.TabIndex = 6
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(263, 65)
        Me.txtPhone.Name = "txtPhone"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtPhone, "Phone")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtPhone, "StorageLocation")
        Me.txtPhone.Size = New System.Drawing.Size(119, 20)
        Me.txtPhone.TabIndex = 34
        '
        'txtContact
        '
        Me.txtContact.Location = New System.Drawing.Point(79, 65)
        Me.txtContact.Name = "txtContact"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtContact, "Contact")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtContact, "StorageLocation")
        Me.txtContact.Size = New System.Drawing.Size(134, 20)
        Me.txtContact.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(22, 68)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Contact"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(219, 68)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Phone"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(423, 21)
        Me.txtZip.Name = "txtZip"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtZip, "Zip")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtZip, "StorageLocation")
        Me.txtZip.Size = New System.Drawing.Size(66, 20)
        Me.txtZip.TabIndex = 30
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(263, 43)
        Me.txtState.Name = "txtState"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtState, "State")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtState, "StorageLocation")
        Me.txtState.Size = New System.Drawing.Size(119, 20)
        Me.txtState.TabIndex = 25
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(263, 21)
        Me.txtCity.Name = "txtCity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCity, "City")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCity, "StorageLocation")
        Me.txtCity.Size = New System.Drawing.Size(119, 20)
        Me.txtCity.TabIndex = 20
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(79, 43)
        Me.txtAddress2.Name = "txtAddress2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtAddress2, "Address2")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtAddress2, "StorageLocation")
        Me.txtAddress2.Size = New System.Drawing.Size(134, 20)
        Me.txtAddress2.TabIndex = 15
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(79, 21)
        Me.txtAddress1.Name = "txtAddress1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtAddress1, "Address1")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtAddress1, "StorageLocation")
        Me.txtAddress1.Size = New System.Drawing.Size(134, 20)
        Me.txtAddress1.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(393, 24)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Zip"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(224, 46)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "State"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(232, 24)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "City"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(10, 46)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Address 2"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblAddress.Location = New System.Drawing.Point(10, 24)
        Me.lblAddress.Name = "lblAddress"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAddress, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAddress, Nothing)
        Me.lblAddress.Size = New System.Drawing.Size(63, 13)
        Me.lblAddress.TabIndex = 1
        Me.lblAddress.Text = "Address 1"
        '
        'chkAcceptsContainers
        '
        Me.chkAcceptsContainers.AutoSize = True
        Me.chkAcceptsContainers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAcceptsContainers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.chkAcceptsContainers.Location = New System.Drawing.Point(13, 4)
        Me.chkAcceptsContainers.Name = "chkAcceptsContainers"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkAcceptsContainers, "AcceptsContainers")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkAcceptsContainers, "StorageLocation")
        Me.chkAcceptsContainers.Size = New System.Drawing.Size(127, 17)
        Me.chkAcceptsContainers.TabIndex = 5
        Me.chkAcceptsContainers.Text = "Stores Containers"
        Me.chkAcceptsContainers.UseVisualStyleBackColor = True
        '
        'pnlDetailBase
        '
        Me.pnlDetailBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlDetailBase.Controls.Add(Me.btnEditSpecialRights)
        Me.pnlDetailBase.Controls.Add(Me.lblSpecialRights)
        Me.pnlDetailBase.Controls.Add(Me.Label14)
        Me.pnlDetailBase.Controls.Add(Me.txtDescription)
        Me.pnlDetailBase.Controls.Add(Me.Label8)
        Me.pnlDetailBase.Controls.Add(Me.Label1)
        Me.pnlDetailBase.Controls.Add(Me.lblHomeLocation)
        Me.pnlDetailBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDetailBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlDetailBase.Name = "pnlDetailBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlDetailBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlDetailBase, Nothing)
        Me.pnlDetailBase.Size = New System.Drawing.Size(527, 86)
        Me.pnlDetailBase.TabIndex = 6
        '
        'btnEditSpecialRights
        '
        Me.btnEditSpecialRights.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditSpecialRights.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditSpecialRights.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnEditSpecialRights.Location = New System.Drawing.Point(389, 58)
        Me.btnEditSpecialRights.Name = "btnEditSpecialRights"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnEditSpecialRights, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnEditSpecialRights, Nothing)
        Me.btnEditSpecialRights.Size = New System.Drawing.Size(128, 23)
        Me.btnEditSpecialRights.TabIndex = 11
        Me.btnEditSpecialRights.Text = "Edit Special Rights"
        Me.btnEditSpecialRights.UseVisualStyleBackColor = True
        '
        'lblSpecialRights
        '
        Me.lblSpecialRights.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSpecialRights.AutoEllipsis = True
        Me.lblSpecialRights.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecialRights.Location = New System.Drawing.Point(102, 61)
        Me.lblSpecialRights.Name = "lblSpecialRights"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSpecialRights, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSpecialRights, Nothing)
        Me.lblSpecialRights.Size = New System.Drawing.Size(278, 20)
        Me.lblSpecialRights.TabIndex = 10
        Me.lblSpecialRights.Text = "scr_RecordsManagement"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(10, 63)
        Me.Label14.Name = "Label14"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label14, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label14, Nothing)
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Special Rights"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(257, 3)
        Me.txtDescription.Name = "txtDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDescription, "Description")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDescription, "DisplayObject")
        Me.txtDescription.Size = New System.Drawing.Size(260, 20)
        Me.txtDescription.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(182, 7)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Description"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 7)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Home Location"
        '
        'lblHomeLocation
        '
        Me.lblHomeLocation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHomeLocation.Location = New System.Drawing.Point(10, 26)
        Me.lblHomeLocation.Name = "lblHomeLocation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblHomeLocation, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblHomeLocation, "")
        Me.lblHomeLocation.Size = New System.Drawing.Size(476, 32)
        Me.lblHomeLocation.TabIndex = 1
        Me.lblHomeLocation.Text = "FENRIZAMain Bldg / Garage / Shelves 2 / Shelf 3 / Bin 234"
        '
        'ugbCheckouts
        '
        Me.ugbCheckouts.Controls.Add(Me.pnlAssignedToInformation)
        Me.ugbCheckouts.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbCheckouts.HeaderAppearance = Appearance2
        Me.ugbCheckouts.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbCheckouts.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCheckouts.Location = New System.Drawing.Point(0, 2)
        Me.ugbCheckouts.Name = "ugbCheckouts"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCheckouts, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCheckouts, Nothing)
        Me.ugbCheckouts.Size = New System.Drawing.Size(527, 118)
        Me.ugbCheckouts.TabIndex = 39
        Me.ugbCheckouts.Text = "Checkouts"
        Me.ugbCheckouts.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlAssignedToInformation
        '
        Me.pnlAssignedToInformation.Controls.Add(Me.fgCheckout)
        Me.pnlAssignedToInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAssignedToInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlAssignedToInformation.Name = "pnlAssignedToInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlAssignedToInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlAssignedToInformation, Nothing)
        Me.pnlAssignedToInformation.Size = New System.Drawing.Size(521, 94)
        Me.pnlAssignedToInformation.TabIndex = 6
        '
        'fgCheckout
        '
        Me.fgCheckout.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCheckout.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCheckout.ColumnInfo = resources.GetString("fgCheckout.ColumnInfo")
        Me.fgCheckout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCheckout.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgCheckout.ExtendLastCol = True
        Me.fgCheckout.Location = New System.Drawing.Point(0, 0)
        Me.fgCheckout.Name = "fgCheckout"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCheckout, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCheckout, Nothing)
        Me.fgCheckout.Rows.Count = 1
        Me.fgCheckout.Rows.DefaultSize = 17
        Me.fgCheckout.Rows.MinSize = 20
        Me.fgCheckout.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCheckout.ShowCursor = True
        Me.fgCheckout.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgCheckout.Size = New System.Drawing.Size(521, 94)
        Me.fgCheckout.StyleInfo = resources.GetString("fgCheckout.StyleInfo")
        Me.fgCheckout.TabIndex = 8
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkActive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.chkActive.Location = New System.Drawing.Point(193, 4)
        Me.chkActive.Name = "chkActive"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkActive, "Active")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkActive, "StorageLocation")
        Me.chkActive.Size = New System.Drawing.Size(62, 17)
        Me.chkActive.TabIndex = 35
        Me.chkActive.Text = "Active"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'chkAvailableOnWeb
        '
        Me.chkAvailableOnWeb.AutoSize = True
        Me.chkAvailableOnWeb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAvailableOnWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.chkAvailableOnWeb.Location = New System.Drawing.Point(313, 4)
        Me.chkAvailableOnWeb.Name = "chkAvailableOnWeb"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkAvailableOnWeb, "AvailableOnWeb")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkAvailableOnWeb, "StorageLocation")
        Me.chkAvailableOnWeb.Size = New System.Drawing.Size(124, 17)
        Me.chkAvailableOnWeb.TabIndex = 36
        Me.chkAvailableOnWeb.Text = "Available On Web"
        Me.chkAvailableOnWeb.UseVisualStyleBackColor = True
        '
        'ucStorageDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbStorage)
        Me.Name = "ucStorageDetail"
        Me.Size = New System.Drawing.Size(537, 330)
        CType(Me.ugbStorage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbStorage.ResumeLayout(False)
        Me.scMainHorizontal.Panel1.ResumeLayout(False)
        Me.scMainHorizontal.Panel2.ResumeLayout(False)
        Me.scMainHorizontal.ResumeLayout(False)
        Me.pnlItem.ResumeLayout(False)
        Me.pnlItem.PerformLayout()
        Me.pnlGroup.ResumeLayout(False)
        Me.pnlGroup.PerformLayout()
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.pnlLocation.ResumeLayout(False)
        Me.pnlLocation.PerformLayout()
        Me.pnlDetailBase.ResumeLayout(False)
        Me.pnlDetailBase.PerformLayout()
        CType(Me.ugbCheckouts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCheckouts.ResumeLayout(False)
        Me.pnlAssignedToInformation.ResumeLayout(False)
        CType(Me.fgCheckout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbStorage As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlItem As System.Windows.Forms.Panel
    Friend WithEvents pnlContainer As System.Windows.Forms.Panel
    Friend WithEvents pnlLocation As System.Windows.Forms.Panel
    Friend WithEvents lblHomeLocation As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents scMainHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlDetailBase As System.Windows.Forms.Panel
    Friend WithEvents fgCheckout As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkAcceptsItems As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMaxNumberStorageItems As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkAcceptsContainers As System.Windows.Forms.CheckBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentLocation As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtVolumeNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ugbCheckouts As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlAssignedToInformation As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents btnEditSpecialRights As System.Windows.Forms.Button
    Friend WithEvents lblSpecialRights As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlGroup As System.Windows.Forms.Panel
    Friend WithEvents lblGroupName As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblNumberMembers As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblBioHazard As System.Windows.Forms.Label
    Friend WithEvents chkAvailableOnWeb As System.Windows.Forms.CheckBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox

End Class
