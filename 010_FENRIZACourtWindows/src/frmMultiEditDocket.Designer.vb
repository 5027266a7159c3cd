Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiEditDocket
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultiEditDocket))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkDockets = New System.Windows.Forms.CheckBox()
        Me.chkDocketDate = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.chkDocketText = New System.Windows.Forms.CheckBox()
        Me.dtpDocketDate = New System.Windows.Forms.DateTimePicker()
        Me.txtDocketText = New System.Windows.Forms.TextBox()
        Me.radAppend = New System.Windows.Forms.RadioButton()
        Me.radReplace = New System.Windows.Forms.RadioButton()
        Me.chkDelete = New System.Windows.Forms.CheckBox()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.Panel2)
        Me.UltraGroupBox1.Controls.Add(Me.chkDockets)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance1
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopOutsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(601, 323)
        Me.UltraGroupBox1.TabIndex = 37
        Me.UltraGroupBox1.Text = "        Dockets"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.fgDockets)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(595, 299)
        Me.Panel2.TabIndex = 0
        '
        'fgDockets
        '
        Me.fgDockets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgDockets.ColumnInfo = resources.GetString("fgDockets.ColumnInfo")
        Me.fgDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDockets.ExtendLastCol = True
        Me.fgDockets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgDockets.Location = New System.Drawing.Point(0, 0)
        Me.fgDockets.Name = "fgDockets"
        Me.fgDockets.Rows.DefaultSize = 17
        Me.fgDockets.Rows.MinSize = 20
        Me.fgDockets.Size = New System.Drawing.Size(595, 299)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 9
        '
        'chkDockets
        '
        Me.chkDockets.AutoSize = True
        Me.chkDockets.Location = New System.Drawing.Point(15, 4)
        Me.chkDockets.Name = "chkDockets"
        Me.chkDockets.Size = New System.Drawing.Size(15, 14)
        Me.chkDockets.TabIndex = 10
        Me.chkDockets.UseVisualStyleBackColor = True
        '
        'chkDocketDate
        '
        Me.chkDocketDate.AutoSize = True
        Me.chkDocketDate.Location = New System.Drawing.Point(14, 361)
        Me.chkDocketDate.Name = "chkDocketDate"
        Me.chkDocketDate.Size = New System.Drawing.Size(15, 14)
        Me.chkDocketDate.TabIndex = 38
        Me.chkDocketDate.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(440, 423)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 39
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(535, 423)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 40
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'chkDocketText
        '
        Me.chkDocketText.AutoSize = True
        Me.chkDocketText.Location = New System.Drawing.Point(121, 361)
        Me.chkDocketText.Name = "chkDocketText"
        Me.chkDocketText.Size = New System.Drawing.Size(15, 14)
        Me.chkDocketText.TabIndex = 41
        Me.chkDocketText.UseVisualStyleBackColor = True
        '
        'dtpDocketDate
        '
        Me.dtpDocketDate.Enabled = False
        Me.dtpDocketDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDocketDate.Location = New System.Drawing.Point(31, 359)
        Me.dtpDocketDate.Name = "dtpDocketDate"
        Me.dtpDocketDate.Size = New System.Drawing.Size(84, 20)
        Me.dtpDocketDate.TabIndex = 42
        '
        'txtDocketText
        '
        Me.txtDocketText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDocketText.Enabled = False
        Me.txtDocketText.Location = New System.Drawing.Point(143, 358)
        Me.txtDocketText.Name = "txtDocketText"
        Me.txtDocketText.Size = New System.Drawing.Size(356, 20)
        Me.txtDocketText.TabIndex = 43
        '
        'radAppend
        '
        Me.radAppend.AutoSize = True
        Me.radAppend.Checked = True
        Me.radAppend.Enabled = False
        Me.radAppend.Location = New System.Drawing.Point(516, 358)
        Me.radAppend.Name = "radAppend"
        Me.radAppend.Size = New System.Drawing.Size(86, 17)
        Me.radAppend.TabIndex = 44
        Me.radAppend.TabStop = True
        Me.radAppend.Text = "Append Text"
        Me.radAppend.UseVisualStyleBackColor = True
        '
        'radReplace
        '
        Me.radReplace.AutoSize = True
        Me.radReplace.Enabled = False
        Me.radReplace.Location = New System.Drawing.Point(516, 382)
        Me.radReplace.Name = "radReplace"
        Me.radReplace.Size = New System.Drawing.Size(89, 17)
        Me.radReplace.TabIndex = 45
        Me.radReplace.Text = "Replace Text"
        Me.radReplace.UseVisualStyleBackColor = True
        '
        'chkDelete
        '
        Me.chkDelete.AutoSize = True
        Me.chkDelete.Location = New System.Drawing.Point(14, 385)
        Me.chkDelete.Name = "chkDelete"
        Me.chkDelete.Size = New System.Drawing.Size(102, 17)
        Me.chkDelete.TabIndex = 46
        Me.chkDelete.Text = "Delete Selected"
        Me.chkDelete.UseVisualStyleBackColor = True
        '
        'frmMultiEditDocket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(625, 458)
        Me.Controls.Add(Me.chkDelete)
        Me.Controls.Add(Me.radReplace)
        Me.Controls.Add(Me.radAppend)
        Me.Controls.Add(Me.txtDocketText)
        Me.Controls.Add(Me.dtpDocketDate)
        Me.Controls.Add(Me.chkDocketText)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkDocketDate)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMultiEditDocket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Multi-Edit Case Dockets"
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(false)
        Me.UltraGroupBox1.PerformLayout
        Me.Panel2.ResumeLayout(false)
        CType(Me.fgDockets,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkDockets As System.Windows.Forms.CheckBox
    Friend WithEvents chkDocketDate As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chkDocketText As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDocketDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDocketText As System.Windows.Forms.TextBox
    Friend WithEvents radAppend As System.Windows.Forms.RadioButton
    Friend WithEvents radReplace As System.Windows.Forms.RadioButton
    Friend WithEvents chkDelete As System.Windows.Forms.CheckBox
End Class
