Imports System.ComponentModel
Imports Infragistics.Win.Misc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePartiesGroup
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    Private _casePartyType As FENRIZA.Court.Business.cCasePartyType
    Private _LastContextMenuEventArgs As FENRIZA.DradaNo.Events.ContextMenuRequestedEventArgs
    Private _parentControl As ucCaseParties2
    Private _headerStyle As C1.Win.C1FlexGrid.CellStyle
    Private _itemStyleA As C1.Win.C1FlexGrid.CellStyle
    Private _itemStyleB As C1.Win.C1FlexGrid.CellStyle
    Private _currentCaseParty As FENRIZA.Court.Business.cCaseParty
    Public Event ShowAddPartyDropDown As ShowAddPartyDropDownEventHandler
    Public Event CasePartySelected As CasePartySelectedEventHandler
    Public Event ShowPartiesTab As ShowPartiesTabEventHandler
    Public Event PartyTypeChanged As PartyTypeChangedEventHandler
    Private _ParentHasDetails As Boolean
    Private _lookupList As FENRIZA.Court.Business.cLookups
    Private _listCP As List(Of FENRIZA.Court.Business.cCaseParty)
    Public Event ColumnResized As ColumnResizedEventHandler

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
        components = New Global.System.ComponentModel.Container
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePartiesGroup))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.ugbPartyType = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblPage = New System.Windows.Forms.Label
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlGridCols = New System.Windows.Forms.Panel
        Me.fgHeader = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddJudge = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddPlaintiff = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddDefendant = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddVictim = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddWitness = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddBondDepositor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddBondInsurance = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddOfficer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddAttorney = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditParty = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteParty = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditRestitution = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMakePrimary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSealParty = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExpungeParty = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConfidentialParty = New System.Windows.Forms.ToolStripMenuItem
        Me.btnViewAttorneyInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.btnChangePartyType = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChangeParty = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAssignAttorney = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsPROB = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeactivate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuActivate = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEditAttorneyInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlMain.SuspendLayout()
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyType.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGridCols.SuspendLayout()
        CType(Me.fgHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMenu.SuspendLayout()
        Me.cmsPROB.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.ugbPartyType)
        Me.pnlMain.Controls.Add(Me.pnlGridCols)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(390, 318)
        Me.pnlMain.TabIndex = 0
        '
        'ugbPartyType
        '
        Me.ugbPartyType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.ugbPartyType.Controls.Add(Me.lblPage)
        Me.ugbPartyType.Controls.Add(Me.fg)
        Me.ugbPartyType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbPartyType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        appearance1.FontData.BoldAsString = "True"
        appearance1.FontData.SizeInPoints = 8.0!
        appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
        appearance1.TextHAlignAsString = "Left"
        Me.ugbPartyType.HeaderAppearance = appearance1
        Me.ugbPartyType.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ugbPartyType.Location = New System.Drawing.Point(0, 20)
        Me.ugbPartyType.Name = "ugbPartyType"
        Me.ugbPartyType.Size = New System.Drawing.Size(390, 298)
        Me.ugbPartyType.TabIndex = 0
        Me.ugbPartyType.Text = "PartyType"
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.BackColor = System.Drawing.Color.Transparent
        Me.lblPage.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPage.ForeColor = System.Drawing.Color.Red
        Me.lblPage.Location = New System.Drawing.Point(280, 1)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(53, 17)
        Me.lblPage.TabIndex = 5
        Me.lblPage.Text = "Aa-Mn"
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fg.Location = New System.Drawing.Point(0, 19)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 13
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.Fixed = 0
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(390, 279)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 4
        '
        'pnlGridCols
        '
        Me.pnlGridCols.Controls.Add(Me.fgHeader)
        Me.pnlGridCols.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGridCols.Location = New System.Drawing.Point(0, 0)
        Me.pnlGridCols.Name = "pnlGridCols"
        Me.pnlGridCols.Size = New System.Drawing.Size(390, 20)
        Me.pnlGridCols.TabIndex = 1
        '
        'fgHeader
        '
        Me.fgHeader.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgHeader.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgHeader.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgHeader.BackColor = System.Drawing.Color.AliceBlue
        Me.fgHeader.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgHeader.ColumnInfo = resources.GetString("fgHeader.ColumnInfo")
        Me.fgHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgHeader.ExtendLastCol = True
        Me.fgHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgHeader.Location = New System.Drawing.Point(0, 0)
        Me.fgHeader.Name = "fgHeader"
        Me.fgHeader.Rows.Count = 1
        Me.fgHeader.Rows.DefaultSize = 19
        Me.fgHeader.Rows.MinSize = 20
        Me.fgHeader.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgHeader.Size = New System.Drawing.Size(390, 20)
        Me.fgHeader.StyleInfo = resources.GetString("fgHeader.StyleInfo")
        Me.fgHeader.TabIndex = 5
        '
        'cmsMenu
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddJudge, Me.mnuAddPlaintiff, Me.mnuAddDefendant, Me.mnuAddVictim, Me.mnuAddWitness, Me.mnuAddBondDepositor, Me.mnuAddBondInsurance, Me.mnuAddOfficer, Me.mnuAddAttorney, Me.mnuEditParty, Me.mnuDeleteParty, Me.mnuEditRestitution, Me.mnuMakePrimary, Me.mnuSealParty, Me.mnuExpungeParty, Me.mnuConfidentialParty, Me.btnViewAttorneyInfo, Me.btnEditAttorneyInfo, Me.btnChangePartyType, Me.mnuChangeParty, Me.mnuAssignAttorney})
        Me.cmsMenu.Name = "cmsTreeView"
        Me.cmsMenu.Size = New System.Drawing.Size(221, 488)
        '
        'mnuAddJudge
        '
        Me.mnuAddJudge.Name = "mnuAddJudge"
        Me.mnuAddJudge.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddJudge.Tag = "JDG"
        Me.mnuAddJudge.Text = "Add Judge"
        '
        'mnuAddPlaintiff
        '
        Me.mnuAddPlaintiff.Name = "mnuAddPlaintiff"
        Me.mnuAddPlaintiff.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddPlaintiff.Tag = "PLTF"
        Me.mnuAddPlaintiff.Text = "Add Plaintiff"
        '
        'mnuAddDefendant
        '
        Me.mnuAddDefendant.Name = "mnuAddDefendant"
        Me.mnuAddDefendant.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddDefendant.Tag = "DEF"
        Me.mnuAddDefendant.Text = "Add Defendant"
        '
        'mnuAddVictim
        '
        Me.mnuAddVictim.Name = "mnuAddVictim"
        Me.mnuAddVictim.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddVictim.Tag = "VICT"
        Me.mnuAddVictim.Text = "Add Victim"
        '
        'mnuAddWitness
        '
        Me.mnuAddWitness.Name = "mnuAddWitness"
        Me.mnuAddWitness.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddWitness.Tag = "WIT"
        Me.mnuAddWitness.Text = "Add Witness"
        '
        'mnuAddBondDepositor
        '
        Me.mnuAddBondDepositor.Name = "mnuAddBondDepositor"
        Me.mnuAddBondDepositor.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddBondDepositor.Tag = "BD"
        Me.mnuAddBondDepositor.Text = "Add Bond Depositor"
        '
        'mnuAddBondInsurance
        '
        Me.mnuAddBondInsurance.Name = "mnuAddBondInsurance"
        Me.mnuAddBondInsurance.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddBondInsurance.Tag = "BI"
        Me.mnuAddBondInsurance.Text = "Add Bond Insurance"
        '
        'mnuAddOfficer
        '
        Me.mnuAddOfficer.Name = "mnuAddOfficer"
        Me.mnuAddOfficer.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddOfficer.Tag = "OFF"
        Me.mnuAddOfficer.Text = "Add Officer"
        '
        'mnuAddAttorney
        '
        Me.mnuAddAttorney.Name = "mnuAddAttorney"
        Me.mnuAddAttorney.Size = New System.Drawing.Size(220, 22)
        Me.mnuAddAttorney.Tag = "ATT"
        Me.mnuAddAttorney.Text = "Add Attorney"
        '
        'mnuEditParty
        '
        Me.mnuEditParty.Name = "mnuEditParty"
        Me.mnuEditParty.Size = New System.Drawing.Size(220, 22)
        Me.mnuEditParty.Text = "Edit Party"
        '
        'mnuDeleteParty
        '
        Me.mnuDeleteParty.Name = "mnuDeleteParty"
        Me.mnuDeleteParty.Size = New System.Drawing.Size(220, 22)
        Me.mnuDeleteParty.Text = "Remove Party"
        '
        'mnuEditRestitution
        '
        Me.mnuEditRestitution.Name = "mnuEditRestitution"
        Me.mnuEditRestitution.Size = New System.Drawing.Size(220, 22)
        Me.mnuEditRestitution.Tag = "VICT"
        Me.mnuEditRestitution.Text = "Edit Restitution Information"
        '
        'mnuMakePrimary
        '
        Me.mnuMakePrimary.Name = "mnuMakePrimary"
        Me.mnuMakePrimary.Size = New System.Drawing.Size(220, 22)
        Me.mnuMakePrimary.Text = "Make Primary"
        Me.mnuMakePrimary.Visible = False
        '
        'mnuSealParty
        '
        Me.mnuSealParty.Name = "mnuSealParty"
        Me.mnuSealParty.Size = New System.Drawing.Size(220, 22)
        Me.mnuSealParty.Text = "Seal"
        '
        'mnuExpungeParty
        '
        Me.mnuExpungeParty.Name = "mnuExpungeParty"
        Me.mnuExpungeParty.Size = New System.Drawing.Size(220, 22)
        Me.mnuExpungeParty.Text = "Expunge"
        '
        'mnuConfidentialParty
        '
        Me.mnuConfidentialParty.Name = "mnuConfidentialParty"
        Me.mnuConfidentialParty.Size = New System.Drawing.Size(220, 22)
        Me.mnuConfidentialParty.Text = "Confidential"
        '
        'btnViewAttorneyInfo
        '
        Me.btnViewAttorneyInfo.Name = "btnViewAttorneyInfo"
        Me.btnViewAttorneyInfo.Size = New System.Drawing.Size(220, 22)
        Me.btnViewAttorneyInfo.Text = "View Attorney Information"
        '
        'btnChangePartyType
        '
        Me.btnChangePartyType.Name = "btnChangePartyType"
        Me.btnChangePartyType.Size = New System.Drawing.Size(220, 22)
        Me.btnChangePartyType.Text = "Change Party Type"
        '
        'mnuChangeParty
        '
        Me.mnuChangeParty.Name = "mnuChangeParty"
        Me.mnuChangeParty.Size = New System.Drawing.Size(220, 22)
        Me.mnuChangeParty.Text = "Change Party"
        '
        'mnuAssignAttorney
        '
        Me.mnuAssignAttorney.Name = "mnuAssignAttorney"
        Me.mnuAssignAttorney.Size = New System.Drawing.Size(220, 22)
        Me.mnuAssignAttorney.Text = "Assign To Party"
        Me.mnuAssignAttorney.Visible = False
        '
        'cmsPROB
        '
        Me.cmsPROB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeactivate, Me.mnuActivate})
        Me.cmsPROB.Name = "cmsPROB"
        Me.cmsPROB.Size = New System.Drawing.Size(130, 48)
        '
        'mnuDeactivate
        '
        Me.mnuDeactivate.Name = "mnuDeactivate"
        Me.mnuDeactivate.Size = New System.Drawing.Size(129, 22)
        Me.mnuDeactivate.Text = "Deactivate"
        '
        'mnuActivate
        '
        Me.mnuActivate.Name = "mnuActivate"
        Me.mnuActivate.Size = New System.Drawing.Size(129, 22)
        Me.mnuActivate.Text = "Activate"
        '
        'btnEditAttorneyInfo
        '
        Me.btnEditAttorneyInfo.Name = "btnEditAttorneyInfo"
        Me.btnEditAttorneyInfo.Size = New System.Drawing.Size(220, 22)
        Me.btnEditAttorneyInfo.Text = "Edit Attorney Information"
        '
        'ucCasePartiesGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucCasePartiesGroup"
        Me.Size = New System.Drawing.Size(390, 318)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyType.ResumeLayout(False)
        Me.ugbPartyType.PerformLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGridCols.ResumeLayout(False)
        CType(Me.fgHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMenu.ResumeLayout(False)
        Me.cmsPROB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddJudge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddPlaintiff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddDefendant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddVictim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddWitness As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddBondDepositor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddBondInsurance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddOfficer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddAttorney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditParty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteParty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditRestitution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMakePrimary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSealParty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExpungeParty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConfidentialParty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlGridCols As System.Windows.Forms.Panel
    Friend WithEvents fgHeader As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmsPROB As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeactivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuActivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents btnViewAttorneyInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnChangePartyType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangeParty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAssignAttorney As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ugbPartyType As UltraGroupBox
    Friend WithEvents btnEditAttorneyInfo As ToolStripMenuItem
End Class
