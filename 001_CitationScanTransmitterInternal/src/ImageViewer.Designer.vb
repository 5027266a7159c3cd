<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageViewer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()

                If IXXP IsNot Nothing Then
                    IXXP.Dispose()
                    IXXP = Nothing
                End If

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
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utmMain")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("scan")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("duplex")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate-90")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate+90")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitheight")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitwidth")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitbest")
        Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("navigator")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("imagenotavailable")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("scan")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("duplex")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate-90")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("rotate+90")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitheight")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitwidth")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("fitbest")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ControlContainerTool2 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("navigator")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("add")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("delete")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("imagenotavailable")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.tsNavigator = New System.Windows.Forms.ToolStrip()
        Me.btnMoveFirst = New System.Windows.Forms.ToolStripButton()
        Me.btnMovePrevious = New System.Windows.Forms.ToolStripButton()
        Me.txtPosition = New System.Windows.Forms.ToolStripTextBox()
        Me.btnMoveNext = New System.Windows.Forms.ToolStripButton()
        Me.btnMoveLast = New System.Windows.Forms.ToolStripButton()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.ImageViewer_Fill_Panel = New System.Windows.Forms.Panel()
        Me.IXView = New Drarivan.ImagXpressSdk.ImageXView(Me.components)
        Me._ImageViewer_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ImageViewer_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ImageViewer_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ImageViewer_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        Me.IXNotate = New Drarivan.NotateXpressSdk.NotateXpress(Me.components)
        Me.tsNavigator.SuspendLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageViewer_Fill_Panel.SuspendLayout()
        Me.IXView.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsNavigator
        '
        Me.tsNavigator.Dock = System.Windows.Forms.DockStyle.None
        Me.tsNavigator.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMoveFirst, Me.btnMovePrevious, Me.txtPosition, Me.btnMoveNext, Me.btnMoveLast})
        Me.tsNavigator.Location = New System.Drawing.Point(0, 3)
        Me.tsNavigator.Name = "tsNavigator"
        Me.tsNavigator.Size = New System.Drawing.Size(147, 25)
        Me.tsNavigator.TabIndex = 16
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveFirst.Image = My.Resources.Resources.Navigation_Blue_First_16
        Me.btnMoveFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveFirst.ToolTipText = "Move First"
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMovePrevious.Enabled = False
        Me.btnMovePrevious.Image = My.Resources.Resources.Navigation_Blue_Previous_16
        Me.btnMovePrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(23, 22)
        Me.btnMovePrevious.ToolTipText = "Move Previous"
        '
        'txtPosition
        '
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(50, 25)
        Me.txtPosition.Text = "0 of 0"
        Me.txtPosition.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPosition.ToolTipText = "Position"
        '
        'btnMoveNext
        '
        Me.btnMoveNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveNext.Enabled = False
        Me.btnMoveNext.Image = My.Resources.Resources.Navigation_Blue_Next_16
        Me.btnMoveNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveNext.ToolTipText = "Move Next"
        '
        'btnMoveLast
        '
        Me.btnMoveLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoveLast.Image = My.Resources.Resources.Navigation_Blue_Last_16
        Me.btnMoveLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(23, 22)
        Me.btnMoveLast.ToolTipText = "Move Last"
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        ButtonTool4.InstanceProps.IsFirstInGroup = True
        ButtonTool6.InstanceProps.IsFirstInGroup = True
        ControlContainerTool1.ControlName = "tsNavigator"
        ControlContainerTool1.InstanceProps.IsFirstInGroup = True
        ControlContainerTool1.InstanceProps.Width = 149
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7, ButtonTool8, ControlContainerTool1, LabelTool1})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Settings.GrabHandleStyle = Infragistics.Win.UltraWinToolbars.GrabHandleStyle.None
        UltraToolbar1.Text = "utmMain"
        Me.utmMain.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        Me.utmMain.ToolbarSettings.FillEntireRow = Infragistics.Win.DefaultableBoolean.[True]
        Appearance15.Image = My.Resources.Resources.Document_16
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance15
        ButtonTool9.SharedPropsInternal.Caption = "Scan"
        ButtonTool9.SharedPropsInternal.Visible = False
        Appearance16.Image = My.Resources.Resources.Documents_16
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        ButtonTool10.SharedPropsInternal.Caption = "Scan Duplex"
        ButtonTool10.SharedPropsInternal.Visible = False
        Appearance17.Image = My.Resources.Resources.Rotate_90_16
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool11.SharedPropsInternal.Caption = "Rotate -90"
        Appearance18.Image = My.Resources.Resources.Rotate90_16
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        ButtonTool12.SharedPropsInternal.Caption = "Rotate 90"
        Appearance19.Image = My.Resources.Resources.Fit_to_Height
        ButtonTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance19
        ButtonTool13.SharedPropsInternal.Caption = "Fit Height"
        Appearance20.Image = My.Resources.Resources.Fit_to_Width
        ButtonTool14.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        ButtonTool14.SharedPropsInternal.Caption = "Fit Width"
        Appearance21.Image = My.Resources.Resources.Fit_to_Size
        ButtonTool15.SharedPropsInternal.AppearancesSmall.Appearance = Appearance21
        ButtonTool15.SharedPropsInternal.Caption = "Fit Best"
        ControlContainerTool2.ControlName = "tsNavigator"
        ControlContainerTool2.SharedPropsInternal.Caption = "Navigator"
        ControlContainerTool2.SharedPropsInternal.Width = 149
        Appearance22.Image = My.Resources.Resources.Citation_Add_16
        ButtonTool16.SharedPropsInternal.AppearancesSmall.Appearance = Appearance22
        ButtonTool16.SharedPropsInternal.Caption = "Add Citation"
        Appearance23.Image = My.Resources.Resources.Citation_Delete_16
        ButtonTool17.SharedPropsInternal.AppearancesSmall.Appearance = Appearance23
        ButtonTool17.SharedPropsInternal.Caption = "Delete Citation"
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.Image = My.Resources.Resources.Status_Flag_Red
        LabelTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance24
        LabelTool2.SharedPropsInternal.Caption = "Image Not Available"
        LabelTool2.SharedPropsInternal.Visible = False
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool9, ButtonTool10, ButtonTool11, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15, ControlContainerTool2, ButtonTool16, ButtonTool17, LabelTool2})
        '
        'ImageViewer_Fill_Panel
        '
        Me.ImageViewer_Fill_Panel.Controls.Add(Me.IXView)
        Me.ImageViewer_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImageViewer_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageViewer_Fill_Panel.Location = New System.Drawing.Point(0, 29)
        Me.ImageViewer_Fill_Panel.Name = "ImageViewer_Fill_Panel"
        Me.ImageViewer_Fill_Panel.Size = New System.Drawing.Size(530, 583)
        Me.ImageViewer_Fill_Panel.TabIndex = 0
        '
        'IXView
        '
        Me.IXView.AutoScroll = True
        Me.IXView.BackColor = System.Drawing.Color.AliceBlue
        Me.IXView.Controls.Add(Me.tsNavigator)
        Me.IXView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IXView.Location = New System.Drawing.Point(0, 0)
        Me.IXView.Name = "IXView"
        Me.IXView.Size = New System.Drawing.Size(530, 583)
        Me.IXView.TabIndex = 0
        '
        '_ImageViewer_Toolbars_Dock_Area_Left
        '
        Me._ImageViewer_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ImageViewer_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ImageViewer_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ImageViewer_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ImageViewer_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 29)
        Me._ImageViewer_Toolbars_Dock_Area_Left.Name = "_ImageViewer_Toolbars_Dock_Area_Left"
        Me._ImageViewer_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 583)
        Me._ImageViewer_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ImageViewer_Toolbars_Dock_Area_Right
        '
        Me._ImageViewer_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ImageViewer_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ImageViewer_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ImageViewer_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ImageViewer_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(530, 29)
        Me._ImageViewer_Toolbars_Dock_Area_Right.Name = "_ImageViewer_Toolbars_Dock_Area_Right"
        Me._ImageViewer_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 583)
        Me._ImageViewer_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ImageViewer_Toolbars_Dock_Area_Top
        '
        Me._ImageViewer_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ImageViewer_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ImageViewer_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ImageViewer_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ImageViewer_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ImageViewer_Toolbars_Dock_Area_Top.Name = "_ImageViewer_Toolbars_Dock_Area_Top"
        Me._ImageViewer_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(530, 29)
        Me._ImageViewer_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ImageViewer_Toolbars_Dock_Area_Bottom
        '
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 612)
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.Name = "_ImageViewer_Toolbars_Dock_Area_Bottom"
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(530, 0)
        Me._ImageViewer_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'IXNotate
        '
        Me.IXNotate.AllowPaint = True
        Me.IXNotate.FontScaling = Drarivan.NotateXpressSdk.FontScaling.Normal
        Me.IXNotate.ImagXpressLoad = True
        Me.IXNotate.ImagXpressSave = True
        Me.IXNotate.InteractMode = Drarivan.NotateXpressSdk.AnnotationMode.Edit
        Me.IXNotate.LineScaling = Drarivan.NotateXpressSdk.LineScaling.Normal
        Me.IXNotate.MultiLineEdit = False
        Me.IXNotate.RecalibrateXdpi = -1
        Me.IXNotate.RecalibrateYdpi = -1
        Me.IXNotate.ToolTipTimeEdit = 0
        Me.IXNotate.ToolTipTimeInteractive = 0
        '
        'ImageViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ImageViewer_Fill_Panel)
        Me.Controls.Add(Me._ImageViewer_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ImageViewer_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ImageViewer_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ImageViewer_Toolbars_Dock_Area_Bottom)
        Me.Name = "ImageViewer"
        Me.Size = New System.Drawing.Size(530, 612)
        Me.tsNavigator.ResumeLayout(False)
        Me.tsNavigator.PerformLayout()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageViewer_Fill_Panel.ResumeLayout(False)
        Me.IXView.ResumeLayout(False)
        Me.IXView.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents ImageViewer_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _ImageViewer_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ImageViewer_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ImageViewer_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ImageViewer_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents IXView As Drarivan.ImagXpressSdk.ImageXView
    Friend WithEvents tsNavigator As System.Windows.Forms.ToolStrip
    Friend WithEvents btnMoveFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMovePrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtPosition As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnMoveNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents IXXP As Drarivan.ImagXpressSdk.ImagXpress
    Friend WithEvents IXNotate As Drarivan.NotateXpressSdk.NotateXpress

End Class
