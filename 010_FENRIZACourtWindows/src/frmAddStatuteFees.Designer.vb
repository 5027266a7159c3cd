<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddStatuteFees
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddStatuteFees))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlucCharges = New System.Windows.Forms.Panel()
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlBase.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlucCharges.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.scMain)
        Me.pnlBase.Controls.Add(Me.Panel1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(531, 387)
        Me.pnlBase.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 352)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(531, 35)
        Me.Panel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(452, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(371, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMain.Panel1.Controls.Add(Me.pnlucCharges)
        Me.scMain.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.scMain.Panel2.Controls.Add(Me.fg)
        Me.scMain.Panel2.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.scMain.Size = New System.Drawing.Size(531, 352)
        Me.scMain.SplitterDistance = 176
        Me.scMain.TabIndex = 1
        '
        'fg
        '
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 1)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.Size = New System.Drawing.Size(531, 171)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 2
        '
        'pnlucCharges
        '
        Me.pnlucCharges.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlucCharges.Controls.Add(Me.fgCharges)
        Me.pnlucCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlucCharges.Location = New System.Drawing.Point(0, 0)
        Me.pnlucCharges.Name = "pnlucCharges"
        Me.pnlucCharges.Size = New System.Drawing.Size(531, 175)
        Me.pnlucCharges.TabIndex = 0
        '
        'fgCharges
        '
        Me.fgCharges.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCharges.AllowEditing = False
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.Count = 3
        Me.fgCharges.Rows.DefaultSize = 17
        Me.fgCharges.Rows.MinSize = 18
        Me.fgCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCharges.Size = New System.Drawing.Size(531, 175)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 2
        '
        'frmAddStatuteFees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(533, 389)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmAddStatuteFees"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Statute Fees"
        Me.pnlBase.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlucCharges.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlucCharges As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
End Class
