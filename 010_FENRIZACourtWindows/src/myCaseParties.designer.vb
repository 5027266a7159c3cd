<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class myCaseParties
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(myCaseParties))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Case Parties")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("AddParty")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ManagePartyAlert")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteParty")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("JudgeHistory")
        Dim PopupMenuTool8 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("AddParty")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteParty")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("JudgeHistory")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ManagePartyAlert")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlDetails = New System.Windows.Forms.Panel
        Me.myCaseParties_Fill_Panel = New System.Windows.Forms.Panel
        Me._myCaseParties_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._myCaseParties_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._myCaseParties_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._myCaseParties_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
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
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.myCaseParties_Fill_Panel.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scMain.Panel1.Controls.Add(Me.fg)
        Me.scMain.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.scMain.Panel2.Controls.Add(Me.pnlDetails)
        Me.scMain.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.scMain.Size = New System.Drawing.Size(1012, 444)
        Me.scMain.SplitterDistance = 386
        Me.scMain.SplitterWidth = 2
        Me.scMain.TabIndex = 3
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
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 13
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(385, 444)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 3
        '
        'pnlDetails
        '
        Me.pnlDetails.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetails.Location = New System.Drawing.Point(1, 0)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(623, 444)
        Me.pnlDetails.TabIndex = 0
        '
        'myCaseParties_Fill_Panel
        '
        Me.myCaseParties_Fill_Panel.Controls.Add(Me.scMain)
        Me.myCaseParties_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.myCaseParties_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myCaseParties_Fill_Panel.Location = New System.Drawing.Point(0, 52)
        Me.myCaseParties_Fill_Panel.Name = "myCaseParties_Fill_Panel"
        Me.myCaseParties_Fill_Panel.Size = New System.Drawing.Size(1012, 444)
        Me.myCaseParties_Fill_Panel.TabIndex = 0
        '
        '_myCaseParties_Toolbars_Dock_Area_Left
        '
        Me._myCaseParties_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._myCaseParties_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._myCaseParties_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._myCaseParties_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._myCaseParties_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 52)
        Me._myCaseParties_Toolbars_Dock_Area_Left.Name = "_myCaseParties_Toolbars_Dock_Area_Left"
        Me._myCaseParties_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 444)
        Me._myCaseParties_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, ButtonTool1, ButtonTool2, ButtonTool5})
        UltraToolbar1.Text = "Case Parties"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Flat
        PopupMenuTool8.SharedPropsInternal.Caption = "Add Party"
        Appearance4.Image = My.Resources.Resources.delete_party_16
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool10.SharedPropsInternal.Caption = "Delete Party"
        Appearance5.Image = My.Resources.Resources.History_16
        ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool3.SharedPropsInternal.Caption = "Judge History"
        ButtonTool3.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        ButtonTool3.SharedPropsInternal.ToolTipText = "Judge History"
        Appearance6.Image = My.Resources.Resources.CaseAlerts2_16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool4.SharedPropsInternal.Caption = "Party Alert"
        ButtonTool4.SharedPropsInternal.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool8, ButtonTool10, ButtonTool3, ButtonTool4})
        '
        '_myCaseParties_Toolbars_Dock_Area_Right
        '
        Me._myCaseParties_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._myCaseParties_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._myCaseParties_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._myCaseParties_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._myCaseParties_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1012, 52)
        Me._myCaseParties_Toolbars_Dock_Area_Right.Name = "_myCaseParties_Toolbars_Dock_Area_Right"
        Me._myCaseParties_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 444)
        Me._myCaseParties_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_myCaseParties_Toolbars_Dock_Area_Top
        '
        Me._myCaseParties_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._myCaseParties_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._myCaseParties_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._myCaseParties_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._myCaseParties_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._myCaseParties_Toolbars_Dock_Area_Top.Name = "_myCaseParties_Toolbars_Dock_Area_Top"
        Me._myCaseParties_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1012, 28)
        Me._myCaseParties_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_myCaseParties_Toolbars_Dock_Area_Bottom
        '
        Me._myCaseParties_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._myCaseParties_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._myCaseParties_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._myCaseParties_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._myCaseParties_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 496)
        Me._myCaseParties_Toolbars_Dock_Area_Bottom.Name = "_myCaseParties_Toolbars_Dock_Area_Bottom"
        Me._myCaseParties_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1012, 0)
        Me._myCaseParties_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'cmsMenu
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddJudge, Me.mnuAddPlaintiff, Me.mnuAddDefendant, Me.mnuAddVictim, Me.mnuAddWitness, Me.mnuAddBondDepositor, Me.mnuAddBondInsurance, Me.mnuAddOfficer, Me.mnuAddAttorney, Me.mnuEditParty, Me.mnuDeleteParty, Me.mnuEditRestitution, Me.mnuMakePrimary, Me.mnuSealParty, Me.mnuExpungeParty, Me.mnuConfidentialParty})
        Me.cmsMenu.Name = "cmsTreeView"
        Me.cmsMenu.Size = New System.Drawing.Size(221, 378)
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
        'myCaseParties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.myCaseParties_Fill_Panel)
        Me.Controls.Add(Me._myCaseParties_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._myCaseParties_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._myCaseParties_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._myCaseParties_Toolbars_Dock_Area_Bottom)
        Me.Name = "myCaseParties"
        Me.Size = New System.Drawing.Size(1012, 496)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.myCaseParties_Fill_Panel.ResumeLayout(False)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents myCaseParties_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _myCaseParties_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _myCaseParties_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _myCaseParties_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _myCaseParties_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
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
End Class
