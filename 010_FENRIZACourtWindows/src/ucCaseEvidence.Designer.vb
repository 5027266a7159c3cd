<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(false)> _
Partial Class ucCaseEvidence
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            Me._case = Nothing
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            DisposeToolbars(Me.utmEvidence)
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
        Me.components = New System.ComponentModel.Container
        Dim UltraToolbar6 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbEvidence")
        Dim LabelTool6 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("EvidenceInfo")
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuOptions")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintLabel")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim LabelTool7 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("EvidenceInfo")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuOptions")
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Search")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("None")
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Search")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("None")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PrintLabel")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.pnlBottom_Fill_Panel = New System.Windows.Forms.Panel
        Me.pnlEvidence = New System.Windows.Forms.Panel
        Me.btnSelectLocation = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.pdbReleaseDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.chkHold = New System.Windows.Forms.CheckBox
        Me.cboEvidenceTypeID = New System.Windows.Forms.ComboBox
        Me.lblCurrentLocation = New System.Windows.Forms.Label
        Me.chkBioHazard = New System.Windows.Forms.CheckBox
        Me.cboEvidenceSecurity = New System.Windows.Forms.ComboBox
        Me.lblEvidenceSecurity = New System.Windows.Forms.Label
        Me.lblEvidenceID = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlNoEvidence = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.pnlSearch = New System.Windows.Forms.Panel
        Me.btnSearchEvidence = New System.Windows.Forms.Button
        Me.lblEvidenceIDInput = New System.Windows.Forms.Label
        Me.txtEvidenceIDInput = New System.Windows.Forms.TextBox
        Me._pnlBottom_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmEvidence = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlBottom_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlBottom_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._pnlBottom_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.ugbExhibit = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlAssignedToInformation = New System.Windows.Forms.Panel
        Me.LookupComboBox1 = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ptgdbExhibitIDDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.txtCEComment = New System.Windows.Forms.TextBox
        Me.txtExhibitID = New System.Windows.Forms.TextBox
        Me.txtExhibit = New System.Windows.Forms.TextBox
        Me.cboSubmitByCasePartyID = New System.Windows.Forms.ComboBox
        Me.txtCEDescription = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.ptgdbExhibitDate = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboCaseEventID = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.pnlBase.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBottom_Fill_Panel.SuspendLayout()
        Me.pnlEvidence.SuspendLayout()
        Me.pnlNoEvidence.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        CType(Me.utmEvidence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbExhibit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbExhibit.SuspendLayout()
        Me.pnlAssignedToInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.Splitter2)
        Me.pnlBase.Controls.Add(Me.pnlBottom)
        Me.pnlBase.Controls.Add(Me.ugbExhibit)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBase, Nothing)
        Me.pnlBase.Size = New System.Drawing.Size(465, 556)
        Me.pnlBase.TabIndex = 0
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.pnlBottom_Fill_Panel)
        Me.pnlBottom.Controls.Add(Me._pnlBottom_Toolbars_Dock_Area_Left)
        Me.pnlBottom.Controls.Add(Me._pnlBottom_Toolbars_Dock_Area_Right)
        Me.pnlBottom.Controls.Add(Me._pnlBottom_Toolbars_Dock_Area_Bottom)
        Me.pnlBottom.Controls.Add(Me._pnlBottom_Toolbars_Dock_Area_Top)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 250)
        Me.pnlBottom.Name = "pnlBottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBottom, Nothing)
        Me.pnlBottom.Size = New System.Drawing.Size(465, 306)
        Me.pnlBottom.TabIndex = 41
        '
        'pnlBottom_Fill_Panel
        '
        Me.pnlBottom_Fill_Panel.Controls.Add(Me.pnlEvidence)
        Me.pnlBottom_Fill_Panel.Controls.Add(Me.pnlNoEvidence)
        Me.pnlBottom_Fill_Panel.Controls.Add(Me.pnlSearch)
        Me.pnlBottom_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlBottom_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom_Fill_Panel.Location = New System.Drawing.Point(0, 27)
        Me.pnlBottom_Fill_Panel.Name = "pnlBottom_Fill_Panel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlBottom_Fill_Panel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlBottom_Fill_Panel, Nothing)
        Me.pnlBottom_Fill_Panel.Size = New System.Drawing.Size(465, 279)
        Me.pnlBottom_Fill_Panel.TabIndex = 0
        '
        'pnlEvidence
        '
        Me.pnlEvidence.AutoScroll = True
        Me.pnlEvidence.Controls.Add(Me.Splitter1)
        Me.pnlEvidence.Controls.Add(Me.btnSelectLocation)
        Me.pnlEvidence.Controls.Add(Me.Label13)
        Me.pnlEvidence.Controls.Add(Me.pdbReleaseDate)
        Me.pnlEvidence.Controls.Add(Me.chkHold)
        Me.pnlEvidence.Controls.Add(Me.cboEvidenceTypeID)
        Me.pnlEvidence.Controls.Add(Me.lblCurrentLocation)
        Me.pnlEvidence.Controls.Add(Me.chkBioHazard)
        Me.pnlEvidence.Controls.Add(Me.cboEvidenceSecurity)
        Me.pnlEvidence.Controls.Add(Me.lblEvidenceSecurity)
        Me.pnlEvidence.Controls.Add(Me.lblEvidenceID)
        Me.pnlEvidence.Controls.Add(Me.Label9)
        Me.pnlEvidence.Controls.Add(Me.Label8)
        Me.pnlEvidence.Controls.Add(Me.txtComments)
        Me.pnlEvidence.Controls.Add(Me.txtDescription)
        Me.pnlEvidence.Controls.Add(Me.Label7)
        Me.pnlEvidence.Controls.Add(Me.Label6)
        Me.pnlEvidence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEvidence.Location = New System.Drawing.Point(0, 37)
        Me.pnlEvidence.Name = "pnlEvidence"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlEvidence, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlEvidence, Nothing)
        Me.pnlEvidence.Size = New System.Drawing.Size(465, 242)
        Me.pnlEvidence.TabIndex = 76
        '
        'btnSelectLocation
        '
        Me.btnSelectLocation.Location = New System.Drawing.Point(18, 197)
        Me.btnSelectLocation.Name = "btnSelectLocation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnSelectLocation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnSelectLocation, Nothing)
        Me.btnSelectLocation.Size = New System.Drawing.Size(117, 23)
        Me.btnSelectLocation.TabIndex = 97
        Me.btnSelectLocation.Text = "Select Location"
        Me.btnSelectLocation.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(232, 88)
        Me.Label13.Name = "Label13"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label13, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label13, Nothing)
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "Release Date"
        '
        'pdbReleaseDate
        '
        Me.pdbReleaseDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbReleaseDate.IsInFrmScanBatch = False
        Me.pdbReleaseDate.Location = New System.Drawing.Point(314, 85)
        Me.pdbReleaseDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbReleaseDate.MinDate = New Date(CType(0, Long))
        Me.pdbReleaseDate.Name = "pdbReleaseDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbReleaseDate, "ReleaseDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbReleaseDate, "Evidence")
        Me.pdbReleaseDate.Size = New System.Drawing.Size(136, 20)
        Me.pdbReleaseDate.TabIndex = 67
        Me.pdbReleaseDate.Value = New Date(CType(0, Long))
        '
        'chkHold
        '
        Me.chkHold.AutoSize = True
        Me.chkHold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHold.Location = New System.Drawing.Point(18, 86)
        Me.chkHold.Name = "chkHold"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkHold, "Hold")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkHold, "Evidence")
        Me.chkHold.Size = New System.Drawing.Size(81, 17)
        Me.chkHold.TabIndex = 66
        Me.chkHold.Text = "Hold           "
        Me.chkHold.UseVisualStyleBackColor = True
        '
        'cboEvidenceTypeID
        '
        Me.cboEvidenceTypeID.FormattingEnabled = True
        Me.cboEvidenceTypeID.Location = New System.Drawing.Point(85, 34)
        Me.cboEvidenceTypeID.Name = "cboEvidenceTypeID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboEvidenceTypeID, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboEvidenceTypeID, Nothing)
        Me.cboEvidenceTypeID.Size = New System.Drawing.Size(365, 21)
        Me.cboEvidenceTypeID.TabIndex = 61
        '
        'lblCurrentLocation
        '
        Me.lblCurrentLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurrentLocation.Location = New System.Drawing.Point(144, 197)
        Me.lblCurrentLocation.Name = "lblCurrentLocation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCurrentLocation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCurrentLocation, Nothing)
        Me.lblCurrentLocation.Size = New System.Drawing.Size(306, 35)
        Me.lblCurrentLocation.TabIndex = 92
        Me.lblCurrentLocation.Text = "CurrentLocation"
        '
        'chkBioHazard
        '
        Me.chkBioHazard.AutoSize = True
        Me.chkBioHazard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBioHazard.ForeColor = System.Drawing.Color.Red
        Me.chkBioHazard.Location = New System.Drawing.Point(352, 11)
        Me.chkBioHazard.Name = "chkBioHazard"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.chkBioHazard, "Biohazard")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.chkBioHazard, "Evidence")
        Me.chkBioHazard.Size = New System.Drawing.Size(98, 17)
        Me.chkBioHazard.TabIndex = 91
        Me.chkBioHazard.Text = "BIOHAZARD"
        Me.chkBioHazard.UseVisualStyleBackColor = True
        '
        'cboEvidenceSecurity
        '
        Me.cboEvidenceSecurity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboEvidenceSecurity.FormattingEnabled = True
        Me.cboEvidenceSecurity.Location = New System.Drawing.Point(85, 59)
        Me.cboEvidenceSecurity.Name = "cboEvidenceSecurity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboEvidenceSecurity, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboEvidenceSecurity, Nothing)
        Me.cboEvidenceSecurity.Size = New System.Drawing.Size(365, 21)
        Me.cboEvidenceSecurity.TabIndex = 65
        '
        'lblEvidenceSecurity
        '
        Me.lblEvidenceSecurity.AutoSize = True
        Me.lblEvidenceSecurity.Location = New System.Drawing.Point(19, 62)
        Me.lblEvidenceSecurity.Name = "lblEvidenceSecurity"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEvidenceSecurity, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEvidenceSecurity, Nothing)
        Me.lblEvidenceSecurity.Size = New System.Drawing.Size(45, 13)
        Me.lblEvidenceSecurity.TabIndex = 86
        Me.lblEvidenceSecurity.Text = "Security"
        '
        'lblEvidenceID
        '
        Me.lblEvidenceID.AutoSize = True
        Me.lblEvidenceID.Location = New System.Drawing.Point(91, 14)
        Me.lblEvidenceID.Name = "lblEvidenceID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEvidenceID, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEvidenceID, "")
        Me.lblEvidenceID.Size = New System.Drawing.Size(55, 13)
        Me.lblEvidenceID.TabIndex = 82
        Me.lblEvidenceID.Text = "12345678"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 37)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "Ev. Type"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 14)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "EvidenceID:"
        '
        'txtComments
        '
        Me.txtComments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComments.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComments.Location = New System.Drawing.Point(85, 135)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtComments, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtComments, "")
        Me.txtComments.Size = New System.Drawing.Size(365, 56)
        Me.txtComments.TabIndex = 75
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescription.Location = New System.Drawing.Point(85, 110)
        Me.txtDescription.Name = "txtDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDescription, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDescription, "")
        Me.txtDescription.Size = New System.Drawing.Size(365, 20)
        Me.txtDescription.TabIndex = 70
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 138)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "Comments"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 113)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, "")
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Description"
        '
        'pnlNoEvidence
        '
        Me.pnlNoEvidence.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.pnlNoEvidence.Controls.Add(Me.Label11)
        Me.pnlNoEvidence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNoEvidence.Location = New System.Drawing.Point(0, 37)
        Me.pnlNoEvidence.Name = "pnlNoEvidence"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlNoEvidence, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlNoEvidence, Nothing)
        Me.pnlNoEvidence.Size = New System.Drawing.Size(465, 242)
        Me.pnlNoEvidence.TabIndex = 78
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(75, 65)
        Me.Label11.Name = "Label11"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label11, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label11, Nothing)
        Me.Label11.Size = New System.Drawing.Size(305, 25)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "NO EVIDENCE REFERENCED"
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.btnSearchEvidence)
        Me.pnlSearch.Controls.Add(Me.lblEvidenceIDInput)
        Me.pnlSearch.Controls.Add(Me.txtEvidenceIDInput)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlSearch, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlSearch, Nothing)
        Me.pnlSearch.Size = New System.Drawing.Size(465, 37)
        Me.pnlSearch.TabIndex = 77
        '
        'btnSearchEvidence
        '
        Me.btnSearchEvidence.Location = New System.Drawing.Point(287, 7)
        Me.btnSearchEvidence.Name = "btnSearchEvidence"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnSearchEvidence, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnSearchEvidence, Nothing)
        Me.btnSearchEvidence.Size = New System.Drawing.Size(107, 22)
        Me.btnSearchEvidence.TabIndex = 81
        Me.btnSearchEvidence.Text = "Search Evidence"
        Me.btnSearchEvidence.UseVisualStyleBackColor = True
        '
        'lblEvidenceIDInput
        '
        Me.lblEvidenceIDInput.AutoSize = True
        Me.lblEvidenceIDInput.Location = New System.Drawing.Point(18, 12)
        Me.lblEvidenceIDInput.Name = "lblEvidenceIDInput"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEvidenceIDInput, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEvidenceIDInput, Nothing)
        Me.lblEvidenceIDInput.Size = New System.Drawing.Size(113, 13)
        Me.lblEvidenceIDInput.TabIndex = 84
        Me.lblEvidenceIDInput.Text = "Evidence Label Swipe"
        '
        'txtEvidenceIDInput
        '
        Me.txtEvidenceIDInput.AcceptsReturn = True
        Me.txtEvidenceIDInput.AcceptsTab = True
        Me.txtEvidenceIDInput.Location = New System.Drawing.Point(137, 9)
        Me.txtEvidenceIDInput.Name = "txtEvidenceIDInput"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtEvidenceIDInput, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtEvidenceIDInput, Nothing)
        Me.txtEvidenceIDInput.Size = New System.Drawing.Size(144, 20)
        Me.txtEvidenceIDInput.TabIndex = 80
        '
        '_pnlBottom_Toolbars_Dock_Area_Left
        '
        Me._pnlBottom_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBottom_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.AliceBlue
        Me._pnlBottom_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlBottom_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBottom_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 27)
        Me._pnlBottom_Toolbars_Dock_Area_Left.Name = "_pnlBottom_Toolbars_Dock_Area_Left"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlBottom_Toolbars_Dock_Area_Left, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlBottom_Toolbars_Dock_Area_Left, Nothing)
        Me._pnlBottom_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 279)
        Me._pnlBottom_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmEvidence
        '
        'utmEvidence
        '
        Me.utmEvidence.DesignerFlags = 1
        Me.utmEvidence.DockWithinContainer = Me.pnlBottom
        UltraToolbar6.DockedColumn = 0
        UltraToolbar6.DockedRow = 0
        UltraToolbar6.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool6, PopupMenuTool6, ButtonTool17})
        UltraToolbar6.Text = "utbEvidence"
        Me.utmEvidence.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar6})
        Me.utmEvidence.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance27.BackColor = System.Drawing.Color.AliceBlue
        Appearance27.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance27.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
        Me.utmEvidence.ToolbarSettings.Appearance = Appearance27
        Me.utmEvidence.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmEvidence.ToolbarSettings.GrabHandleStyle = CType(1, Infragistics.Win.UltraWinToolbars.GrabHandleStyle)
        Appearance31.FontData.BoldAsString = "True"
        Appearance31.FontData.Name = "Tahoma"
        Appearance31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance31.TextHAlignAsString = "Left"
        LabelTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance31
        LabelTool7.SharedPropsInternal.Caption = "Evidence Info"
        PopupMenuTool7.SharedPropsInternal.Caption = "Options"
        ButtonTool30.InstanceProps.IsFirstInGroup = True
        PopupMenuTool7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool27, ButtonTool28, ButtonTool29, ButtonTool30})
        ButtonTool21.SharedPropsInternal.Caption = "Create New Evidence Record"
        ButtonTool22.SharedPropsInternal.Caption = "Search For An Existing Evidence Record"
        ButtonTool23.SharedPropsInternal.Caption = "Do Not Reference Any Evidence Record For This Exhibit"
        ButtonTool24.SharedPropsInternal.Caption = "Delete This Evidence Record (requires override)"
        Appearance28.Image = My.Resources.Resources.Printer_32
        ButtonTool25.SharedPropsInternal.AppearancesLarge.Appearance = Appearance28
        Appearance29.Image = My.Resources.Resources.Printer_16
        ButtonTool25.SharedPropsInternal.AppearancesSmall.Appearance = Appearance29
        ButtonTool25.SharedPropsInternal.Caption = "Print Label"
        Me.utmEvidence.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool7, PopupMenuTool7, ButtonTool21, ButtonTool22, ButtonTool23, ButtonTool24, ButtonTool25})
        '
        '_pnlBottom_Toolbars_Dock_Area_Right
        '
        Me._pnlBottom_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBottom_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.AliceBlue
        Me._pnlBottom_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlBottom_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBottom_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(465, 27)
        Me._pnlBottom_Toolbars_Dock_Area_Right.Name = "_pnlBottom_Toolbars_Dock_Area_Right"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlBottom_Toolbars_Dock_Area_Right, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlBottom_Toolbars_Dock_Area_Right, Nothing)
        Me._pnlBottom_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 279)
        Me._pnlBottom_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmEvidence
        '
        '_pnlBottom_Toolbars_Dock_Area_Bottom
        '
        Me._pnlBottom_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBottom_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.AliceBlue
        Me._pnlBottom_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlBottom_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBottom_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 306)
        Me._pnlBottom_Toolbars_Dock_Area_Bottom.Name = "_pnlBottom_Toolbars_Dock_Area_Bottom"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlBottom_Toolbars_Dock_Area_Bottom, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlBottom_Toolbars_Dock_Area_Bottom, Nothing)
        Me._pnlBottom_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(465, 0)
        Me._pnlBottom_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmEvidence
        '
        '_pnlBottom_Toolbars_Dock_Area_Top
        '
        Me._pnlBottom_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlBottom_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.AliceBlue
        Me._pnlBottom_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlBottom_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlBottom_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlBottom_Toolbars_Dock_Area_Top.Name = "_pnlBottom_Toolbars_Dock_Area_Top"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me._pnlBottom_Toolbars_Dock_Area_Top, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me._pnlBottom_Toolbars_Dock_Area_Top, Nothing)
        Me._pnlBottom_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(465, 27)
        Me._pnlBottom_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmEvidence
        '
        'ugbExhibit
        '
        Me.ugbExhibit.Controls.Add(Me.pnlAssignedToInformation)
        Me.ugbExhibit.Dock = System.Windows.Forms.DockStyle.Top
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance30.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance30.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance30.FontData.BoldAsString = "True"
        Appearance30.FontData.Name = "Tahoma"
        Me.ugbExhibit.HeaderAppearance = Appearance30
        Me.ugbExhibit.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbExhibit.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbExhibit.Location = New System.Drawing.Point(0, 0)
        Me.ugbExhibit.Name = "ugbExhibit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbExhibit, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbExhibit, Nothing)
        Me.ugbExhibit.Size = New System.Drawing.Size(465, 250)
        Me.ugbExhibit.TabIndex = 39
        Me.ugbExhibit.Text = "Exhibit Info"
        Me.ugbExhibit.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlAssignedToInformation
        '
        Me.pnlAssignedToInformation.AutoScroll = True
        Me.pnlAssignedToInformation.Controls.Add(Me.LookupComboBox1)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label12)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label10)
        Me.pnlAssignedToInformation.Controls.Add(Me.ptgdbExhibitIDDate)
        Me.pnlAssignedToInformation.Controls.Add(Me.txtCEComment)
        Me.pnlAssignedToInformation.Controls.Add(Me.txtExhibitID)
        Me.pnlAssignedToInformation.Controls.Add(Me.txtExhibit)
        Me.pnlAssignedToInformation.Controls.Add(Me.cboSubmitByCasePartyID)
        Me.pnlAssignedToInformation.Controls.Add(Me.txtCEDescription)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label5)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label17)
        Me.pnlAssignedToInformation.Controls.Add(Me.ptgdbExhibitDate)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label18)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label4)
        Me.pnlAssignedToInformation.Controls.Add(Me.cboCaseEventID)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label3)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label2)
        Me.pnlAssignedToInformation.Controls.Add(Me.Label1)
        Me.pnlAssignedToInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAssignedToInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlAssignedToInformation.Name = "pnlAssignedToInformation"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlAssignedToInformation, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlAssignedToInformation, Nothing)
        Me.pnlAssignedToInformation.Size = New System.Drawing.Size(459, 226)
        Me.pnlAssignedToInformation.TabIndex = 6
        '
        'LookupComboBox1
        '
        Me.LookupComboBox1.AllowedLookupCodes = ""
        Me.LookupComboBox1.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.DescriptionOnly
        Me.LookupComboBox1.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Combobox
        Me.LookupComboBox1.FormattingEnabled = True
        Me.LookupComboBox1.InGrid = False
        Me.LookupComboBox1.Location = New System.Drawing.Point(91, 117)
        Me.LookupComboBox1.LookupGroup = "EvidenceSubmitFor"
        Me.LookupComboBox1.MaxWidth = 356
        Me.LookupComboBox1.Name = "LookupComboBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.LookupComboBox1, "SubmitFor")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.LookupComboBox1, "CaseEvidence")
        Me.LookupComboBox1.ReadOnly = False
        Me.LookupComboBox1.SelectedCode = ""
        Me.LookupComboBox1.SelectedItem = Nothing
        Me.LookupComboBox1.SelectedValue = ""
        Me.LookupComboBox1.Size = New System.Drawing.Size(356, 21)
        Me.LookupComboBox1.TabAfterSelection = False
        Me.LookupComboBox1.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 121)
        Me.Label12.Name = "Label12"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label12, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label12, Nothing)
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Presented For"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(173, 44)
        Me.Label10.Name = "Label10"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label10, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label10, Nothing)
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Date"
        '
        'ptgdbExhibitIDDate
        '
        Me.ptgdbExhibitIDDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbExhibitIDDate.IsInFrmScanBatch = False
        Me.ptgdbExhibitIDDate.Location = New System.Drawing.Point(208, 41)
        Me.ptgdbExhibitIDDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbExhibitIDDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbExhibitIDDate.Name = "ptgdbExhibitIDDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbExhibitIDDate, "ExhibitIDDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbExhibitIDDate, "CaseEvidence")
        Me.ptgdbExhibitIDDate.Size = New System.Drawing.Size(134, 20)
        Me.ptgdbExhibitIDDate.TabIndex = 26
        Me.ptgdbExhibitIDDate.Value = New Date(CType(0, Long))
        '
        'txtCEComment
        '
        Me.txtCEComment.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCEComment.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCEComment.Location = New System.Drawing.Point(90, 168)
        Me.txtCEComment.Multiline = True
        Me.txtCEComment.Name = "txtCEComment"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCEComment, "Comment")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCEComment, "CaseEvidence")
        Me.txtCEComment.Size = New System.Drawing.Size(357, 52)
        Me.txtCEComment.TabIndex = 25
        '
        'txtExhibitID
        '
        Me.txtExhibitID.Location = New System.Drawing.Point(90, 41)
        Me.txtExhibitID.Name = "txtExhibitID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtExhibitID, "ExhibitID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtExhibitID, "CaseEvidence")
        Me.txtExhibitID.Size = New System.Drawing.Size(66, 20)
        Me.txtExhibitID.TabIndex = 5
        '
        'txtExhibit
        '
        Me.txtExhibit.Location = New System.Drawing.Point(90, 17)
        Me.txtExhibit.Name = "txtExhibit"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtExhibit, "Exhibit")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtExhibit, "CaseEvidence")
        Me.txtExhibit.Size = New System.Drawing.Size(66, 20)
        Me.txtExhibit.TabIndex = 1
        '
        'cboSubmitByCasePartyID
        '
        Me.cboSubmitByCasePartyID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSubmitByCasePartyID.FormattingEnabled = True
        Me.cboSubmitByCasePartyID.Location = New System.Drawing.Point(90, 91)
        Me.cboSubmitByCasePartyID.Name = "cboSubmitByCasePartyID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboSubmitByCasePartyID, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboSubmitByCasePartyID, "")
        Me.cboSubmitByCasePartyID.Size = New System.Drawing.Size(357, 21)
        Me.cboSubmitByCasePartyID.TabIndex = 15
        '
        'txtCEDescription
        '
        Me.txtCEDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCEDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCEDescription.Location = New System.Drawing.Point(90, 143)
        Me.txtCEDescription.Name = "txtCEDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtCEDescription, "Description")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtCEDescription, "CaseEvidence")
        Me.txtCEDescription.Size = New System.Drawing.Size(357, 20)
        Me.txtCEDescription.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 94)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Presented By"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 171)
        Me.Label17.Name = "Label17"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label17, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label17, Nothing)
        Me.Label17.Size = New System.Drawing.Size(56, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Comments"
        '
        'ptgdbExhibitDate
        '
        Me.ptgdbExhibitDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptgdbExhibitDate.IsInFrmScanBatch = False
        Me.ptgdbExhibitDate.Location = New System.Drawing.Point(208, 16)
        Me.ptgdbExhibitDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptgdbExhibitDate.MinDate = New Date(CType(0, Long))
        Me.ptgdbExhibitDate.Name = "ptgdbExhibitDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptgdbExhibitDate, "ExhibitDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptgdbExhibitDate, "CaseEvidence")
        Me.ptgdbExhibitDate.Size = New System.Drawing.Size(134, 20)
        Me.ptgdbExhibitDate.TabIndex = 8
        Me.ptgdbExhibitDate.Value = New Date(CType(0, Long))
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 146)
        Me.Label18.Name = "Label18"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label18, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label18, "")
        Me.Label18.Size = New System.Drawing.Size(60, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Description"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 68)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Case Event"
        '
        'cboCaseEventID
        '
        Me.cboCaseEventID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCaseEventID.FormattingEnabled = True
        Me.cboCaseEventID.Location = New System.Drawing.Point(90, 65)
        Me.cboCaseEventID.Name = "cboCaseEventID"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboCaseEventID, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboCaseEventID, "")
        Me.cboCaseEventID.Size = New System.Drawing.Size(357, 21)
        Me.cboCaseEventID.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(173, 19)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 44)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Exhibit ID"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Exhibit"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter1, Nothing)
        Me.Splitter1.Size = New System.Drawing.Size(3, 242)
        Me.Splitter1.TabIndex = 98
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 250)
        Me.Splitter2.Name = "Splitter2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter2, Nothing)
        Me.Splitter2.Size = New System.Drawing.Size(465, 3)
        Me.Splitter2.TabIndex = 42
        Me.Splitter2.TabStop = False
        '
        'ucCaseEvidence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucCaseEvidence"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(467, 558)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom_Fill_Panel.ResumeLayout(False)
        Me.pnlEvidence.ResumeLayout(False)
        Me.pnlEvidence.PerformLayout()
        Me.pnlNoEvidence.ResumeLayout(False)
        Me.pnlNoEvidence.PerformLayout()
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        CType(Me.utmEvidence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbExhibit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbExhibit.ResumeLayout(False)
        Me.pnlAssignedToInformation.ResumeLayout(False)
        Me.pnlAssignedToInformation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents ugbExhibit As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlAssignedToInformation As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCaseEventID As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents cboSubmitByCasePartyID As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtExhibitID As System.Windows.Forms.TextBox
    Friend WithEvents txtExhibit As System.Windows.Forms.TextBox
    Friend WithEvents txtCEComment As System.Windows.Forms.TextBox
    Friend WithEvents txtCEDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _pnlBottom_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmEvidence As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlBottom_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBottom_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlBottom_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlEvidence As System.Windows.Forms.Panel
    Friend WithEvents btnSearchEvidence As System.Windows.Forms.Button
    Friend WithEvents lblEvidenceIDInput As System.Windows.Forms.Label
    Friend WithEvents txtEvidenceIDInput As System.Windows.Forms.TextBox
    Friend WithEvents cboEvidenceSecurity As System.Windows.Forms.ComboBox
    Friend WithEvents lblEvidenceSecurity As System.Windows.Forms.Label
    Friend WithEvents lblEvidenceID As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents pnlNoEvidence As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkBioHazard As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentLocation As System.Windows.Forms.Label
    Friend WithEvents cboEvidenceTypeID As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkHold As System.Windows.Forms.CheckBox
    Friend WithEvents LookupComboBox1 As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnSelectLocation As System.Windows.Forms.Button
    Friend WithEvents ptgdbExhibitDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents ptgdbExhibitIDDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbReleaseDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

End Class
