<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCaseNoteParties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectCaseNoteParties))
        Me.fgUsers = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.cbSelectAll = New System.Windows.Forms.CheckBox()
        CType(Me.fgUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgUsers
        '
        Me.fgUsers.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgUsers.AllowFiltering = True
        Me.fgUsers.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgUsers.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgUsers.BackColor = System.Drawing.Color.AliceBlue
        Me.fgUsers.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgUsers.ColumnInfo = resources.GetString("fgUsers.ColumnInfo")
        Me.fgUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgUsers.ExtendLastCol = True
        Me.fgUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgUsers.Location = New System.Drawing.Point(0, 42)
        Me.fgUsers.Name = "fgUsers"
        Me.fgUsers.Rows.Count = 1
        Me.fgUsers.Rows.DefaultSize = 19
        Me.fgUsers.Rows.MinSize = 20
        Me.fgUsers.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgUsers.Size = New System.Drawing.Size(387, 311)
        Me.fgUsers.StyleInfo = resources.GetString("fgUsers.StyleInfo")
        Me.fgUsers.TabIndex = 15
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlTop.Controls.Add(Me.cbSelectAll)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(387, 42)
        Me.pnlTop.TabIndex = 16
        '
        'cbSelectAll
        '
        Me.cbSelectAll.AutoSize = True
        Me.cbSelectAll.Location = New System.Drawing.Point(38, 12)
        Me.cbSelectAll.Name = "cbSelectAll"
        Me.cbSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.cbSelectAll.TabIndex = 0
        Me.cbSelectAll.Text = "Select All"
        Me.cbSelectAll.UseVisualStyleBackColor = True
        '
        'frmSelectCaseNoteParties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 353)
        Me.Controls.Add(Me.fgUsers)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmSelectCaseNoteParties"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Share Note"
        CType(Me.fgUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgUsers As Global.C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents cbSelectAll As System.Windows.Forms.CheckBox
End Class
