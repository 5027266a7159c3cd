<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSentenceStatus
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSentenceStatus))
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbSentenceStatus")
        Dim AddFromHere_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddFromHere")
        Dim Add_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
        Dim Delete_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim OpenCase_Tool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("OpenCase")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddFromHere")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("OpenCase")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.ugbPartyType = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgOther = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.splMain = New System.Windows.Forms.Splitter()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.cboCount = New System.Windows.Forms.ComboBox()
        Me.cboSentenceStatus = New System.Windows.Forms.ComboBox()
        Me.pnlMain.SuspendLayout()
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyType.SuspendLayout()
        CType(Me.fgOther, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.ugbPartyType)
        Me.pnlMain.Controls.Add(Me.splMain)
        Me.pnlMain.Controls.Add(Me.fg)
        Me.pnlMain.Controls.Add(Me.pnlButtons)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 28)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(525, 309)
        Me.pnlMain.TabIndex = 0
        '
        'ugbPartyType
        '
        Me.ugbPartyType.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.ugbPartyType.Controls.Add(Me.fgOther)
        Me.ugbPartyType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbPartyType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.SizeInPoints = 8.0!
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance1.TextHAlignAsString = "Left"
        Me.ugbPartyType.HeaderAppearance = Appearance1
        Me.ugbPartyType.HeaderBorderStyle = CType(4, Infragistics.Win.UIElementBorderStyle)
        Me.ugbPartyType.Location = New System.Drawing.Point(0, 151)
        Me.ugbPartyType.Name = "ugbPartyType"
        Me.ugbPartyType.Size = New System.Drawing.Size(525, 121)
        Me.ugbPartyType.TabIndex = 7
        Me.ugbPartyType.Text = "Sentence Statuses from other Charges"
        '
        'fgOther
        '
        Me.fgOther.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgOther.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgOther.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgOther.BackColor = System.Drawing.Color.AliceBlue
        Me.fgOther.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgOther.ColumnInfo = resources.GetString("fgOther.ColumnInfo")
        Me.fgOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgOther.ExtendLastCol = True
        Me.fgOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgOther.Location = New System.Drawing.Point(1, 19)
        Me.fgOther.Name = "fgOther"
        Me.fgOther.Rows.Count = 1
        Me.fgOther.Rows.DefaultSize = 19
        Me.fgOther.Rows.MinSize = 20
        Me.fgOther.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgOther.Size = New System.Drawing.Size(523, 101)
        Me.fgOther.StyleInfo = resources.GetString("fgOther.StyleInfo")
        Me.fgOther.TabIndex = 6
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.splMain.Location = New System.Drawing.Point(0, 148)
        Me.splMain.Name = "splMain"
        Me.splMain.Size = New System.Drawing.Size(525, 3)
        Me.splMain.TabIndex = 6
        Me.splMain.TabStop = False
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Top
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(525, 148)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 5
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 272)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(525, 37)
        Me.pnlButtons.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(362, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(443, 7)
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
        Me.utmMain.ShowQuickCustomizeButton = False
        Me.utmMain.Style = CType(5, Infragistics.Win.UltraWinToolbars.ToolbarStyle)
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {AddFromHere_Tool, Add_Tool, Delete_Tool, OpenCase_Tool})
        UltraToolbar1.Settings.GrabHandleStyle = CType(1, Infragistics.Win.UltraWinToolbars.GrabHandleStyle)
        UltraToolbar1.Text = "utbSentenceStatus"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Appearance15.Image = My.Resources.Resources.Add_16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance15
        ButtonTool4.SharedPropsInternal.Caption = "Add From Other Case"
        ButtonTool4.SharedPropsInternal.DisplayStyle = CType(4, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle)
        Appearance16.Image = My.Resources.Resources.Delete_16
        ButtonTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        ButtonTool5.SharedPropsInternal.Caption = "Delete"
        ButtonTool5.SharedPropsInternal.DisplayStyle = CType(4, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle)
        Appearance17.Image = My.Resources.Resources.Add_16
        ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool3.SharedPropsInternal.Caption = "Add"
        ButtonTool3.SharedPropsInternal.DisplayStyle = CType(4, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle)
        Appearance18.Image = My.Resources.Resources.Folder_16
        ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        ButtonTool2.SharedPropsInternal.Caption = "Open Case"
        ButtonTool2.SharedPropsInternal.DisplayStyle = CType(4, Infragistics.Win.UltraWinToolbars.ToolDisplayStyle)
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool4, ButtonTool5, ButtonTool3, ButtonTool2})
        '
        '_ucSentenceStatus_Toolbars_Dock_Area_Left
        '
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 28)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left.Name = "_ucSentenceStatus_Toolbars_Dock_Area_Left"
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 309)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucSentenceStatus_Toolbars_Dock_Area_Right
        '
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(525, 28)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right.Name = "_ucSentenceStatus_Toolbars_Dock_Area_Right"
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 309)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucSentenceStatus_Toolbars_Dock_Area_Top
        '
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top.Name = "_ucSentenceStatus_Toolbars_Dock_Area_Top"
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(525, 28)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucSentenceStatus_Toolbars_Dock_Area_Bottom
        '
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 337)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom.Name = "_ucSentenceStatus_Toolbars_Dock_Area_Bottom"
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(525, 0)
        Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'cboCount
        '
        Me.cboCount.FormattingEnabled = True
        Me.cboCount.Location = New System.Drawing.Point(372, 108)
        Me.cboCount.Name = "cboCount"
        Me.cboCount.Size = New System.Drawing.Size(121, 21)
        Me.cboCount.TabIndex = 5
        '
        'cboSentenceStatus
        '
        Me.cboSentenceStatus.FormattingEnabled = True
        Me.cboSentenceStatus.Location = New System.Drawing.Point(372, 155)
        Me.cboSentenceStatus.Name = "cboSentenceStatus"
        Me.cboSentenceStatus.Size = New System.Drawing.Size(121, 21)
        Me.cboSentenceStatus.TabIndex = 10
        '
        'ucSentenceStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.cboCount)
        Me.Controls.Add(Me.cboSentenceStatus)
        Me.Controls.Add(Me._ucSentenceStatus_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucSentenceStatus_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucSentenceStatus_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucSentenceStatus_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucSentenceStatus"
        Me.Size = New System.Drawing.Size(525, 337)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyType.ResumeLayout(False)
        CType(Me.fgOther, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucSentenceStatus_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucSentenceStatus_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucSentenceStatus_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucSentenceStatus_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents splMain As System.Windows.Forms.Splitter
    Friend WithEvents ugbPartyType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgOther As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cboCount As System.Windows.Forms.ComboBox
    Friend WithEvents cboSentenceStatus As System.Windows.Forms.ComboBox

End Class
