<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditAppealParties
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditAppealParties))
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.fgParties = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.chkCounter = New System.Windows.Forms.CheckBox
        Me.pnlBase.SuspendLayout()
        CType(Me.fgParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.fgParties)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.pnlTop)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(545, 268)
        Me.pnlBase.TabIndex = 0
        '
        'fgParties
        '
        Me.fgParties.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgParties.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgParties.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgParties.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgParties.ColumnInfo = resources.GetString("fgParties.ColumnInfo")
        Me.fgParties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgParties.ExtendLastCol = True
        Me.fgParties.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgParties.Location = New System.Drawing.Point(0, 31)
        Me.fgParties.Name = "fgParties"
        Me.fgParties.Rows.Count = 1
        Me.fgParties.Rows.DefaultSize = 17
        Me.fgParties.Rows.MinSize = 20
        Me.fgParties.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgParties.Size = New System.Drawing.Size(545, 202)
        Me.fgParties.StyleInfo = resources.GetString("fgParties.StyleInfo")
        Me.fgParties.TabIndex = 7
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 233)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(545, 35)
        Me.pnlButtons.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(381, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(462, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.chkCounter)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(545, 31)
        Me.pnlTop.TabIndex = 0
        '
        'chkCounter
        '
        Me.chkCounter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCounter.AutoSize = True
        Me.chkCounter.Location = New System.Drawing.Point(442, 8)
        Me.chkCounter.Name = "chkCounter"
        Me.chkCounter.Size = New System.Drawing.Size(99, 17)
        Me.chkCounter.TabIndex = 0
        Me.chkCounter.Text = "Counter Appeal"
        Me.chkCounter.UseVisualStyleBackColor = True
        '
        'frmEditAppealParties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(545, 268)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmEditAppealParties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appeal Parties"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.fgParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents fgParties As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkCounter As System.Windows.Forms.CheckBox
End Class
