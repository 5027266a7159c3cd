<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucWordForm
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New NonHorizontalTableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.CompleteButton = New System.Windows.Forms.ToolStripButton()
        Me.CompleteAndPrintButton = New System.Windows.Forms.ToolStripButton()
        Me.SignButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.QueueButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveSignatureButton = New System.Windows.Forms.ToolStripButton()
        Me.CancelButton = New System.Windows.Forms.ToolStripButton()
        Me.EmailButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintButton = New System.Windows.Forms.ToolStripButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DocketCode = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RibbonGroup1 = New TXTextControl.Windows.Forms.Ribbon.RibbonGroup()
        Me.Control1 = New System.Windows.Forms.Control()
        Me.Control2 = New System.Windows.Forms.Control()
        Me.btnAddRow = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ContextualTabGroup1 = New TXTextControl.Windows.Forms.Ribbon.ContextualTabGroup()
        Me.RibbonTableLayoutTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonTableLayoutTab()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OpenCompleteButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AsPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(369, 793)
        Me.Panel3.TabIndex = 4
        '
        'Panel6
        '
        Me.Panel6.AutoScroll = True
        Me.Panel6.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 134)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(369, 659)
        Me.Panel6.TabIndex = 10
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.AliceBlue
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 369.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.MaximumSize = New System.Drawing.Size(369, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(369, 0)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tsMain)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(369, 37)
        Me.Panel2.TabIndex = 8
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsMain.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompleteButton, Me.CompleteAndPrintButton, Me.SignButton, Me.QueueButton, Me.EditButton, Me.SaveSignatureButton, Me.CancelButton, Me.EmailButton, Me.OpenCompleteButton, Me.PrintButton})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(369, 37)
        Me.tsMain.TabIndex = 7
        Me.tsMain.Text = "ToolStrip1"
        '
        'CompleteButton
        '
        Me.CompleteButton.Image = My.Resources.Resources.Document_Check_32
        Me.CompleteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CompleteButton.Name = "CompleteButton"
        Me.CompleteButton.Size = New System.Drawing.Size(79, 34)
        Me.CompleteButton.Text = "Complete"
        Me.CompleteButton.Visible = False
        '
        'CompleteAndPrintButton
        '
        Me.CompleteAndPrintButton.Image = My.Resources.Resources.Document_Check_32
        Me.CompleteAndPrintButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CompleteAndPrintButton.Name = "CompleteAndPrintButton"
        Me.CompleteAndPrintButton.Size = New System.Drawing.Size(109, 34)
        Me.CompleteAndPrintButton.Text = "Complete/Print"
        Me.CompleteAndPrintButton.Visible = False
        '
        'SignButton
        '
        Me.SignButton.Image = My.Resources.Resources.Edit_16
        Me.SignButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SignButton.Name = "SignButton"
        Me.SignButton.Size = New System.Drawing.Size(59, 34)
        Me.SignButton.Text = "Sign"
        '
        'QueueButton
        '
        Me.QueueButton.Image = My.Resources.Resources.DocumentCheck_16
        Me.QueueButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.QueueButton.Name = "QueueButton"
        Me.QueueButton.Size = New System.Drawing.Size(71, 34)
        Me.QueueButton.Text = "Queue"
        '
        'EditButton
        '
        Me.EditButton.Image = My.Resources.Resources.Transaction_Edit_16
        Me.EditButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(47, 20)
        Me.EditButton.Text = "Edit"
        '
        'SaveSignatureButton
        '
        Me.SaveSignatureButton.Image = My.Resources.Resources.Save_16
        Me.SaveSignatureButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveSignatureButton.Name = "SaveSignatureButton"
        Me.SaveSignatureButton.Size = New System.Drawing.Size(51, 20)
        Me.SaveSignatureButton.Text = "Save"
        Me.SaveSignatureButton.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.Image = My.Resources.Resources.Delete_32
        Me.CancelButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(63, 20)
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.Visible = False
        '
        'EmailButton
        '
        Me.EmailButton.Image = My.Resources.Resources.notify_general
        Me.EmailButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(56, 20)
        Me.EmailButton.Text = "Email"
        Me.EmailButton.Visible = False
        '
        'PrintButton
        '
        Me.PrintButton.Image = My.Resources.Resources.Printer_16
        Me.PrintButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(52, 20)
        Me.PrintButton.Text = "Print"
        Me.PrintButton.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.DocketCode)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.DescriptionTextBox)
        Me.Panel4.Controls.Add(Me.TitleTextBox)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(369, 97)
        Me.Panel4.TabIndex = 3
        '
        'DocketCode
        '
        Me.DocketCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DocketCode.FilterLookupWindow = False
        Me.DocketCode.Location = New System.Drawing.Point(90, 65)
        Me.DocketCode.LookupFieldDefault = Nothing
        Me.DocketCode.Name = "DocketCode"
        Me.DocketCode.FENRIZADisplayClassObject = Nothing
        Me.DocketCode.FENRIZAFilter.Field = Nothing
        Me.DocketCode.FENRIZAFilter.Value = Nothing
        Me.DocketCode.FENRIZALookupValueField = ""
        Me.DocketCode.FENRIZASelectedObject = Nothing
        Me.DocketCode.FENRIZAValueFieldName = Nothing
        Me.DocketCode.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.DocketCode.Size = New System.Drawing.Size(234, 20)
        Me.DocketCode.TabIndex = 9
        Me.DocketCode.Value = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Docket Code"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(90, 35)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(254, 20)
        Me.DescriptionTextBox.TabIndex = 6
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(90, 5)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(254, 20)
        Me.TitleTextBox.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Description"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Title"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.AutoSize = True
        Me.RibbonGroup1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RibbonGroup1.BackColor = System.Drawing.Color.Transparent
        Me.RibbonGroup1.DialogBoxLauncher.ContextMenuStrip = Nothing
        Me.RibbonGroup1.DialogBoxLauncher.Enabled = True
        Me.RibbonGroup1.DialogBoxLauncher.Visible = True
        Me.RibbonGroup1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RibbonGroup1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.RowCount = 3
        Me.RibbonGroup1.ShowSeperator = True
        Me.RibbonGroup1.Size = New System.Drawing.Size(32, 0)
        Me.RibbonGroup1.TabIndex = 0
        Me.RibbonGroup1.Text = "RibbonGroup1"
        '
        'Control1
        '
        Me.Control1.Location = New System.Drawing.Point(0, 0)
        Me.Control1.Name = "Control1"
        Me.Control1.Size = New System.Drawing.Size(0, 0)
        Me.Control1.TabIndex = 0
        Me.Control1.Text = "Control1"
        '
        'Control2
        '
        Me.Control2.Location = New System.Drawing.Point(0, 0)
        Me.Control2.Name = "Control2"
        Me.Control2.Size = New System.Drawing.Size(0, 0)
        Me.Control2.TabIndex = 0
        Me.Control2.Text = "Control2"
        '
        'btnAddRow
        '
        Me.btnAddRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddRow.Image = My.Resources.Resources.Add_16
        Me.btnAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddRow.Name = "btnAddRow"
        Me.btnAddRow.Size = New System.Drawing.Size(23, 22)
        Me.btnAddRow.Text = "Add Export Record"
        '
        'btnDeleteRow
        '
        Me.btnDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteRow.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.btnDeleteRow.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteRow.Text = "Delete Export Record"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(45, 22)
        Me.btnPrint.Text = "Print"
        '
        'ContextualTabGroup1
        '
        Me.ContextualTabGroup1.BackColor = System.Drawing.Color.LightGray
        Me.ContextualTabGroup1.ContextualTabs.Add(Me.RibbonTableLayoutTab1)
        Me.ContextualTabGroup1.Header = "Table Tools"
        Me.ContextualTabGroup1.Name = "ContextualTabGroup1"
        '
        'RibbonTableLayoutTab1
        '
        Me.RibbonTableLayoutTab1.KeyTip = "T"
        Me.RibbonTableLayoutTab1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonTableLayoutTab1.Name = "RibbonTableLayoutTab1"
        Me.RibbonTableLayoutTab1.Size = New System.Drawing.Size(200, 40)
        Me.RibbonTableLayoutTab1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(369, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(789, 793)
        Me.Panel1.TabIndex = 5
        '
        'OpenCompleteButton
        '
        Me.OpenCompleteButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AsPDFToolStripMenuItem, Me.AsWordToolStripMenuItem})
        Me.OpenCompleteButton.Image = My.Resources.Resources.TransferCase_16
        Me.OpenCompleteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenCompleteButton.Name = "OpenCompleteButton"
        Me.OpenCompleteButton.Size = New System.Drawing.Size(65, 20)
        Me.OpenCompleteButton.Text = "Open"
        Me.OpenCompleteButton.Visible = False
        '
        'AsPDFToolStripMenuItem
        '
        Me.AsPDFToolStripMenuItem.Name = "AsPDFToolStripMenuItem"
        Me.AsPDFToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AsPDFToolStripMenuItem.Text = "As PDF"
        '
        'AsWordToolStripMenuItem
        '
        Me.AsWordToolStripMenuItem.Name = "AsWordToolStripMenuItem"
        Me.AsWordToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AsWordToolStripMenuItem.Text = "As Word"
        '
        'ucWordForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "ucWordForm"
        Me.Size = New System.Drawing.Size(1158, 793)
        Me.Panel3.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RibbonGroup1 As TXTextControl.Windows.Forms.Ribbon.RibbonGroup
    Friend WithEvents Control1 As System.Windows.Forms.Control
    Friend WithEvents Control2 As System.Windows.Forms.Control
    Friend WithEvents btnAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents QueueButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DocketCode As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents CancelButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As NonHorizontalTableLayoutPanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents SaveSignatureButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextualTabGroup1 As TXTextControl.Windows.Forms.Ribbon.ContextualTabGroup
    Friend WithEvents RibbonTableLayoutTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonTableLayoutTab
    Friend WithEvents SignButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CompleteAndPrintButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EmailButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CompleteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OpenCompleteButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AsPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsWordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
