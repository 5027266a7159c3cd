<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTextReplacement2
    Inherits FENRIZAForm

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
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me.pnlText = New System.Windows.Forms.Panel
        Me.chkHidden = New System.Windows.Forms.CheckBox
        Me.txtReplace = New System.Windows.Forms.TextBox
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.lblStart = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.lstControls = New System.Windows.Forms.ListView
        Me.chName = New System.Windows.Forms.ColumnHeader
        Me.chType = New System.Windows.Forms.ColumnHeader
        Me.chDefaultText = New System.Windows.Forms.ColumnHeader
        Me.chReplaceText = New System.Windows.Forms.ColumnHeader
        Me.chHidden = New System.Windows.Forms.ColumnHeader
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlBase.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.pnlText.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlDetail)
        Me.pnlBase.Controls.Add(Me.Splitter1)
        Me.pnlBase.Controls.Add(Me.lstControls)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(806, 426)
        Me.pnlBase.TabIndex = 0
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.pnlText)
        Me.pnlDetail.Controls.Add(Me.pnlLeft)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(0, 350)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(806, 41)
        Me.pnlDetail.TabIndex = 3
        '
        'pnlText
        '
        Me.pnlText.Controls.Add(Me.chkHidden)
        Me.pnlText.Controls.Add(Me.txtReplace)
        Me.pnlText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlText.Location = New System.Drawing.Point(200, 0)
        Me.pnlText.Name = "pnlText"
        Me.pnlText.Size = New System.Drawing.Size(606, 41)
        Me.pnlText.TabIndex = 3
        '
        'chkHidden
        '
        Me.chkHidden.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHidden.AutoSize = True
        Me.chkHidden.Location = New System.Drawing.Point(524, 9)
        Me.chkHidden.Name = "chkHidden"
        Me.chkHidden.Size = New System.Drawing.Size(60, 17)
        Me.chkHidden.TabIndex = 2
        Me.chkHidden.Text = "Hidden"
        Me.chkHidden.UseVisualStyleBackColor = True
        '
        'txtReplace
        '
        Me.txtReplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplace.Location = New System.Drawing.Point(6, 6)
        Me.txtReplace.Name = "txtReplace"
        Me.txtReplace.Size = New System.Drawing.Size(308, 26)
        Me.txtReplace.TabIndex = 1
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.lblStart)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(200, 41)
        Me.pnlLeft.TabIndex = 2
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.Location = New System.Drawing.Point(42, 9)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(135, 20)
        Me.lblStart.TabIndex = 0
        Me.lblStart.Text = "Replace {0} with : "
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 340)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(806, 10)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'lstControls
        '
        Me.lstControls.AllowColumnReorder = True
        Me.lstControls.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chType, Me.chDefaultText, Me.chReplaceText, Me.chHidden})
        Me.lstControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstControls.FullRowSelect = True
        Me.lstControls.GridLines = True
        Me.lstControls.Location = New System.Drawing.Point(0, 0)
        Me.lstControls.MultiSelect = False
        Me.lstControls.Name = "lstControls"
        Me.lstControls.Size = New System.Drawing.Size(806, 340)
        Me.lstControls.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstControls.TabIndex = 1
        Me.lstControls.UseCompatibleStateImageBehavior = False
        Me.lstControls.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Name"
        Me.chName.Width = 200
        '
        'chType
        '
        Me.chType.Text = "Type"
        Me.chType.Width = 200
        '
        'chDefaultText
        '
        Me.chDefaultText.Text = "Current Text"
        Me.chDefaultText.Width = 200
        '
        'chReplaceText
        '
        Me.chReplaceText.Text = "Replacement Text"
        Me.chReplaceText.Width = 200
        '
        'chHidden
        '
        Me.chHidden.Text = "Hidden"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 391)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(806, 35)
        Me.pnlButtons.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(643, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(724, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmTextReplacement2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(806, 426)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmTextReplacement2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Text Replacements"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlText.ResumeLayout(False)
        Me.pnlText.PerformLayout()
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlLeft.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents lstControls As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chReplaceText As System.Windows.Forms.ColumnHeader
    Friend WithEvents chType As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDefaultText As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents pnlText As System.Windows.Forms.Panel
    Friend WithEvents txtReplace As System.Windows.Forms.TextBox
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents chkHidden As System.Windows.Forms.CheckBox
    Friend WithEvents chHidden As System.Windows.Forms.ColumnHeader

End Class
