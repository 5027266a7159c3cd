<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDialog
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
        Me.tabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pnlCollateBase = New System.Windows.Forms.Panel
        Me.pnlCollate = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlNoCollate = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkCollate = New System.Windows.Forms.CheckBox
        Me.numericPicker = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.gbPage = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPageRange = New System.Windows.Forms.TextBox
        Me.radCurrentPage = New System.Windows.Forms.RadioButton
        Me.radPages = New System.Windows.Forms.RadioButton
        Me.radAll = New System.Windows.Forms.RadioButton
        Me.gbSelectPrinter = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tlpPrinter = New System.Windows.Forms.TableLayoutPanel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.tabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlCollateBase.SuspendLayout()
        Me.pnlCollate.SuspendLayout()
        Me.pnlNoCollate.SuspendLayout()
        CType(Me.numericPicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPage.SuspendLayout()
        Me.gbSelectPrinter.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.TabPage1)
        Me.tabControl.Location = New System.Drawing.Point(12, 12)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(461, 308)
        Me.tabControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.gbPage)
        Me.TabPage1.Controls.Add(Me.gbSelectPrinter)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(453, 282)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnlCollateBase)
        Me.GroupBox1.Controls.Add(Me.chkCollate)
        Me.GroupBox1.Controls.Add(Me.numericPicker)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(252, 147)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 117)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'pnlCollateBase
        '
        Me.pnlCollateBase.Controls.Add(Me.pnlCollate)
        Me.pnlCollateBase.Controls.Add(Me.pnlNoCollate)
        Me.pnlCollateBase.Location = New System.Drawing.Point(78, 61)
        Me.pnlCollateBase.Name = "pnlCollateBase"
        Me.pnlCollateBase.Size = New System.Drawing.Size(100, 50)
        Me.pnlCollateBase.TabIndex = 5
        '
        'pnlCollate
        '
        Me.pnlCollate.Controls.Add(Me.Label7)
        Me.pnlCollate.Controls.Add(Me.Label8)
        Me.pnlCollate.Controls.Add(Me.Label9)
        Me.pnlCollate.Controls.Add(Me.Label6)
        Me.pnlCollate.Controls.Add(Me.Label5)
        Me.pnlCollate.Controls.Add(Me.Label4)
        Me.pnlCollate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCollate.Location = New System.Drawing.Point(0, 0)
        Me.pnlCollate.Name = "pnlCollate"
        Me.pnlCollate.Size = New System.Drawing.Size(100, 50)
        Me.pnlCollate.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(67, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 20)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "3"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(53, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(40, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(19, 20)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(28, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 20)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 20)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "1"
        '
        'pnlNoCollate
        '
        Me.pnlNoCollate.Controls.Add(Me.Label10)
        Me.pnlNoCollate.Controls.Add(Me.Label11)
        Me.pnlNoCollate.Controls.Add(Me.Label12)
        Me.pnlNoCollate.Controls.Add(Me.Label13)
        Me.pnlNoCollate.Controls.Add(Me.Label14)
        Me.pnlNoCollate.Controls.Add(Me.Label15)
        Me.pnlNoCollate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNoCollate.Location = New System.Drawing.Point(0, 0)
        Me.pnlNoCollate.Name = "pnlNoCollate"
        Me.pnlNoCollate.Size = New System.Drawing.Size(100, 50)
        Me.pnlNoCollate.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(65, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "3"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(38, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 20)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "2"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 20)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(53, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 20)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(28, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 20)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 20)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "1"
        '
        'chkCollate
        '
        Me.chkCollate.AutoSize = True
        Me.chkCollate.Checked = True
        Me.chkCollate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCollate.Location = New System.Drawing.Point(12, 62)
        Me.chkCollate.Name = "chkCollate"
        Me.chkCollate.Size = New System.Drawing.Size(58, 17)
        Me.chkCollate.TabIndex = 2
        Me.chkCollate.Text = "Collate"
        Me.chkCollate.UseVisualStyleBackColor = True
        '
        'numericPicker
        '
        Me.numericPicker.Location = New System.Drawing.Point(116, 17)
        Me.numericPicker.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericPicker.Name = "numericPicker"
        Me.numericPicker.Size = New System.Drawing.Size(48, 20)
        Me.numericPicker.TabIndex = 1
        Me.numericPicker.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Number of copies"
        '
        'gbPage
        '
        Me.gbPage.Controls.Add(Me.Label2)
        Me.gbPage.Controls.Add(Me.Label1)
        Me.gbPage.Controls.Add(Me.txtPageRange)
        Me.gbPage.Controls.Add(Me.radCurrentPage)
        Me.gbPage.Controls.Add(Me.radPages)
        Me.gbPage.Controls.Add(Me.radAll)
        Me.gbPage.Location = New System.Drawing.Point(16, 147)
        Me.gbPage.Name = "gbPage"
        Me.gbPage.Size = New System.Drawing.Size(230, 123)
        Me.gbPage.TabIndex = 1
        Me.gbPage.TabStop = False
        Me.gbPage.Text = "Page Range"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "page range.  For example, 5-12"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Enter either a single page number or a single"
        '
        'txtPageRange
        '
        Me.txtPageRange.Location = New System.Drawing.Point(104, 62)
        Me.txtPageRange.Name = "txtPageRange"
        Me.txtPageRange.Size = New System.Drawing.Size(98, 20)
        Me.txtPageRange.TabIndex = 4
        '
        'radCurrentPage
        '
        Me.radCurrentPage.AutoSize = True
        Me.radCurrentPage.Location = New System.Drawing.Point(15, 42)
        Me.radCurrentPage.Name = "radCurrentPage"
        Me.radCurrentPage.Size = New System.Drawing.Size(87, 17)
        Me.radCurrentPage.TabIndex = 3
        Me.radCurrentPage.TabStop = True
        Me.radCurrentPage.Tag = "CurrentPage"
        Me.radCurrentPage.Text = "Current Page"
        Me.radCurrentPage.UseVisualStyleBackColor = True
        '
        'radPages
        '
        Me.radPages.AutoSize = True
        Me.radPages.Location = New System.Drawing.Point(15, 65)
        Me.radPages.Name = "radPages"
        Me.radPages.Size = New System.Drawing.Size(58, 17)
        Me.radPages.TabIndex = 2
        Me.radPages.TabStop = True
        Me.radPages.Tag = "SomePages"
        Me.radPages.Text = "Pages:"
        Me.radPages.UseVisualStyleBackColor = True
        '
        'radAll
        '
        Me.radAll.AutoSize = True
        Me.radAll.Location = New System.Drawing.Point(15, 19)
        Me.radAll.Name = "radAll"
        Me.radAll.Size = New System.Drawing.Size(36, 17)
        Me.radAll.TabIndex = 0
        Me.radAll.TabStop = True
        Me.radAll.Tag = "AllPages"
        Me.radAll.Text = "All"
        Me.radAll.UseVisualStyleBackColor = True
        '
        'gbSelectPrinter
        '
        Me.gbSelectPrinter.Controls.Add(Me.Panel1)
        Me.gbSelectPrinter.Location = New System.Drawing.Point(16, 17)
        Me.gbSelectPrinter.Name = "gbSelectPrinter"
        Me.gbSelectPrinter.Size = New System.Drawing.Size(420, 124)
        Me.gbSelectPrinter.TabIndex = 0
        Me.gbSelectPrinter.TabStop = False
        Me.gbSelectPrinter.Text = "Select Printer"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoScrollMargin = New System.Drawing.Size(402, 20)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.tlpPrinter)
        Me.Panel1.Location = New System.Drawing.Point(0, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 92)
        Me.Panel1.TabIndex = 0
        '
        'tlpPrinter
        '
        Me.tlpPrinter.AutoScroll = True
        Me.tlpPrinter.BackColor = System.Drawing.SystemColors.Window
        Me.tlpPrinter.ColumnCount = 2
        Me.tlpPrinter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPrinter.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpPrinter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrinter.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrinter.Name = "tlpPrinter"
        Me.tlpPrinter.RowCount = 10
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpPrinter.Size = New System.Drawing.Size(420, 92)
        Me.tlpPrinter.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(398, 326)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(317, 326)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "Print"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmPrintDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 360)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.tabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintDialog"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print"
        Me.tabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlCollateBase.ResumeLayout(False)
        Me.pnlCollate.ResumeLayout(False)
        Me.pnlCollate.PerformLayout()
        Me.pnlNoCollate.ResumeLayout(False)
        Me.pnlNoCollate.PerformLayout()
        CType(Me.numericPicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPage.ResumeLayout(False)
        Me.gbPage.PerformLayout()
        Me.gbSelectPrinter.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlCollate As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkCollate As System.Windows.Forms.CheckBox
    Friend WithEvents numericPicker As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gbPage As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPageRange As System.Windows.Forms.TextBox
    Friend WithEvents radPages As System.Windows.Forms.RadioButton
    Friend WithEvents radAll As System.Windows.Forms.RadioButton
    Friend WithEvents gbSelectPrinter As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tlpPrinter As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents pnlNoCollate As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents radCurrentPage As System.Windows.Forms.RadioButton
    Friend WithEvents pnlCollateBase As System.Windows.Forms.Panel
End Class
