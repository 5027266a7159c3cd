<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCodefendantSelection
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ClearOpenCases()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCodefendantSelection))
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.fgExistingCases = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ugbExisting = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlViewCase = New System.Windows.Forms.Panel()
        Me.btnNewCodefendantCase = New System.Windows.Forms.Button()
        Me.btnViewCase = New System.Windows.Forms.Button()
        Me.splTwixExistingAndNew = New System.Windows.Forms.Splitter()
        Me.ugbNewCodefendants = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgCodefendants = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New System.Windows.Forms.ToolStrip()
        Me.viewcase = New System.Windows.Forms.ToolStripButton()
        Me.newcodefendant = New System.Windows.Forms.ToolStripButton()
        CType(Me.fgExistingCases, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbExisting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbExisting.SuspendLayout()
        Me.pnlViewCase.SuspendLayout()
        CType(Me.ugbNewCodefendants, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbNewCodefendants.SuspendLayout()
        CType(Me.fgCodefendants, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgExistingCases
        '
        Me.fgExistingCases.AllowEditing = False
        Me.fgExistingCases.BackColor = System.Drawing.Color.AliceBlue
        Me.fgExistingCases.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgExistingCases.ColumnInfo = resources.GetString("fgExistingCases.ColumnInfo")
        Me.fgExistingCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgExistingCases.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgExistingCases.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgExistingCases.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgExistingCases.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgExistingCases.Location = New System.Drawing.Point(3, 21)
        Me.fgExistingCases.Name = "fgExistingCases"
        Me.fgExistingCases.Rows.Count = 1
        Me.fgExistingCases.Rows.DefaultSize = 17
        Me.fgExistingCases.Rows.MinSize = 21
        Me.fgExistingCases.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgExistingCases.Size = New System.Drawing.Size(516, 86)
        Me.fgExistingCases.StyleInfo = resources.GetString("fgExistingCases.StyleInfo")
        Me.fgExistingCases.TabIndex = 11
        '
        'ugbExisting
        '
        Appearance10.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbExisting.Appearance = Appearance10
        Me.ugbExisting.Controls.Add(Me.pnlViewCase)
        Me.ugbExisting.Controls.Add(Me.fgExistingCases)
        Me.ugbExisting.Dock = System.Windows.Forms.DockStyle.Top
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.Name = "Tahoma"
        Me.ugbExisting.HeaderAppearance = Appearance11
        Me.ugbExisting.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbExisting.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbExisting.Location = New System.Drawing.Point(0, 25)
        Me.ugbExisting.Name = "ugbExisting"
        Me.ugbExisting.Size = New System.Drawing.Size(522, 110)
        Me.ugbExisting.TabIndex = 15
        Me.ugbExisting.Text = "Existing Cases/Defendants"
        Me.ugbExisting.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlViewCase
        '
        Me.pnlViewCase.Controls.Add(Me.btnNewCodefendantCase)
        Me.pnlViewCase.Controls.Add(Me.btnViewCase)
        Me.pnlViewCase.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlViewCase.Location = New System.Drawing.Point(408, 21)
        Me.pnlViewCase.Name = "pnlViewCase"
        Me.pnlViewCase.Size = New System.Drawing.Size(111, 86)
        Me.pnlViewCase.TabIndex = 12
        Me.pnlViewCase.Visible = False
        '
        'btnNewCodefendantCase
        '
        Me.btnNewCodefendantCase.Location = New System.Drawing.Point(3, 42)
        Me.btnNewCodefendantCase.Name = "btnNewCodefendantCase"
        Me.btnNewCodefendantCase.Size = New System.Drawing.Size(105, 23)
        Me.btnNewCodefendantCase.TabIndex = 1
        Me.btnNewCodefendantCase.Text = "&New Codefendant"
        Me.btnNewCodefendantCase.UseVisualStyleBackColor = True
        '
        'btnViewCase
        '
        Me.btnViewCase.Location = New System.Drawing.Point(3, 13)
        Me.btnViewCase.Name = "btnViewCase"
        Me.btnViewCase.Size = New System.Drawing.Size(65, 23)
        Me.btnViewCase.TabIndex = 0
        Me.btnViewCase.Text = "&View Case"
        Me.btnViewCase.UseVisualStyleBackColor = True
        '
        'splTwixExistingAndNew
        '
        Me.splTwixExistingAndNew.Dock = System.Windows.Forms.DockStyle.Top
        Me.splTwixExistingAndNew.Location = New System.Drawing.Point(0, 135)
        Me.splTwixExistingAndNew.Name = "splTwixExistingAndNew"
        Me.splTwixExistingAndNew.Size = New System.Drawing.Size(522, 3)
        Me.splTwixExistingAndNew.TabIndex = 17
        Me.splTwixExistingAndNew.TabStop = False
        '
        'ugbNewCodefendants
        '
        Appearance14.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbNewCodefendants.Appearance = Appearance14
        Me.ugbNewCodefendants.Controls.Add(Me.fgCodefendants)
        Me.ugbNewCodefendants.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance12.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Tahoma"
        Me.ugbNewCodefendants.HeaderAppearance = Appearance12
        Me.ugbNewCodefendants.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbNewCodefendants.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbNewCodefendants.Location = New System.Drawing.Point(0, 138)
        Me.ugbNewCodefendants.Name = "ugbNewCodefendants"
        Me.ugbNewCodefendants.Size = New System.Drawing.Size(522, 111)
        Me.ugbNewCodefendants.TabIndex = 18
        Me.ugbNewCodefendants.Text = "Add Co-Defendants"
        Me.ugbNewCodefendants.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        Me.ugbNewCodefendants.Visible = False
        '
        'fgCodefendants
        '
        Me.fgCodefendants.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCodefendants.ColumnInfo = resources.GetString("fgCodefendants.ColumnInfo")
        Me.fgCodefendants.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCodefendants.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.fgCodefendants.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
        Me.fgCodefendants.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCodefendants.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCodefendants.Location = New System.Drawing.Point(3, 21)
        Me.fgCodefendants.Name = "fgCodefendants"
        Me.fgCodefendants.Rows.Count = 1
        Me.fgCodefendants.Rows.DefaultSize = 17
        Me.fgCodefendants.Rows.MinSize = 21
        Me.fgCodefendants.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgCodefendants.ShowCursor = True
        Me.fgCodefendants.Size = New System.Drawing.Size(516, 87)
        Me.fgCodefendants.StyleInfo = resources.GetString("fgCodefendants.StyleInfo")
        Me.fgCodefendants.TabIndex = 15
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.viewcase, Me.newcodefendant})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(522, 25)
        Me.utmMain.TabIndex = 19
        Me.utmMain.Text = "ToolStrip1"
        '
        'viewcase
        '
        Me.viewcase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.viewcase.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Folder_16
        Me.viewcase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.viewcase.Name = "viewcase"
        Me.viewcase.Size = New System.Drawing.Size(23, 22)
        Me.viewcase.Text = "View Case"
        '
        'newcodefendant
        '
        Me.newcodefendant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.newcodefendant.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.add_party_16
        Me.newcodefendant.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.newcodefendant.Name = "newcodefendant"
        Me.newcodefendant.Size = New System.Drawing.Size(23, 22)
        Me.newcodefendant.Text = "New Codefendant"
        '
        'ucCodefendantSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbNewCodefendants)
        Me.Controls.Add(Me.splTwixExistingAndNew)
        Me.Controls.Add(Me.ugbExisting)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucCodefendantSelection"
        Me.Size = New System.Drawing.Size(522, 249)
        CType(Me.fgExistingCases, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbExisting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbExisting.ResumeLayout(False)
        Me.pnlViewCase.ResumeLayout(False)
        CType(Me.ugbNewCodefendants, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbNewCodefendants.ResumeLayout(False)
        CType(Me.fgCodefendants, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgExistingCases As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ugbExisting As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents splTwixExistingAndNew As System.Windows.Forms.Splitter
    Friend WithEvents ugbNewCodefendants As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgCodefendants As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlViewCase As System.Windows.Forms.Panel
    Friend WithEvents btnViewCase As System.Windows.Forms.Button
    Friend WithEvents btnNewCodefendantCase As System.Windows.Forms.Button
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents viewcase As System.Windows.Forms.ToolStripButton
    Friend WithEvents newcodefendant As System.Windows.Forms.ToolStripButton
End Class
