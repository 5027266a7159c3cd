<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaseFeeInterest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCaseFeeInterest))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.fgFees = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.chkApplyToAll = New System.Windows.Forms.CheckBox()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        CType(Me.fgFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.fgFees)
        Me.pnlBase.Controls.Add(Me.pnlHeader)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(531, 312)
        Me.pnlBase.TabIndex = 0
        '
        'fgFees
        '
        Me.fgFees.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgFees.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgFees.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgFees.ColumnInfo = resources.GetString("fgFees.ColumnInfo")
        Me.fgFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgFees.ExtendLastCol = True
        Me.fgFees.Location = New System.Drawing.Point(0, 46)
        Me.fgFees.Name = "fgFees"
        Me.fgFees.Rows.Count = 4
        Me.fgFees.Rows.DefaultSize = 17
        Me.fgFees.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgFees.Size = New System.Drawing.Size(531, 223)
        Me.fgFees.StyleInfo = resources.GetString("fgFees.StyleInfo")
        Me.fgFees.TabIndex = 5
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.chkApplyToAll)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(531, 46)
        Me.pnlHeader.TabIndex = 1
        '
        'chkApplyToAll
        '
        Me.chkApplyToAll.AutoSize = True
        Me.chkApplyToAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkApplyToAll.Location = New System.Drawing.Point(28, 14)
        Me.chkApplyToAll.Name = "chkApplyToAll"
        Me.chkApplyToAll.Size = New System.Drawing.Size(278, 17)
        Me.chkApplyToAll.TabIndex = 2
        Me.chkApplyToAll.Text = "Apply Simple Interest to all fees on this case"
        Me.chkApplyToAll.UseVisualStyleBackColor = True
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 269)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(531, 43)
        Me.pnlButtons.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(356, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(447, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmCaseFeeInterest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(531, 312)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmCaseFeeInterest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Case Fees"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fgFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents fgFees As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkApplyToAll As System.Windows.Forms.CheckBox
End Class
