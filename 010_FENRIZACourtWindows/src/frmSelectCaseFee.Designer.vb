<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCaseFee
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectCaseFee))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlAddFee = New System.Windows.Forms.Panel()
        Me.btnAddFeeGroup = New System.Windows.Forms.Button()
        Me.btnAddFee = New System.Windows.Forms.Button()
        Me.pnlAddRemove = New System.Windows.Forms.Panel()
        Me.radAdd = New System.Windows.Forms.RadioButton()
        Me.radRemove = New System.Windows.Forms.RadioButton()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.pnlAddFee.SuspendLayout()
        Me.pnlAddRemove.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.fg)
        Me.pnlBase.Controls.Add(Me.pnlTop)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(687, 400)
        Me.pnlBase.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.AutoResize = True
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 41)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 1
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.ShowCursor = True
        Me.fg.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg.Size = New System.Drawing.Size(687, 323)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 8
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.pnlAddFee)
        Me.pnlTop.Controls.Add(Me.pnlAddRemove)
        Me.pnlTop.Controls.Add(Me.chkSelectAll)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(687, 41)
        Me.pnlTop.TabIndex = 1
        '
        'pnlAddFee
        '
        Me.pnlAddFee.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAddFee.Controls.Add(Me.btnAddFeeGroup)
        Me.pnlAddFee.Controls.Add(Me.btnAddFee)
        Me.pnlAddFee.Location = New System.Drawing.Point(498, 3)
        Me.pnlAddFee.Name = "pnlAddFee"
        Me.pnlAddFee.Size = New System.Drawing.Size(179, 35)
        Me.pnlAddFee.TabIndex = 2
        '
        'btnAddFeeGroup
        '
        Me.btnAddFeeGroup.Location = New System.Drawing.Point(84, 6)
        Me.btnAddFeeGroup.Name = "btnAddFeeGroup"
        Me.btnAddFeeGroup.Size = New System.Drawing.Size(91, 23)
        Me.btnAddFeeGroup.TabIndex = 1
        Me.btnAddFeeGroup.Text = "Add Fee Group"
        Me.btnAddFeeGroup.UseVisualStyleBackColor = True
        '
        'btnAddFee
        '
        Me.btnAddFee.Location = New System.Drawing.Point(3, 6)
        Me.btnAddFee.Name = "btnAddFee"
        Me.btnAddFee.Size = New System.Drawing.Size(75, 23)
        Me.btnAddFee.TabIndex = 0
        Me.btnAddFee.Text = "Add Fee"
        Me.btnAddFee.UseVisualStyleBackColor = True
        '
        'pnlAddRemove
        '
        Me.pnlAddRemove.Controls.Add(Me.radAdd)
        Me.pnlAddRemove.Controls.Add(Me.radRemove)
        Me.pnlAddRemove.Location = New System.Drawing.Point(155, 3)
        Me.pnlAddRemove.Name = "pnlAddRemove"
        Me.pnlAddRemove.Size = New System.Drawing.Size(172, 35)
        Me.pnlAddRemove.TabIndex = 1
        '
        'radAdd
        '
        Me.radAdd.AutoSize = True
        Me.radAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAdd.Location = New System.Drawing.Point(15, 9)
        Me.radAdd.Name = "radAdd"
        Me.radAdd.Size = New System.Drawing.Size(47, 17)
        Me.radAdd.TabIndex = 2
        Me.radAdd.TabStop = True
        Me.radAdd.Text = "Add"
        Me.radAdd.UseVisualStyleBackColor = True
        '
        'radRemove
        '
        Me.radRemove.AutoSize = True
        Me.radRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radRemove.Location = New System.Drawing.Point(68, 8)
        Me.radRemove.Name = "radRemove"
        Me.radRemove.Size = New System.Drawing.Size(71, 17)
        Me.radRemove.TabIndex = 3
        Me.radRemove.TabStop = True
        Me.radRemove.Text = "Remove"
        Me.radRemove.UseVisualStyleBackColor = True
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(21, 12)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 0
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 364)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(687, 36)
        Me.pnlButtons.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(515, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(602, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSelectCaseFee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(687, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBase)
        Me.MinimumSize = New System.Drawing.Size(617, 416)
        Me.Name = "frmSelectCaseFee"
        Me.Text = "Select Fees"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlAddFee.ResumeLayout(False)
        Me.pnlAddRemove.ResumeLayout(False)
        Me.pnlAddRemove.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlAddRemove As System.Windows.Forms.Panel
    Friend WithEvents radAdd As System.Windows.Forms.RadioButton
    Friend WithEvents radRemove As System.Windows.Forms.RadioButton
    Friend WithEvents pnlAddFee As System.Windows.Forms.Panel
    Friend WithEvents btnAddFeeGroup As System.Windows.Forms.Button
    Friend WithEvents btnAddFee As System.Windows.Forms.Button
End Class
