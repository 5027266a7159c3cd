<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyDockets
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
        Dim appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyDockets))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkDockets = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.cboOpenCases = New System.Windows.Forms.ComboBox()
        Me.lblCopyFrom = New System.Windows.Forms.Label()
        Me.lblCaseTo = New System.Windows.Forms.Label()
        Me.lblCaseToStyle = New System.Windows.Forms.Label()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.Panel2)
        Me.UltraGroupBox1.Controls.Add(Me.chkDockets)
        appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        appearance1.FontData.BoldAsString = "True"
        appearance1.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = appearance1
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(11, 79)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(551, 265)
        Me.UltraGroupBox1.TabIndex = 36
        Me.UltraGroupBox1.Text = "        Dockets"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.fgDockets)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(545, 241)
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
        Me.fgDockets.Size = New System.Drawing.Size(545, 241)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 9
        '
        'chkDockets
        '
        Me.chkDockets.AutoSize = True
        Me.chkDockets.Checked = True
        Me.chkDockets.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDockets.Location = New System.Drawing.Point(15, 4)
        Me.chkDockets.Name = "chkDockets"
        Me.chkDockets.Size = New System.Drawing.Size(15, 14)
        Me.chkDockets.TabIndex = 10
        Me.chkDockets.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(486, 356)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 40
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(405, 356)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 39
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'cboOpenCases
        '
        Me.cboOpenCases.DisplayMember = "CaseInfo"
        Me.cboOpenCases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOpenCases.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOpenCases.FormattingEnabled = True
        Me.cboOpenCases.Location = New System.Drawing.Point(132, 12)
        Me.cboOpenCases.Name = "cboOpenCases"
        Me.cboOpenCases.Size = New System.Drawing.Size(427, 21)
        Me.cboOpenCases.TabIndex = 41
        Me.cboOpenCases.ValueMember = "CaseID"
        '
        'lblCopyFrom
        '
        Me.lblCopyFrom.AutoSize = True
        Me.lblCopyFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyFrom.Location = New System.Drawing.Point(23, 15)
        Me.lblCopyFrom.Name = "lblCopyFrom"
        Me.lblCopyFrom.Size = New System.Drawing.Size(104, 13)
        Me.lblCopyFrom.TabIndex = 42
        Me.lblCopyFrom.Text = "Copy Dockets From:"
        '
        'lblCaseTo
        '
        Me.lblCaseTo.AutoSize = True
        Me.lblCaseTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseTo.Location = New System.Drawing.Point(24, 44)
        Me.lblCaseTo.Name = "lblCaseTo"
        Me.lblCaseTo.Size = New System.Drawing.Size(51, 13)
        Me.lblCaseTo.TabIndex = 43
        Me.lblCaseTo.Text = "Copy To:"
        '
        'lblCaseToStyle
        '
        Me.lblCaseToStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseToStyle.Location = New System.Drawing.Point(75, 44)
        Me.lblCaseToStyle.Name = "lblCaseToStyle"
        Me.lblCaseToStyle.Size = New System.Drawing.Size(484, 32)
        Me.lblCaseToStyle.TabIndex = 44
        Me.lblCaseToStyle.Text = "CaseNumber and Style"
        '
        'frmCopyDockets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(573, 391)
        Me.Controls.Add(Me.lblCaseToStyle)
        Me.Controls.Add(Me.lblCaseTo)
        Me.Controls.Add(Me.lblCopyFrom)
        Me.Controls.Add(Me.cboOpenCases)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCopyDockets"
        Me.Text = "Copy Docket Entries"
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkDockets As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents cboOpenCases As System.Windows.Forms.ComboBox
    Friend WithEvents lblCopyFrom As System.Windows.Forms.Label
    Friend WithEvents lblCaseTo As System.Windows.Forms.Label
    Friend WithEvents lblCaseToStyle As System.Windows.Forms.Label
End Class
