<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColumnChooser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColumnChooser))
        Me.btnAddColumn = New System.Windows.Forms.Button
        Me.cmbColumnAdd = New System.Windows.Forms.ComboBox
        Me.btnDeleteColumn = New System.Windows.Forms.Button
        Me.grpProperties = New System.Windows.Forms.GroupBox
        Me.pgrColumnProperties = New System.Windows.Forms.PropertyGrid
        Me.btnOk = New System.Windows.Forms.Button
        Me.Field = New System.Windows.Forms.ColumnHeader
        Me.Caption = New System.Windows.Forms.ColumnHeader
        Me.grpColumns = New System.Windows.Forms.GroupBox
        Me.btnAddLookup = New System.Windows.Forms.Button
        Me.btnAddAll = New System.Windows.Forms.Button
        Me.btnSetSort = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.lvwColumns = New FENRIZA.DradaNo.FENRIZAIndexListBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblSortColumn = New System.Windows.Forms.Label
        Me.lblSortField = New System.Windows.Forms.Label
        Me.radAscending = New System.Windows.Forms.RadioButton
        Me.radDescending = New System.Windows.Forms.RadioButton
        Me.lblLookupForm = New System.Windows.Forms.Label
        Me.txtLookupValue = New System.Windows.Forms.TextBox
        Me.grpProperties.SuspendLayout()
        Me.grpColumns.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAddColumn
        '
        Me.btnAddColumn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddColumn.Location = New System.Drawing.Point(133, 394)
        Me.btnAddColumn.Name = "btnAddColumn"
        Me.btnAddColumn.Size = New System.Drawing.Size(75, 23)
        Me.btnAddColumn.TabIndex = 1
        Me.btnAddColumn.Text = "Add Column"
        Me.btnAddColumn.UseVisualStyleBackColor = True
        '
        'cmbColumnAdd
        '
        Me.cmbColumnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbColumnAdd.FormattingEnabled = True
        Me.cmbColumnAdd.Location = New System.Drawing.Point(6, 394)
        Me.cmbColumnAdd.Name = "cmbColumnAdd"
        Me.cmbColumnAdd.Size = New System.Drawing.Size(121, 21)
        Me.cmbColumnAdd.Sorted = True
        Me.cmbColumnAdd.TabIndex = 2
        '
        'btnDeleteColumn
        '
        Me.btnDeleteColumn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteColumn.Location = New System.Drawing.Point(6, 426)
        Me.btnDeleteColumn.Name = "btnDeleteColumn"
        Me.btnDeleteColumn.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteColumn.TabIndex = 3
        Me.btnDeleteColumn.Text = "Delete Column"
        Me.btnDeleteColumn.UseVisualStyleBackColor = True
        '
        'grpProperties
        '
        Me.grpProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpProperties.Controls.Add(Me.pgrColumnProperties)
        Me.grpProperties.Location = New System.Drawing.Point(246, 12)
        Me.grpProperties.Name = "grpProperties"
        Me.grpProperties.Size = New System.Drawing.Size(217, 358)
        Me.grpProperties.TabIndex = 4
        Me.grpProperties.TabStop = False
        Me.grpProperties.Text = "Column Properties"
        '
        'pgrColumnProperties
        '
        Me.pgrColumnProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgrColumnProperties.Location = New System.Drawing.Point(3, 16)
        Me.pgrColumnProperties.Name = "pgrColumnProperties"
        Me.pgrColumnProperties.Size = New System.Drawing.Size(211, 339)
        Me.pgrColumnProperties.TabIndex = 0
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(309, 470)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(73, 23)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Field
        '
        Me.Field.Text = "Field"
        '
        'Caption
        '
        Me.Caption.Text = "Caption"
        '
        'grpColumns
        '
        Me.grpColumns.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpColumns.Controls.Add(Me.btnAddLookup)
        Me.grpColumns.Controls.Add(Me.btnAddAll)
        Me.grpColumns.Controls.Add(Me.btnSetSort)
        Me.grpColumns.Controls.Add(Me.btnDown)
        Me.grpColumns.Controls.Add(Me.btnUp)
        Me.grpColumns.Controls.Add(Me.lvwColumns)
        Me.grpColumns.Controls.Add(Me.cmbColumnAdd)
        Me.grpColumns.Controls.Add(Me.btnAddColumn)
        Me.grpColumns.Controls.Add(Me.btnDeleteColumn)
        Me.grpColumns.Location = New System.Drawing.Point(12, 12)
        Me.grpColumns.Name = "grpColumns"
        Me.grpColumns.Size = New System.Drawing.Size(231, 472)
        Me.grpColumns.TabIndex = 6
        Me.grpColumns.TabStop = False
        Me.grpColumns.Text = "Columns"
        '
        'btnAddLookup
        '
        Me.btnAddLookup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddLookup.Location = New System.Drawing.Point(133, 449)
        Me.btnAddLookup.Name = "btnAddLookup"
        Me.btnAddLookup.Size = New System.Drawing.Size(75, 23)
        Me.btnAddLookup.TabIndex = 14
        Me.btnAddLookup.Text = "Add Lookup"
        Me.btnAddLookup.UseVisualStyleBackColor = True
        '
        'btnAddAll
        '
        Me.btnAddAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddAll.Location = New System.Drawing.Point(133, 423)
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.Size = New System.Drawing.Size(75, 23)
        Me.btnAddAll.TabIndex = 7
        Me.btnAddAll.Text = "Add All"
        Me.btnAddAll.UseVisualStyleBackColor = True
        '
        'btnSetSort
        '
        Me.btnSetSort.Location = New System.Drawing.Point(193, 95)
        Me.btnSetSort.Name = "btnSetSort"
        Me.btnSetSort.Size = New System.Drawing.Size(35, 47)
        Me.btnSetSort.TabIndex = 6
        Me.btnSetSort.Text = "Set Sort"
        Me.btnSetSort.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown.Location = New System.Drawing.Point(193, 66)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(38, 23)
        Me.btnDown.TabIndex = 5
        Me.btnDown.Text = "Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(193, 37)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(38, 23)
        Me.btnUp.TabIndex = 4
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'lvwColumns
        '
        Me.lvwColumns.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwColumns.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lvwColumns.IntegralHeight = False
        Me.lvwColumns.Location = New System.Drawing.Point(3, 16)
        Me.lvwColumns.Name = "lvwColumns"
        Me.lvwColumns.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lvwColumns.Size = New System.Drawing.Size(190, 372)
        Me.lvwColumns.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(388, 470)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblSortColumn
        '
        Me.lblSortColumn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSortColumn.AutoSize = True
        Me.lblSortColumn.Location = New System.Drawing.Point(249, 422)
        Me.lblSortColumn.Name = "lblSortColumn"
        Me.lblSortColumn.Size = New System.Drawing.Size(67, 13)
        Me.lblSortColumn.TabIndex = 8
        Me.lblSortColumn.Text = "Sort Column:"
        '
        'lblSortField
        '
        Me.lblSortField.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSortField.AutoSize = True
        Me.lblSortField.Location = New System.Drawing.Point(322, 422)
        Me.lblSortField.Name = "lblSortField"
        Me.lblSortField.Size = New System.Drawing.Size(0, 13)
        Me.lblSortField.TabIndex = 9
        '
        'radAscending
        '
        Me.radAscending.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.radAscending.AutoSize = True
        Me.radAscending.Checked = True
        Me.radAscending.Location = New System.Drawing.Point(257, 444)
        Me.radAscending.Name = "radAscending"
        Me.radAscending.Size = New System.Drawing.Size(75, 17)
        Me.radAscending.TabIndex = 10
        Me.radAscending.TabStop = True
        Me.radAscending.Text = "Ascending"
        Me.radAscending.UseVisualStyleBackColor = True
        '
        'radDescending
        '
        Me.radDescending.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.radDescending.AutoSize = True
        Me.radDescending.Location = New System.Drawing.Point(334, 444)
        Me.radDescending.Name = "radDescending"
        Me.radDescending.Size = New System.Drawing.Size(82, 17)
        Me.radDescending.TabIndex = 11
        Me.radDescending.TabStop = True
        Me.radDescending.Text = "Descending"
        Me.radDescending.UseVisualStyleBackColor = True
        '
        'lblLookupForm
        '
        Me.lblLookupForm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLookupForm.AutoSize = True
        Me.lblLookupForm.Location = New System.Drawing.Point(254, 373)
        Me.lblLookupForm.Name = "lblLookupForm"
        Me.lblLookupForm.Size = New System.Drawing.Size(111, 13)
        Me.lblLookupForm.TabIndex = 12
        Me.lblLookupForm.Text = "Lookup Form Caption:"
        '
        'txtLookupValue
        '
        Me.txtLookupValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLookupValue.Location = New System.Drawing.Point(257, 391)
        Me.txtLookupValue.Name = "txtLookupValue"
        Me.txtLookupValue.Size = New System.Drawing.Size(199, 20)
        Me.txtLookupValue.TabIndex = 13
        Me.txtLookupValue.Text = "Lookup Value"
        '
        'frmColumnChooser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 496)
        Me.Controls.Add(Me.txtLookupValue)
        Me.Controls.Add(Me.lblLookupForm)
        Me.Controls.Add(Me.radDescending)
        Me.Controls.Add(Me.radAscending)
        Me.Controls.Add(Me.lblSortField)
        Me.Controls.Add(Me.lblSortColumn)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpColumns)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.grpProperties)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmColumnChooser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose Columns"
        Me.grpProperties.ResumeLayout(False)
        Me.grpColumns.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwColumns As FENRIZA.DradaNo.FENRIZAIndexListBox
    Friend WithEvents btnAddColumn As System.Windows.Forms.Button
    Friend WithEvents cmbColumnAdd As System.Windows.Forms.ComboBox
    Friend WithEvents btnDeleteColumn As System.Windows.Forms.Button
    Friend WithEvents grpProperties As System.Windows.Forms.GroupBox
    Friend WithEvents pgrColumnProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Field As System.Windows.Forms.ColumnHeader
    Friend WithEvents Caption As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpColumns As System.Windows.Forms.GroupBox
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSetSort As System.Windows.Forms.Button
    Friend WithEvents lblSortColumn As System.Windows.Forms.Label
    Friend WithEvents lblSortField As System.Windows.Forms.Label
    Friend WithEvents radAscending As System.Windows.Forms.RadioButton
    Friend WithEvents radDescending As System.Windows.Forms.RadioButton
    Friend WithEvents lblLookupForm As System.Windows.Forms.Label
    Friend WithEvents txtLookupValue As System.Windows.Forms.TextBox
    Friend WithEvents btnAddAll As System.Windows.Forms.Button
    Friend WithEvents btnAddLookup As System.Windows.Forms.Button
End Class
