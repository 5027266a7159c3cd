<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAppeal
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.DisposeToolbars(utmAppeal)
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAppeal))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmAppeal1")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("NewAppeal")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteAppeal")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddCase")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveCase")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EditParties")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Record")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddCase")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("EditParties")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Record")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveCase")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveAppellant")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("NewAppeal")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("DeleteAppeal")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddAppellee")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("RemoveAppellee")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.spMainHorizontal = New System.Windows.Forms.SplitContainer()
        Me.pnlspMainHorizontal_Top_Base = New System.Windows.Forms.Panel()
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel = New System.Windows.Forms.Panel()
        Me.fenrizaDispDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboDisposition = New System.Windows.Forms.ComboBox()
        Me.ugbAppellee = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.listAppellees = New System.Windows.Forms.ListView()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ugbAppellants = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.listAppellants = New System.Windows.Forms.ListView()
        Me.ugbCases = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlInsuranceInformation = New System.Windows.Forms.Panel()
        Me.listCases = New System.Windows.Forms.ListView()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.fgAppeal = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.utmAppeal = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlspMainHorizontal_Bottom_Base = New System.Windows.Forms.Panel()
        Me.pnlBlank = New System.Windows.Forms.Panel()
        Me.pnlucAppealRecord = New System.Windows.Forms.Panel()
        Me.cmsAttorney = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddAttorney = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAttorney = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBase.SuspendLayout()
        CType(Me.spMainHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spMainHorizontal.Panel1.SuspendLayout()
        Me.spMainHorizontal.Panel2.SuspendLayout()
        Me.spMainHorizontal.SuspendLayout()
        Me.pnlspMainHorizontal_Top_Base.SuspendLayout()
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.SuspendLayout()
        CType(Me.ugbAppellee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAppellee.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ugbAppellants, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbAppellants.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ugbCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCases.SuspendLayout()
        Me.pnlInsuranceInformation.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fgAppeal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmAppeal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlspMainHorizontal_Bottom_Base.SuspendLayout()
        Me.cmsAttorney.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.spMainHorizontal)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1041, 613)
        Me.pnlBase.TabIndex = 0
        '
        'spMainHorizontal
        '
        Me.spMainHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMainHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.spMainHorizontal.Name = "spMainHorizontal"
        Me.spMainHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spMainHorizontal.Panel1
        '
        Me.spMainHorizontal.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.spMainHorizontal.Panel1.Controls.Add(Me.pnlspMainHorizontal_Top_Base)
        Me.spMainHorizontal.Panel1.Padding = New System.Windows.Forms.Padding(1)
        '
        'spMainHorizontal.Panel2
        '
        Me.spMainHorizontal.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.spMainHorizontal.Panel2.Controls.Add(Me.pnlspMainHorizontal_Bottom_Base)
        Me.spMainHorizontal.Panel2.Padding = New System.Windows.Forms.Padding(1)
        Me.spMainHorizontal.Size = New System.Drawing.Size(1041, 613)
        Me.spMainHorizontal.SplitterDistance = 150
        Me.spMainHorizontal.SplitterWidth = 3
        Me.spMainHorizontal.TabIndex = 0
        '
        'pnlspMainHorizontal_Top_Base
        '
        Me.pnlspMainHorizontal_Top_Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlspMainHorizontal_Top_Base.Controls.Add(Me.pnlspMainHorizontal_Top_Base_Fill_Panel)
        Me.pnlspMainHorizontal_Top_Base.Controls.Add(Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left)
        Me.pnlspMainHorizontal_Top_Base.Controls.Add(Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right)
        Me.pnlspMainHorizontal_Top_Base.Controls.Add(Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom)
        Me.pnlspMainHorizontal_Top_Base.Controls.Add(Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top)
        Me.pnlspMainHorizontal_Top_Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlspMainHorizontal_Top_Base.Location = New System.Drawing.Point(1, 1)
        Me.pnlspMainHorizontal_Top_Base.Name = "pnlspMainHorizontal_Top_Base"
        Me.pnlspMainHorizontal_Top_Base.Size = New System.Drawing.Size(1039, 148)
        Me.pnlspMainHorizontal_Top_Base.TabIndex = 0
        '
        'pnlspMainHorizontal_Top_Base_Fill_Panel
        '
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.fenrizaDispDate)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label2)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.Label1)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.cboDisposition)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.ugbAppellee)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.ugbAppellants)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.ugbCases)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Controls.Add(Me.pnlGrid)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Location = New System.Drawing.Point(0, 28)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Name = "pnlspMainHorizontal_Top_Base_Fill_Panel"
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.Size = New System.Drawing.Size(1039, 120)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.TabIndex = 0
        '
        'fenrizaDispDate
        '
        Me.fenrizaDispDate.BackColor = System.Drawing.Color.AliceBlue
        Me.fenrizaDispDate.IsInFrmScanBatch = False
        Me.fenrizaDispDate.Location = New System.Drawing.Point(798, 90)
        Me.fenrizaDispDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.fenrizaDispDate.MinDate = New Date(CType(0, Long))
        Me.fenrizaDispDate.Name = "fenrizaDispDate"
        Me.fenrizaDispDate.Size = New System.Drawing.Size(92, 21)
        Me.fenrizaDispDate.TabIndex = 17
        Me.fenrizaDispDate.Value = New Date(CType(0, Long))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(738, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Disp Date"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(451, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Disposition"
        '
        'cboDisposition
        '
        Me.cboDisposition.FormattingEnabled = True
        Me.cboDisposition.Location = New System.Drawing.Point(515, 91)
        Me.cboDisposition.Name = "cboDisposition"
        Me.cboDisposition.Size = New System.Drawing.Size(179, 21)
        Me.cboDisposition.TabIndex = 13
        '
        'ugbAppellee
        '
        Me.ugbAppellee.Controls.Add(Me.Panel2)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbAppellee.HeaderAppearance = Appearance1
        Me.ugbAppellee.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbAppellee.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbAppellee.Location = New System.Drawing.Point(781, 0)
        Me.ugbAppellee.Name = "ugbAppellee"
        Me.ugbAppellee.Size = New System.Drawing.Size(248, 84)
        Me.ugbAppellee.TabIndex = 12
        Me.ugbAppellee.Text = "Appellees"
        Me.ugbAppellee.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.listAppellees)
        Me.Panel2.Controls.Add(Me.ListView2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(242, 60)
        Me.Panel2.TabIndex = 6
        '
        'listAppellees
        '
        Me.listAppellees.BackColor = System.Drawing.Color.AliceBlue
        Me.listAppellees.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listAppellees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listAppellees.Location = New System.Drawing.Point(0, 0)
        Me.listAppellees.MultiSelect = False
        Me.listAppellees.Name = "listAppellees"
        Me.listAppellees.Size = New System.Drawing.Size(242, 60)
        Me.listAppellees.TabIndex = 2
        Me.listAppellees.UseCompatibleStateImageBehavior = False
        Me.listAppellees.View = System.Windows.Forms.View.List
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.Color.AliceBlue
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView2.Location = New System.Drawing.Point(0, 0)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(242, 60)
        Me.ListView2.TabIndex = 4
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.List
        '
        'ugbAppellants
        '
        Me.ugbAppellants.Controls.Add(Me.Panel1)
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbAppellants.HeaderAppearance = Appearance2
        Me.ugbAppellants.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbAppellants.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbAppellants.Location = New System.Drawing.Point(572, 0)
        Me.ugbAppellants.Name = "ugbAppellants"
        Me.ugbAppellants.Size = New System.Drawing.Size(210, 84)
        Me.ugbAppellants.TabIndex = 11
        Me.ugbAppellants.Text = "Appellants"
        Me.ugbAppellants.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.listAppellants)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(204, 60)
        Me.Panel1.TabIndex = 6
        '
        'listAppellants
        '
        Me.listAppellants.BackColor = System.Drawing.Color.AliceBlue
        Me.listAppellants.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listAppellants.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listAppellants.Location = New System.Drawing.Point(0, 0)
        Me.listAppellants.MultiSelect = False
        Me.listAppellants.Name = "listAppellants"
        Me.listAppellants.Size = New System.Drawing.Size(204, 60)
        Me.listAppellants.TabIndex = 2
        Me.listAppellants.UseCompatibleStateImageBehavior = False
        Me.listAppellants.View = System.Windows.Forms.View.List
        '
        'ugbCases
        '
        Me.ugbCases.Controls.Add(Me.pnlInsuranceInformation)
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Tahoma"
        Me.ugbCases.HeaderAppearance = Appearance3
        Me.ugbCases.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCases.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCases.Location = New System.Drawing.Point(443, 0)
        Me.ugbCases.Name = "ugbCases"
        Me.ugbCases.Size = New System.Drawing.Size(130, 84)
        Me.ugbCases.TabIndex = 10
        Me.ugbCases.Text = "Other Cases"
        Me.ugbCases.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlInsuranceInformation
        '
        Me.pnlInsuranceInformation.Controls.Add(Me.listCases)
        Me.pnlInsuranceInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInsuranceInformation.Location = New System.Drawing.Point(3, 21)
        Me.pnlInsuranceInformation.Name = "pnlInsuranceInformation"
        Me.pnlInsuranceInformation.Size = New System.Drawing.Size(124, 60)
        Me.pnlInsuranceInformation.TabIndex = 6
        '
        'listCases
        '
        Me.listCases.BackColor = System.Drawing.Color.AliceBlue
        Me.listCases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listCases.Location = New System.Drawing.Point(0, 0)
        Me.listCases.MultiSelect = False
        Me.listCases.Name = "listCases"
        Me.listCases.Size = New System.Drawing.Size(124, 60)
        Me.listCases.TabIndex = 4
        Me.listCases.UseCompatibleStateImageBehavior = False
        Me.listCases.View = System.Windows.Forms.View.List
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.fgAppeal)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(443, 120)
        Me.pnlGrid.TabIndex = 0
        '
        'fgAppeal
        '
        Me.fgAppeal.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgAppeal.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgAppeal.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgAppeal.ColumnInfo = resources.GetString("fgAppeal.ColumnInfo")
        Me.fgAppeal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgAppeal.ExtendLastCol = True
        Me.fgAppeal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgAppeal.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgAppeal.Location = New System.Drawing.Point(0, 0)
        Me.fgAppeal.Name = "fgAppeal"
        Me.fgAppeal.Rows.Count = 1
        Me.fgAppeal.Rows.DefaultSize = 19
        Me.fgAppeal.Rows.MinSize = 20
        Me.fgAppeal.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgAppeal.Size = New System.Drawing.Size(443, 120)
        Me.fgAppeal.StyleInfo = resources.GetString("fgAppeal.StyleInfo")
        Me.fgAppeal.TabIndex = 7
        '
        '_pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left
        '
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left.Name = "_pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left"
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 120)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmAppeal
        '
        'utmAppeal
        '
        Me.utmAppeal.DesignerFlags = 1
        Me.utmAppeal.DockWithinContainer = Me.pnlspMainHorizontal_Top_Base
        Me.utmAppeal.ShowFullMenusDelay = 500
        Me.utmAppeal.ShowQuickCustomizeButton = False
        Me.utmAppeal.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ButtonTool3.InstanceProps.IsFirstInGroup = True
        ButtonTool5.InstanceProps.IsFirstInGroup = True
        ButtonTool6.InstanceProps.IsFirstInGroup = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6})
        UltraToolbar1.Settings.BorderStyleDocked = Infragistics.Win.UIElementBorderStyle.None
        UltraToolbar1.Settings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar1.Text = "utmAppeal1"
        Me.utmAppeal.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance4.Image = My.Resources.AddCharge_32
        ButtonTool7.SharedPropsInternal.AppearancesLarge.Appearance = Appearance4
        Appearance5.Image = My.Resources.AddCharge_16
        ButtonTool7.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool7.SharedPropsInternal.Caption = "Add Case"
        Appearance6.Image = My.Resources.party_attorney_32
        ButtonTool8.SharedPropsInternal.AppearancesLarge.Appearance = Appearance6
        Appearance7.Image = My.Resources.party_attorney_16
        ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool8.SharedPropsInternal.Caption = "Edit Parties"
        Appearance8.Image = My.Resources.Menu_32
        ButtonTool9.SharedPropsInternal.AppearancesLarge.Appearance = Appearance8
        Appearance9.Image = My.Resources.Menu_16
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance9
        ButtonTool9.SharedPropsInternal.Caption = "Create/View Record"
        Appearance10.Image = My.Resources.DeleteCharge_32
        ButtonTool10.SharedPropsInternal.AppearancesLarge.Appearance = Appearance10
        Appearance11.Image = My.Resources.DeleteCharge_16
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        ButtonTool10.SharedPropsInternal.Caption = "Remove Case"
        Appearance12.Image = My.Resources.delete_party_16
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        ButtonTool11.SharedPropsInternal.Caption = "Remove Appellant"
        Appearance13.Image = My.Resources.Add_32
        ButtonTool12.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = My.Resources.Add_16
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        ButtonTool12.SharedPropsInternal.Caption = "New Appeal"
        Appearance15.Image = My.Resources.Delete_32
        ButtonTool13.SharedPropsInternal.AppearancesLarge.Appearance = Appearance15
        Appearance16.Image = My.Resources.Delete_16
        ButtonTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        ButtonTool13.SharedPropsInternal.Caption = "Delete Appeal"
        Appearance17.Image = My.Resources.party_witness_32
        ButtonTool14.SharedPropsInternal.AppearancesLarge.Appearance = Appearance17
        Appearance18.Image = My.Resources.party_witness_16
        ButtonTool14.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        ButtonTool14.SharedPropsInternal.Caption = "Add Appellee"
        Appearance19.Image = My.Resources.delete_party_16
        ButtonTool15.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        ButtonTool15.SharedPropsInternal.Caption = "Remove Appellee"
        Me.utmAppeal.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10, ButtonTool11, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15})
        '
        '_pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right
        '
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1039, 28)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right.Name = "_pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right"
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 120)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmAppeal
        '
        '_pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom
        '
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 148)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.Name = "_pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom"
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1039, 0)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmAppeal
        '
        '_pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top
        '
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top.Name = "_pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top"
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1039, 28)
        Me._pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmAppeal
        '
        'pnlspMainHorizontal_Bottom_Base
        '
        Me.pnlspMainHorizontal_Bottom_Base.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlspMainHorizontal_Bottom_Base.Controls.Add(Me.pnlBlank)
        Me.pnlspMainHorizontal_Bottom_Base.Controls.Add(Me.pnlucAppealRecord)
        Me.pnlspMainHorizontal_Bottom_Base.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlspMainHorizontal_Bottom_Base.Location = New System.Drawing.Point(1, 1)
        Me.pnlspMainHorizontal_Bottom_Base.Name = "pnlspMainHorizontal_Bottom_Base"
        Me.pnlspMainHorizontal_Bottom_Base.Size = New System.Drawing.Size(1039, 458)
        Me.pnlspMainHorizontal_Bottom_Base.TabIndex = 0
        '
        'pnlBlank
        '
        Me.pnlBlank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBlank.Location = New System.Drawing.Point(0, 0)
        Me.pnlBlank.Name = "pnlBlank"
        Me.pnlBlank.Size = New System.Drawing.Size(1039, 458)
        Me.pnlBlank.TabIndex = 1
        '
        'pnlucAppealRecord
        '
        Me.pnlucAppealRecord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlucAppealRecord.Location = New System.Drawing.Point(0, 0)
        Me.pnlucAppealRecord.Name = "pnlucAppealRecord"
        Me.pnlucAppealRecord.Size = New System.Drawing.Size(1039, 458)
        Me.pnlucAppealRecord.TabIndex = 0
        '
        'cmsAttorney
        '
        Me.cmsAttorney.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddAttorney, Me.RemoveAttorney})
        Me.cmsAttorney.Name = "cmsAttorney"
        Me.cmsAttorney.Size = New System.Drawing.Size(167, 48)
        '
        'AddAttorney
        '
        Me.AddAttorney.Name = "AddAttorney"
        Me.AddAttorney.Size = New System.Drawing.Size(166, 22)
        Me.AddAttorney.Text = "Add An Attorney"
        '
        'RemoveAttorney
        '
        Me.RemoveAttorney.Name = "RemoveAttorney"
        Me.RemoveAttorney.Size = New System.Drawing.Size(166, 22)
        Me.RemoveAttorney.Text = "Remove Attorney"
        '
        'ucAppeal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucAppeal"
        Me.Size = New System.Drawing.Size(1041, 613)
        Me.pnlBase.ResumeLayout(False)
        Me.spMainHorizontal.Panel1.ResumeLayout(False)
        Me.spMainHorizontal.Panel2.ResumeLayout(False)
        CType(Me.spMainHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spMainHorizontal.ResumeLayout(False)
        Me.pnlspMainHorizontal_Top_Base.ResumeLayout(False)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.ResumeLayout(False)
        Me.pnlspMainHorizontal_Top_Base_Fill_Panel.PerformLayout()
        CType(Me.ugbAppellee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAppellee.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.ugbAppellants, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbAppellants.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.ugbCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCases.ResumeLayout(False)
        Me.pnlInsuranceInformation.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fgAppeal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmAppeal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlspMainHorizontal_Bottom_Base.ResumeLayout(False)
        Me.cmsAttorney.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents spMainHorizontal As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlspMainHorizontal_Top_Base As System.Windows.Forms.Panel
    Friend WithEvents pnlspMainHorizontal_Bottom_Base As System.Windows.Forms.Panel
    Friend WithEvents pnlspMainHorizontal_Top_Base_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents utmAppeal As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlspMainHorizontal_Top_Base_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlBlank As System.Windows.Forms.Panel
    Friend WithEvents pnlucAppealRecord As System.Windows.Forms.Panel
    Friend WithEvents fgAppeal As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents listAppellees As System.Windows.Forms.ListView
    Friend WithEvents ugbCases As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlInsuranceInformation As System.Windows.Forms.Panel
    Friend WithEvents ugbAppellee As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ugbAppellants As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents listAppellants As System.Windows.Forms.ListView
    Friend WithEvents listCases As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDisposition As System.Windows.Forms.ComboBox
    Friend WithEvents cmsAttorney As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddAttorney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAttorney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fenrizaDispDate As FENRIZA.GalsaLix.CourtDateBox
End Class
