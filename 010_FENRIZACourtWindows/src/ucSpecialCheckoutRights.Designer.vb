<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSpecialCheckoutRights
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                ClearFG()
                Me.StorageObject = Nothing
                components.Dispose()
            End If
            ' We have to manually dispose each ultratoolbars manager...This manager is not registered with any other
            '   controls.
            Me.DisposeToolbars(Me.utmMain)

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSpecialCheckoutRights))
        Dim ultraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbRights")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Add")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlStorage = New System.Windows.Forms.Panel
        Me.lblStorageDescription = New System.Windows.Forms.Label
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlBase.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlStorage.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.fg)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.pnlStorage)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 24)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(459, 245)
        Me.pnlBase.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 47)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.ShowCursor = True
        Me.fg.ShowSort = False
        Me.fg.Size = New System.Drawing.Size(459, 160)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 9
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 207)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(459, 38)
        Me.pnlButtons.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(295, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(376, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlStorage
        '
        Me.pnlStorage.Controls.Add(Me.lblStorageDescription)
        Me.pnlStorage.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlStorage.Location = New System.Drawing.Point(0, 0)
        Me.pnlStorage.Name = "pnlStorage"
        Me.pnlStorage.Size = New System.Drawing.Size(459, 47)
        Me.pnlStorage.TabIndex = 0
        '
        'lblStorageDescription
        '
        Me.lblStorageDescription.AutoSize = True
        Me.lblStorageDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStorageDescription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.lblStorageDescription.Location = New System.Drawing.Point(13, 11)
        Me.lblStorageDescription.Name = "lblStorageDescription"
        Me.lblStorageDescription.Size = New System.Drawing.Size(55, 16)
        Me.lblStorageDescription.TabIndex = 0
        Me.lblStorageDescription.Text = "Label1"
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        ultraToolbar1.DockedColumn = 0
        ultraToolbar1.DockedRow = 0
        ultraToolbar1.Text = "utbRights"
        ultraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {ultraToolbar1})
        Me.utmMain.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
        Me.utmMain.ToolbarSettings.Appearance = Appearance1
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmMain.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        Appearance2.Image = My.Resources.Resources.Add_32
        ButtonTool3.SharedProps.AppearancesLarge.Appearance = Appearance2
        Appearance3.Image = My.Resources.Resources.Add_16
        ButtonTool3.SharedProps.AppearancesSmall.Appearance = Appearance3
        ButtonTool3.SharedProps.Caption = "Add Right"
        Appearance4.Image = My.Resources.Resources.Delete_32
        ButtonTool4.SharedProps.AppearancesLarge.Appearance = Appearance4
        Appearance5.Image = My.Resources.Resources.Delete_16
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance5
        ButtonTool4.SharedProps.Caption = "Delete Right"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4})
        '
        '_ucSpecialCheckoutRights_Toolbars_Dock_Area_Left
        '
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(1, 24)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left.Name = "_ucSpecialCheckoutRights_Toolbars_Dock_Area_Left"
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 245)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucSpecialCheckoutRights_Toolbars_Dock_Area_Right
        '
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(460, 24)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right.Name = "_ucSpecialCheckoutRights_Toolbars_Dock_Area_Right"
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 245)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucSpecialCheckoutRights_Toolbars_Dock_Area_Top
        '
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(1, 1)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top.Name = "_ucSpecialCheckoutRights_Toolbars_Dock_Area_Top"
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(459, 23)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom
        '
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(1, 269)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom.Name = "_ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom"
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(459, 0)
        Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'ucSpecialCheckoutRights
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucSpecialCheckoutRights"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(461, 270)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlStorage.ResumeLayout(False)
        Me.pnlStorage.PerformLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents pnlStorage As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblStorageDescription As System.Windows.Forms.Label
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucSpecialCheckoutRights_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucSpecialCheckoutRights_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucSpecialCheckoutRights_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucSpecialCheckoutRights_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea

End Class
