<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResequenceCharges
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResequenceCharges))
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.fgNewCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnCopyRow = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgNewCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgCharges
        '
        Me.fgCharges.AllowEditing = False
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.DefaultSize = 17
        Me.fgCharges.Rows.MinSize = 20
        Me.fgCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgCharges.Size = New System.Drawing.Size(870, 225)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(694, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(82, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(782, 7)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(82, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'fgNewCharges
        '
        Me.fgNewCharges.AllowEditing = False
        Me.fgNewCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgNewCharges.ColumnInfo = resources.GetString("fgNewCharges.ColumnInfo")
        Me.fgNewCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgNewCharges.ExtendLastCol = True
        Me.fgNewCharges.Location = New System.Drawing.Point(0, 270)
        Me.fgNewCharges.Name = "fgNewCharges"
        Me.fgNewCharges.Rows.DefaultSize = 17
        Me.fgNewCharges.Rows.MinSize = 20
        Me.fgNewCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgNewCharges.Size = New System.Drawing.Size(870, 224)
        Me.fgNewCharges.StyleInfo = resources.GetString("fgNewCharges.StyleInfo")
        Me.fgNewCharges.TabIndex = 6
        '
        'btnCopyRow
        '
        Me.btnCopyRow.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnCopyRow.Location = New System.Drawing.Point(406, 6)
        Me.btnCopyRow.Name = "btnCopyRow"
        Me.btnCopyRow.Size = New System.Drawing.Size(66, 30)
        Me.btnCopyRow.TabIndex = 7
        Me.btnCopyRow.Text = ">>>>"
        Me.btnCopyRow.UseVisualStyleBackColor = True
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 225)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(870, 3)
        Me.Splitter1.TabIndex = 9
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCopyRow)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 228)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(870, 42)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnOK)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 494)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(870, 35)
        Me.Panel2.TabIndex = 11
        '
        'frmResequenceCharges
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(870, 529)
        Me.Controls.Add(Me.fgNewCharges)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.fgCharges)
        Me.Name = "frmResequenceCharges"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resequence Charges"
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgNewCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnOK As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents fgNewCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnCopyRow As Button
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
End Class
