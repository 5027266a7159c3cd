Imports C1.Win.C1FlexGrid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMergeParty
    Inherits DradaNo.FENRIZAForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMergeParty))
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnRemoveParty = New System.Windows.Forms.Button
        Me.btnAddFrom = New System.Windows.Forms.Button
        Me.prgProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.ultMergeResults = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtMergeResults = New System.Windows.Forms.TextBox
        Me.ultMergingTo = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.ultraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.fgFrom = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlBottom.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.ultMergeResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ultMergeResults.SuspendLayout()
        CType(Me.ultMergingTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ultMergingTo.SuspendLayout()
        CType(Me.ultraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ultraGroupBox1.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fgFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnRemoveParty)
        Me.pnlBottom.Controls.Add(Me.btnAddFrom)
        Me.pnlBottom.Controls.Add(Me.prgProgressBar1)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnOK)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 424)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(751, 36)
        Me.pnlBottom.TabIndex = 1
        '
        'btnRemoveParty
        '
        Me.btnRemoveParty.Location = New System.Drawing.Point(113, 7)
        Me.btnRemoveParty.Name = "btnRemoveParty"
        Me.btnRemoveParty.Size = New System.Drawing.Size(89, 23)
        Me.btnRemoveParty.TabIndex = 9
        Me.btnRemoveParty.Text = "&Remove Party"
        Me.btnRemoveParty.UseVisualStyleBackColor = True
        '
        'btnAddFrom
        '
        Me.btnAddFrom.Location = New System.Drawing.Point(12, 7)
        Me.btnAddFrom.Name = "btnAddFrom"
        Me.btnAddFrom.Size = New System.Drawing.Size(95, 23)
        Me.btnAddFrom.TabIndex = 8
        Me.btnAddFrom.Text = "&Add From Party"
        Me.btnAddFrom.UseVisualStyleBackColor = True
        '
        'prgProgressBar1
        '
        Me.prgProgressBar1.Location = New System.Drawing.Point(218, 0)
        Me.prgProgressBar1.Name = "prgProgressBar1"
        Me.prgProgressBar1.Size = New System.Drawing.Size(365, 36)
        Me.prgProgressBar1.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(670, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(589, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&Merge"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.ultMergeResults)
        Me.pnlMain.Controls.Add(Me.ultMergingTo)
        Me.pnlMain.Controls.Add(Me.ultraGroupBox1)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(751, 424)
        Me.pnlMain.TabIndex = 2
        '
        'ultMergeResults
        '
        Me.ultMergeResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ultMergeResults.Controls.Add(Me.txtMergeResults)
        Me.ultMergeResults.Location = New System.Drawing.Point(0, 256)
        Me.ultMergeResults.Name = "ultMergeResults"
        Me.ultMergeResults.Size = New System.Drawing.Size(745, 162)
        Me.ultMergeResults.TabIndex = 3
        Me.ultMergeResults.Text = "Merge Results:"
        '
        'txtMergeResults
        '
        Me.txtMergeResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMergeResults.Location = New System.Drawing.Point(3, 16)
        Me.txtMergeResults.Multiline = True
        Me.txtMergeResults.Name = "txtMergeResults"
        Me.txtMergeResults.ReadOnly = True
        Me.txtMergeResults.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMergeResults.Size = New System.Drawing.Size(739, 143)
        Me.txtMergeResults.TabIndex = 0
        '
        'ultMergingTo
        '
        Me.ultMergingTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ultMergingTo.Controls.Add(Me.txtFrom)
        Me.ultMergingTo.Location = New System.Drawing.Point(0, 3)
        Me.ultMergingTo.Name = "ultMergingTo"
        Me.ultMergingTo.Size = New System.Drawing.Size(745, 70)
        Me.ultMergingTo.TabIndex = 2
        Me.ultMergingTo.Text = "Merging To:"
        '
        'txtFrom
        '
        Me.txtFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFrom.Location = New System.Drawing.Point(12, 19)
        Me.txtFrom.Multiline = True
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.ReadOnly = True
        Me.txtFrom.Size = New System.Drawing.Size(727, 45)
        Me.txtFrom.TabIndex = 0
        '
        'ultraGroupBox1
        '
        Me.ultraGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ultraGroupBox1.Controls.Add(Me.pnlGrid)
        Me.ultraGroupBox1.Location = New System.Drawing.Point(3, 79)
        Me.ultraGroupBox1.Name = "ultraGroupBox1"
        Me.ultraGroupBox1.Size = New System.Drawing.Size(742, 174)
        Me.ultraGroupBox1.TabIndex = 1
        Me.ultraGroupBox1.Text = "Merging &From:"
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.fgFrom)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(3, 16)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(736, 155)
        Me.pnlGrid.TabIndex = 1
        '
        'fgFrom
        '
        Me.fgFrom.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgFrom.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgFrom.AutoResize = True
        Me.fgFrom.ColumnInfo = resources.GetString("fgFrom.ColumnInfo")
        Me.fgFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgFrom.ExtendLastCol = True
        Me.fgFrom.Location = New System.Drawing.Point(0, 0)
        Me.fgFrom.Name = "fgFrom"
        Me.fgFrom.Rows.Count = 1
        Me.fgFrom.Rows.DefaultSize = 17
        Me.fgFrom.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgFrom.Size = New System.Drawing.Size(736, 155)
        Me.fgFrom.StyleInfo = resources.GetString("fgFrom.StyleInfo")
        Me.fgFrom.TabIndex = 0
        '
        'frmMergeParty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(751, 460)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlBottom)
        Me.EnterBehavesAsTab = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMergeParty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Merge Party"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.ultMergeResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ultMergeResults.ResumeLayout(False)
        Me.ultMergeResults.PerformLayout()
        CType(Me.ultMergingTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ultMergingTo.ResumeLayout(False)
        Me.ultMergingTo.PerformLayout()
        CType(Me.ultraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ultraGroupBox1.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fgFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents fgFrom As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ultraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ultMergingTo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents prgProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnRemoveParty As System.Windows.Forms.Button
    Friend WithEvents btnAddFrom As System.Windows.Forms.Button
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents ultMergeResults As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtMergeResults As System.Windows.Forms.TextBox
End Class
