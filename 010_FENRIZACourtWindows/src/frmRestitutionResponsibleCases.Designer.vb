<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestitutionResponsibleCases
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRestitutionResponsibleCases))
        Me.fgResponsibleAmounts = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        CType(Me.fgResponsibleAmounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgResponsibleAmounts
        '
        Me.fgResponsibleAmounts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgResponsibleAmounts.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgResponsibleAmounts.AutoResize = True
        Me.fgResponsibleAmounts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgResponsibleAmounts.ColumnInfo = resources.GetString("fgResponsibleAmounts.ColumnInfo")
        Me.fgResponsibleAmounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgResponsibleAmounts.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgResponsibleAmounts.ExtendLastCol = True
        Me.fgResponsibleAmounts.Location = New System.Drawing.Point(0, 0)
        Me.fgResponsibleAmounts.Name = "fgResponsibleAmounts"
        Me.fgResponsibleAmounts.Rows.Count = 5
        Me.fgResponsibleAmounts.Rows.DefaultSize = 17
        Me.fgResponsibleAmounts.Rows.MinSize = 20
        Me.fgResponsibleAmounts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgResponsibleAmounts.Size = New System.Drawing.Size(478, 150)
        Me.fgResponsibleAmounts.StyleInfo = resources.GetString("fgResponsibleAmounts.StyleInfo")
        Me.fgResponsibleAmounts.TabIndex = 0
        Me.fgResponsibleAmounts.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 150)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(478, 36)
        Me.Panel1.TabIndex = 13
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(396, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(315, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Open Case"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmRestitutionResponsibleCases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(478, 186)
        Me.Controls.Add(Me.fgResponsibleAmounts)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmRestitutionResponsibleCases"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Responsible Cases"
        CType(Me.fgResponsibleAmounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents fgResponsibleAmounts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
