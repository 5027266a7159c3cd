<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDockets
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDockets))
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.SearchDocketButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DeleteDocketButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlDocketDate = New System.Windows.Forms.Panel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.btnDocketDate = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.txtDocketDate = New System.Windows.Forms.TextBox()
        Me.listBoxAutoComplete = New FENRIZA.Court.CourtControls.FENRIZAListBox(Me.components)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlDocketDate.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgDockets
        '
        Me.fgDockets.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDockets.AutoGenerateColumns = False
        Me.fgDockets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgDockets.ColumnInfo = resources.GetString("fgDockets.ColumnInfo")
        Me.fgDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDockets.ExtendLastCol = True
        Me.fgDockets.Font = New System.Drawing.Font("Candara", 14.25!)
        Me.fgDockets.Location = New System.Drawing.Point(0, 81)
        Me.fgDockets.Name = "fgDockets"
        Me.fgDockets.Rows.Count = 1
        Me.fgDockets.Rows.DefaultSize = 30
        Me.fgDockets.Rows.MinSize = 30
        Me.fgDockets.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.fgDockets.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDockets.Size = New System.Drawing.Size(1328, 524)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1328, 81)
        Me.Panel1.TabIndex = 12
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel7.Controls.Add(Me.Panel5)
        Me.Panel7.Controls.Add(Me.Panel2)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1328, 81)
        Me.Panel7.TabIndex = 225
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(897, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(8)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(431, 81)
        Me.FlowLayoutPanel1.TabIndex = 226
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(494, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(403, 81)
        Me.Panel5.TabIndex = 225
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.SearchDocketButton)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(259, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(144, 81)
        Me.Panel6.TabIndex = 0
        '
        'SearchDocketButton
        '
        Me.SearchDocketButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.SearchDocketButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SearchDocketButton.ForeColor = System.Drawing.Color.Black
        Me.SearchDocketButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.SearchDocketButton.Location = New System.Drawing.Point(24, 11)
        Me.SearchDocketButton.Name = "SearchDocketButton"
        Me.SearchDocketButton.Size = New System.Drawing.Size(98, 40)
        Me.SearchDocketButton.TabIndex = 0
        Me.SearchDocketButton.Tag = "False"
        Me.SearchDocketButton.Text = "SEARCH"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(494, 81)
        Me.Panel2.TabIndex = 224
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DeleteDocketButton)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(370, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(124, 81)
        Me.Panel4.TabIndex = 226
        '
        'DeleteDocketButton
        '
        Me.DeleteDocketButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.DeleteDocketButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.DeleteDocketButton.ForeColor = System.Drawing.Color.Black
        Me.DeleteDocketButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.DeleteDocketButton.Location = New System.Drawing.Point(14, 11)
        Me.DeleteDocketButton.Name = "DeleteDocketButton"
        Me.DeleteDocketButton.Size = New System.Drawing.Size(98, 40)
        Me.DeleteDocketButton.TabIndex = 224
        Me.DeleteDocketButton.Tag = "False"
        Me.DeleteDocketButton.Text = "REMOVE"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.pnlDocketDate)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(154, 81)
        Me.Panel3.TabIndex = 222
        '
        'pnlDocketDate
        '
        Me.pnlDocketDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlDocketDate.Controls.Add(Me.Panel25)
        Me.pnlDocketDate.Location = New System.Drawing.Point(7, 8)
        Me.pnlDocketDate.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlDocketDate.Name = "pnlDocketDate"
        Me.pnlDocketDate.Size = New System.Drawing.Size(142, 43)
        Me.pnlDocketDate.TabIndex = 201
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.Silver
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.btnDocketDate)
        Me.Panel25.Controls.Add(Me.Panel26)
        Me.Panel25.Location = New System.Drawing.Point(0, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(142, 43)
        Me.Panel25.TabIndex = 0
        '
        'btnDocketDate
        '
        Me.btnDocketDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDocketDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDocketDate.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDocketDate.ForeColor = System.Drawing.Color.Black
        Me.btnDocketDate.GlowColor = System.Drawing.Color.White
        Me.btnDocketDate.Image = My.Resources.Resources.Calendar_32
        Me.btnDocketDate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDocketDate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDocketDate.Location = New System.Drawing.Point(88, 0)
        Me.btnDocketDate.Name = "btnDocketDate"
        Me.btnDocketDate.Size = New System.Drawing.Size(49, 41)
        Me.btnDocketDate.TabIndex = 141
        Me.btnDocketDate.Tag = ""
        '
        'Panel26
        '
        Me.Panel26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel26.BackColor = System.Drawing.SystemColors.Window
        Me.Panel26.Controls.Add(Me.txtDocketDate)
        Me.Panel26.Location = New System.Drawing.Point(3, 6)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(82, 29)
        Me.Panel26.TabIndex = 3
        '
        'txtDocketDate
        '
        Me.txtDocketDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDocketDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocketDate.Location = New System.Drawing.Point(1, 3)
        Me.txtDocketDate.Name = "txtDocketDate"
        Me.txtDocketDate.Size = New System.Drawing.Size(78, 24)
        Me.txtDocketDate.TabIndex = 6
        Me.txtDocketDate.Text = "10/24/1966"
        '
        'listBoxAutoComplete
        '
        Me.listBoxAutoComplete.AutoAdjustWidthForItems = False
        Me.listBoxAutoComplete.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.listBoxAutoComplete.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.listBoxAutoComplete.FormattingEnabled = True
        Me.listBoxAutoComplete.ItemHeight = 18
        Me.listBoxAutoComplete.Location = New System.Drawing.Point(143, 81)
        Me.listBoxAutoComplete.Name = "listBoxAutoComplete"
        Me.listBoxAutoComplete.Size = New System.Drawing.Size(271, 130)
        Me.listBoxAutoComplete.TabIndex = 13
        Me.listBoxAutoComplete.Visible = False
        '
        'ucDockets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.listBoxAutoComplete)
        Me.Controls.Add(Me.fgDockets)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ucDockets"
        Me.Size = New System.Drawing.Size(1328, 605)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlDocketDate.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents listBoxAutoComplete As CourtControls.FENRIZAListBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Private WithEvents SearchDocketButton As CourtControls.Touch.GlassButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlDocketDate As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Private WithEvents btnDocketDate As CourtControls.Touch.GlassButton
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents txtDocketDate As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents DeleteDocketButton As CourtControls.Touch.GlassButton
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel

End Class
