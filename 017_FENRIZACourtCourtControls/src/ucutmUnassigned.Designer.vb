Partial Class ucutmUnassigned
	Inherits FENRIZA.DradaNo.FENRIZAUserControl

	'UserControl overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
            DisposeToolbars(utmUnassigned)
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
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbUnassigned")
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("label")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("refresh")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("assign")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("label")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("refresh")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("assign")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ucutmUnassigned_Fill_Panel = New System.Windows.Forms.Panel
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.utmUnassigned = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.utmUnassigned, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ucutmUnassigned_Fill_Panel
        '
        Me.ucutmUnassigned_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ucutmUnassigned_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucutmUnassigned_Fill_Panel.Location = New System.Drawing.Point(0, 26)
        Me.ucutmUnassigned_Fill_Panel.Name = "ucutmUnassigned_Fill_Panel"
        Me.ucutmUnassigned_Fill_Panel.Size = New System.Drawing.Size(417, 0)
        Me.ucutmUnassigned_Fill_Panel.TabIndex = 0
        '
        '_ucutmUnassigned_Toolbars_Dock_Area_Left
        '
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 26)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left.Name = "_ucutmUnassigned_Toolbars_Dock_Area_Left"
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 0)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmUnassigned
        '
        'utmUnassigned
        '
        Me.utmUnassigned.DesignerFlags = 1
        Me.utmUnassigned.DockWithinContainer = Me
        Me.utmUnassigned.MdiMergeable = False
        Me.utmUnassigned.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.IsMainMenuBar = True
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool2, ButtonTool1, ButtonTool2})
        UltraToolbar1.Text = "utbUnassigned"
        Me.utmUnassigned.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmUnassigned.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmUnassigned.ToolbarSettings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmUnassigned.ToolbarSettings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmUnassigned.ToolbarSettings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmUnassigned.ToolbarSettings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmUnassigned.ToolbarSettings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        Me.utmUnassigned.ToolbarSettings.AllowHiding = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.Color.AliceBlue
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.utmUnassigned.ToolbarSettings.Appearance = Appearance4
        Me.utmUnassigned.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Me.utmUnassigned.ToolbarSettings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.Hidden
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance2.TextHAlignAsString = "Left"
        LabelTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        LabelTool1.SharedPropsInternal.Caption = "Unassigned Items"
        Appearance1.Image = My.Resources.Symbol_Refresh_32
        ButtonTool3.SharedPropsInternal.AppearancesLarge.Appearance = Appearance1
        Appearance3.Image = My.Resources.Symbol_Refresh_16
        ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool3.SharedPropsInternal.Caption = "Refresh"
        Appearance5.Image = My.Resources.charges_clear_sentencing_16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool4.SharedPropsInternal.Caption = "Assign Selected Items"
        Me.utmUnassigned.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool1, ButtonTool3, ButtonTool4})
        '
        '_ucutmUnassigned_Toolbars_Dock_Area_Right
        '
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(417, 26)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right.Name = "_ucutmUnassigned_Toolbars_Dock_Area_Right"
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 0)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmUnassigned
        '
        '_ucutmUnassigned_Toolbars_Dock_Area_Top
        '
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top.Name = "_ucutmUnassigned_Toolbars_Dock_Area_Top"
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(417, 26)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmUnassigned
        '
        '_ucutmUnassigned_Toolbars_Dock_Area_Bottom
        '
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 24)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom.Name = "_ucutmUnassigned_Toolbars_Dock_Area_Bottom"
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(417, 0)
        Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmUnassigned
        '
        'ucutmUnassigned
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ucutmUnassigned_Fill_Panel)
        Me.Controls.Add(Me._ucutmUnassigned_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucutmUnassigned_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucutmUnassigned_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucutmUnassigned_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucutmUnassigned"
        Me.Size = New System.Drawing.Size(417, 24)
        CType(Me.utmUnassigned, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmUnassigned As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents ucutmUnassigned_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _ucutmUnassigned_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucutmUnassigned_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucutmUnassigned_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucutmUnassigned_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
End Class
