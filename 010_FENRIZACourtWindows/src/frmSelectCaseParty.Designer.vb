<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCaseParty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectCaseParty))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.fgParties = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.chkShowAll = New System.Windows.Forms.CheckBox()
        Me.btnSearchAdditional = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        CType(Me.fgParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.fgParties)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(692, 306)
        Me.pnlBase.TabIndex = 0
        '
        'fgParties
        '
        Me.fgParties.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgParties.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgParties.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgParties.ColumnInfo = resources.GetString("fgParties.ColumnInfo")
        Me.fgParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgParties.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgParties.ExtendLastCol = True
        Me.fgParties.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgParties.Location = New System.Drawing.Point(0, 0)
        Me.fgParties.Name = "fgParties"
        Me.fgParties.Rows.Count = 5
        Me.fgParties.Rows.DefaultSize = 19
        Me.fgParties.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgParties.Size = New System.Drawing.Size(692, 269)
        Me.fgParties.StyleInfo = resources.GetString("fgParties.StyleInfo")
        Me.fgParties.TabIndex = 8
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.chkShowAll)
        Me.pnlButtons.Controls.Add(Me.btnSearchAdditional)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 269)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(692, 37)
        Me.pnlButtons.TabIndex = 0
        '
        'chkShowAll
        '
        Me.chkShowAll.AutoSize = True
        Me.chkShowAll.Location = New System.Drawing.Point(216, 11)
        Me.chkShowAll.Name = "chkShowAll"
        Me.chkShowAll.Size = New System.Drawing.Size(100, 17)
        Me.chkShowAll.TabIndex = 3
        Me.chkShowAll.Text = "Show All Emails"
        Me.chkShowAll.UseVisualStyleBackColor = True
        '
        'btnSearchAdditional
        '
        Me.btnSearchAdditional.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchAdditional.Location = New System.Drawing.Point(334, 7)
        Me.btnSearchAdditional.Name = "btnSearchAdditional"
        Me.btnSearchAdditional.Size = New System.Drawing.Size(167, 23)
        Me.btnSearchAdditional.TabIndex = 2
        Me.btnSearchAdditional.Text = "Search For Additional Emails"
        Me.btnSearchAdditional.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(516, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(607, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSelectCaseParty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(692, 306)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmSelectCaseParty"
        Me.Text = "Choose Email Recipients"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fgParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents fgParties As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnSearchAdditional As System.Windows.Forms.Button
    Friend WithEvents chkShowAll As System.Windows.Forms.CheckBox
End Class
