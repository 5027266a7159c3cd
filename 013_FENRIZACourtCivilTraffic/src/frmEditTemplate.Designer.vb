<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditTemplate
    Inherits System.Windows.Forms.Form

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
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("tbMain")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ComboBoxTool1 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("citationtype")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("New")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ComboBoxTool2 As Infragistics.Win.UltraWinToolbars.ComboBoxTool = New Infragistics.Win.UltraWinToolbars.ComboBoxTool("citationtype")
        Dim ValueList2 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditTemplate))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmEditTemplate_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmEditTemplate_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmEditTemplate_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.fgTemplate = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlTopLeft = New System.Windows.Forms.Panel
        Me.lblLine = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.lblKey = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlViewer = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        CType(Me.fgTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTopLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 617)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1014, 36)
        Me.Panel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(932, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(851, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMain.MdiMergeable = False
        Me.utmMain.ShowFullMenusDelay = 500
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ComboBoxTool1})
        UltraToolbar1.Text = "tbMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance2.Image = Global.FENRIZA.Court.CivilTraffic.My.Resources.Resources.Citation_Add_16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool4.SharedPropsInternal.Caption = "New"
        Appearance3.Image = Global.FENRIZA.Court.CivilTraffic.My.Resources.Resources.Citation_Delete_16
        ButtonTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool5.SharedPropsInternal.Caption = "Delete"
        ComboBoxTool2.SharedPropsInternal.Caption = "Citation Type"
        ValueList2.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        ComboBoxTool2.ValueList = ValueList2
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool5, ComboBoxTool2})
        '
        '_frmEditTemplate_Toolbars_Dock_Area_Left
        '
        Me._frmEditTemplate_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmEditTemplate_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmEditTemplate_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmEditTemplate_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmEditTemplate_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._frmEditTemplate_Toolbars_Dock_Area_Left.Name = "_frmEditTemplate_Toolbars_Dock_Area_Left"
        Me._frmEditTemplate_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 625)
        Me._frmEditTemplate_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_frmEditTemplate_Toolbars_Dock_Area_Right
        '
        Me._frmEditTemplate_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmEditTemplate_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmEditTemplate_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmEditTemplate_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmEditTemplate_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1014, 28)
        Me._frmEditTemplate_Toolbars_Dock_Area_Right.Name = "_frmEditTemplate_Toolbars_Dock_Area_Right"
        Me._frmEditTemplate_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 625)
        Me._frmEditTemplate_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_frmEditTemplate_Toolbars_Dock_Area_Top
        '
        Me._frmEditTemplate_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmEditTemplate_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmEditTemplate_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmEditTemplate_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmEditTemplate_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmEditTemplate_Toolbars_Dock_Area_Top.Name = "_frmEditTemplate_Toolbars_Dock_Area_Top"
        Me._frmEditTemplate_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1014, 28)
        Me._frmEditTemplate_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_frmEditTemplate_Toolbars_Dock_Area_Bottom
        '
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 653)
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom.Name = "_frmEditTemplate_Toolbars_Dock_Area_Bottom"
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1014, 0)
        Me._frmEditTemplate_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.fgTemplate)
        Me.pnlLeft.Controls.Add(Me.pnlTopLeft)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 28)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(408, 589)
        Me.pnlLeft.TabIndex = 5
        '
        'fgTemplate
        '
        Me.fgTemplate.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgTemplate.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgTemplate.BackColor = System.Drawing.Color.White
        Me.fgTemplate.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgTemplate.ColumnInfo = "1,0,0,0,0,85,Columns:0{Width:150;AllowSorting:False;AllowDragging:False;AllowEdi" & _
            "ting:False;Style:""DataType:System.String;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgTemplate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgTemplate.ExtendLastCol = True
        Me.fgTemplate.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fgTemplate.Location = New System.Drawing.Point(0, 54)
        Me.fgTemplate.Name = "fgTemplate"
        Me.fgTemplate.Rows.Count = 0
        Me.fgTemplate.Rows.DefaultSize = 17
        Me.fgTemplate.Rows.Fixed = 0
        Me.fgTemplate.Rows.MinSize = 20
        Me.fgTemplate.ShowSort = False
        Me.fgTemplate.Size = New System.Drawing.Size(408, 535)
        Me.fgTemplate.StyleInfo = resources.GetString("fgTemplate.StyleInfo")
        Me.fgTemplate.TabIndex = 1
        '
        'pnlTopLeft
        '
        Me.pnlTopLeft.Controls.Add(Me.lblLine)
        Me.pnlTopLeft.Controls.Add(Me.txtDescription)
        Me.pnlTopLeft.Controls.Add(Me.lblDescription)
        Me.pnlTopLeft.Controls.Add(Me.txtKey)
        Me.pnlTopLeft.Controls.Add(Me.lblKey)
        Me.pnlTopLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopLeft.Name = "pnlTopLeft"
        Me.pnlTopLeft.Size = New System.Drawing.Size(408, 54)
        Me.pnlTopLeft.TabIndex = 2
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLine.Location = New System.Drawing.Point(0, 53)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(408, 1)
        Me.lblLine.TabIndex = 4
        Me.lblLine.Text = "Label1"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(79, 29)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(323, 20)
        Me.txtDescription.TabIndex = 3
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(13, 32)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Description"
        '
        'txtKey
        '
        Me.txtKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKey.Location = New System.Drawing.Point(79, 6)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(323, 20)
        Me.txtKey.TabIndex = 1
        '
        'lblKey
        '
        Me.lblKey.AutoSize = True
        Me.lblKey.Location = New System.Drawing.Point(48, 9)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(25, 13)
        Me.lblKey.TabIndex = 0
        Me.lblKey.Text = "Key"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(408, 28)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 589)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'pnlViewer
        '
        Me.pnlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlViewer.Location = New System.Drawing.Point(411, 28)
        Me.pnlViewer.Name = "pnlViewer"
        Me.pnlViewer.Size = New System.Drawing.Size(603, 589)
        Me.pnlViewer.TabIndex = 11
        '
        'frmEditTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1014, 653)
        Me.Controls.Add(Me.pnlViewer)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me._frmEditTemplate_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmEditTemplate_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmEditTemplate_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmEditTemplate_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmEditTemplate"
        Me.Text = "Template Highlight Editor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        CType(Me.fgTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTopLeft.ResumeLayout(False)
        Me.pnlTopLeft.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmEditTemplate_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmEditTemplate_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmEditTemplate_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmEditTemplate_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents fgTemplate As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlTopLeft As System.Windows.Forms.Panel
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents pnlViewer As System.Windows.Forms.Panel
End Class
