<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddRegistryOrGarnishmentPayment
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddRegistryOrGarnishmentPayment))
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblReplaceRegistryWithThisText = New System.Windows.Forms.Label
        Me.lblReplaceGarnishmentWithThisText = New System.Windows.Forms.Label
        Me.pnlBase.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.fg)
        Me.pnlBase.Controls.Add(Me.lblReplaceGarnishmentWithThisText)
        Me.pnlBase.Controls.Add(Me.lblReplaceRegistryWithThisText)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(617, 279)
        Me.pnlBase.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 5
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg.Size = New System.Drawing.Size(617, 244)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 7
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 244)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(617, 35)
        Me.pnlButtons.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(455, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(536, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblReplaceRegistryWithThisText
        '
        Me.lblReplaceRegistryWithThisText.AutoSize = True
        Me.lblReplaceRegistryWithThisText.Location = New System.Drawing.Point(45, 19)
        Me.lblReplaceRegistryWithThisText.Name = "lblReplaceRegistryWithThisText"
        Me.lblReplaceRegistryWithThisText.Size = New System.Drawing.Size(62, 13)
        Me.lblReplaceRegistryWithThisText.TabIndex = 8
        Me.lblReplaceRegistryWithThisText.Text = "REGISTRY"
        Me.lblReplaceRegistryWithThisText.Visible = False
        '
        'lblReplaceGarnishmentWithThisText
        '
        Me.lblReplaceGarnishmentWithThisText.AutoSize = True
        Me.lblReplaceGarnishmentWithThisText.Location = New System.Drawing.Point(45, 46)
        Me.lblReplaceGarnishmentWithThisText.Name = "lblReplaceGarnishmentWithThisText"
        Me.lblReplaceGarnishmentWithThisText.Size = New System.Drawing.Size(87, 13)
        Me.lblReplaceGarnishmentWithThisText.TabIndex = 9
        Me.lblReplaceGarnishmentWithThisText.Text = "GARNISHMENT"
        Me.lblReplaceGarnishmentWithThisText.Visible = False
        '
        'frmAddRegistryOrGarnishmentPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(617, 279)
        Me.Controls.Add(Me.pnlBase)
        Me.KeyPreview = True
        Me.Name = "frmAddRegistryOrGarnishmentPayment"
        Me.Text = "Add Registry or Garnishment Payment"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblReplaceGarnishmentWithThisText As System.Windows.Forms.Label
    Friend WithEvents lblReplaceRegistryWithThisText As System.Windows.Forms.Label
End Class
