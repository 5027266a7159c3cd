<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZipCodeChooser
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
        Me.components = New System.ComponentModel.Container
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("City")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("State")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ZipCode")
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("City")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("State")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ZipCode")
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZipCodeChooser))
        Me.ZipCodesUltraDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ZipCodesUltraGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ZipCodesSplitContainer = New System.Windows.Forms.SplitContainer
        Me.SearchButton = New System.Windows.Forms.Button
        Me.AddZipCodeLabel = New System.Windows.Forms.Label
        Me.AddZipCodeButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ZipCodeTextBox = New System.Windows.Forms.TextBox
        Me.StateTextBox = New System.Windows.Forms.TextBox
        Me.CityTextBox = New System.Windows.Forms.TextBox
        CType(Me.ZipCodesUltraDataSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZipCodesUltraGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ZipCodesSplitContainer.Panel1.SuspendLayout()
        Me.ZipCodesSplitContainer.Panel2.SuspendLayout()
        Me.ZipCodesSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'ZipCodesUltraDataSource
        '
        Me.ZipCodesUltraDataSource.AllowAdd = False
        Me.ZipCodesUltraDataSource.AllowDelete = False
        Me.ZipCodesUltraDataSource.Band.Columns.AddRange(New Object() {UltraDataColumn4, UltraDataColumn5, UltraDataColumn6})
        Me.ZipCodesUltraDataSource.ReadOnly = True
        '
        'ZipCodesUltraGrid
        '
        Me.ZipCodesUltraGrid.DataSource = Me.ZipCodesUltraDataSource
        Appearance74.BackColor = System.Drawing.SystemColors.Window
        Appearance74.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.ZipCodesUltraGrid.DisplayLayout.Appearance = Appearance74
        Me.ZipCodesUltraGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn7.Header.VisiblePosition = 0
        UltraGridColumn7.Width = 144
        UltraGridColumn8.Header.VisiblePosition = 1
        UltraGridColumn8.Width = 156
        UltraGridColumn9.Header.VisiblePosition = 2
        UltraGridColumn9.Width = 152
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn7, UltraGridColumn8, UltraGridColumn9})
        Me.ZipCodesUltraGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.ZipCodesUltraGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ZipCodesUltraGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance76.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance76.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance76.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance76.BorderColor = System.Drawing.SystemColors.Window
        Me.ZipCodesUltraGrid.DisplayLayout.GroupByBox.Appearance = Appearance76
        Appearance77.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ZipCodesUltraGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance77
        Me.ZipCodesUltraGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance78.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance78.BackColor2 = System.Drawing.SystemColors.Control
        Appearance78.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance78.ForeColor = System.Drawing.SystemColors.GrayText
        Me.ZipCodesUltraGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance78
        Me.ZipCodesUltraGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.ZipCodesUltraGrid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance79.BackColor = System.Drawing.SystemColors.Window
        Appearance79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ZipCodesUltraGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance79
        Appearance80.BackColor = System.Drawing.SystemColors.Highlight
        Appearance80.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.ZipCodesUltraGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance80
        Me.ZipCodesUltraGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.ZipCodesUltraGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance81.BackColor = System.Drawing.SystemColors.Window
        Me.ZipCodesUltraGrid.DisplayLayout.Override.CardAreaAppearance = Appearance81
        Appearance82.BorderColor = System.Drawing.Color.Silver
        Appearance82.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.ZipCodesUltraGrid.DisplayLayout.Override.CellAppearance = Appearance82
        Me.ZipCodesUltraGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ZipCodesUltraGrid.DisplayLayout.Override.CellPadding = 0
        Appearance83.BackColor = System.Drawing.SystemColors.Control
        Appearance83.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance83.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance83.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance83.BorderColor = System.Drawing.SystemColors.Window
        Me.ZipCodesUltraGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance83
        Appearance84.TextHAlignAsString = "Left"
        Me.ZipCodesUltraGrid.DisplayLayout.Override.HeaderAppearance = Appearance84
        Me.ZipCodesUltraGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.ZipCodesUltraGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance85.BackColor = System.Drawing.SystemColors.Window
        Appearance85.BorderColor = System.Drawing.Color.Silver
        Me.ZipCodesUltraGrid.DisplayLayout.Override.RowAppearance = Appearance85
        Me.ZipCodesUltraGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.ZipCodesUltraGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ZipCodesUltraGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.ZipCodesUltraGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Appearance86.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ZipCodesUltraGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance86
        Me.ZipCodesUltraGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.ZipCodesUltraGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.ZipCodesUltraGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.ZipCodesUltraGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZipCodesUltraGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZipCodesUltraGrid.Location = New System.Drawing.Point(0, 0)
        Me.ZipCodesUltraGrid.Name = "ZipCodesUltraGrid"
        Me.ZipCodesUltraGrid.Size = New System.Drawing.Size(473, 155)
        Me.ZipCodesUltraGrid.TabIndex = 0
        Me.ZipCodesUltraGrid.Text = "UltraGrid1"
        '
        'ZipCodesSplitContainer
        '
        Me.ZipCodesSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZipCodesSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.ZipCodesSplitContainer.IsSplitterFixed = True
        Me.ZipCodesSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.ZipCodesSplitContainer.Name = "ZipCodesSplitContainer"
        Me.ZipCodesSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'ZipCodesSplitContainer.Panel1
        '
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.SearchButton)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.AddZipCodeLabel)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.AddZipCodeButton)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.Label4)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.Label3)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.Label2)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.Label1)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.ZipCodeTextBox)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.StateTextBox)
        Me.ZipCodesSplitContainer.Panel1.Controls.Add(Me.CityTextBox)
        '
        'ZipCodesSplitContainer.Panel2
        '
        Me.ZipCodesSplitContainer.Panel2.Controls.Add(Me.ZipCodesUltraGrid)
        Me.ZipCodesSplitContainer.Size = New System.Drawing.Size(473, 290)
        Me.ZipCodesSplitContainer.SplitterDistance = 131
        Me.ZipCodesSplitContainer.TabIndex = 1
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.Location = New System.Drawing.Point(380, 94)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(75, 23)
        Me.SearchButton.TabIndex = 9
        Me.SearchButton.Text = "Search"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'AddZipCodeLabel
        '
        Me.AddZipCodeLabel.AutoSize = True
        Me.AddZipCodeLabel.Location = New System.Drawing.Point(309, 74)
        Me.AddZipCodeLabel.Name = "AddZipCodeLabel"
        Me.AddZipCodeLabel.Size = New System.Drawing.Size(51, 13)
        Me.AddZipCodeLabel.TabIndex = 8
        Me.AddZipCodeLabel.Text = "Add New"
        '
        'AddZipCodeButton
        '
        Me.AddZipCodeButton.BackColor = System.Drawing.Color.AliceBlue
        Me.AddZipCodeButton.BackgroundImage = CType(resources.GetObject("AddZipCodeButton.BackgroundImage"), System.Drawing.Image)
        Me.AddZipCodeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AddZipCodeButton.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AddZipCodeButton.Location = New System.Drawing.Point(282, 69)
        Me.AddZipCodeButton.Name = "AddZipCodeButton"
        Me.AddZipCodeButton.Size = New System.Drawing.Size(21, 21)
        Me.AddZipCodeButton.TabIndex = 7
        Me.AddZipCodeButton.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Search:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Zip Code"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "State"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "City"
        '
        'ZipCodeTextBox
        '
        Me.ZipCodeTextBox.Location = New System.Drawing.Point(82, 96)
        Me.ZipCodeTextBox.MaxLength = 49
        Me.ZipCodeTextBox.Name = "ZipCodeTextBox"
        Me.ZipCodeTextBox.Size = New System.Drawing.Size(167, 20)
        Me.ZipCodeTextBox.TabIndex = 2
        '
        'StateTextBox
        '
        Me.StateTextBox.Location = New System.Drawing.Point(82, 70)
        Me.StateTextBox.MaxLength = 49
        Me.StateTextBox.Name = "StateTextBox"
        Me.StateTextBox.Size = New System.Drawing.Size(167, 20)
        Me.StateTextBox.TabIndex = 1
        '
        'CityTextBox
        '
        Me.CityTextBox.Location = New System.Drawing.Point(82, 44)
        Me.CityTextBox.MaxLength = 49
        Me.CityTextBox.Name = "CityTextBox"
        Me.CityTextBox.Size = New System.Drawing.Size(167, 20)
        Me.CityTextBox.TabIndex = 0
        '
        'frmZipCodeChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(473, 290)
        Me.Controls.Add(Me.ZipCodesSplitContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MinimumSize = New System.Drawing.Size(489, 324)
        Me.Name = "frmZipCodeChooser"
        Me.Text = "Choose Zip Code"
        CType(Me.ZipCodesUltraDataSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZipCodesUltraGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ZipCodesSplitContainer.Panel1.ResumeLayout(False)
        Me.ZipCodesSplitContainer.Panel1.PerformLayout()
        Me.ZipCodesSplitContainer.Panel2.ResumeLayout(False)
        Me.ZipCodesSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ZipCodesUltraDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ZipCodesUltraGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ZipCodesSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ZipCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddZipCodeLabel As System.Windows.Forms.Label
    Friend WithEvents AddZipCodeButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
End Class
