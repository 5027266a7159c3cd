<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlRoleRights
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim UltraTreeColumnSet1 As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        Dim UltraTreeColumnSet2 As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        Dim UltraTreeColumnSet3 As Infragistics.Win.UltraWinTree.UltraTreeColumnSet = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        Me.pnlTree = New System.Windows.Forms.Panel
        Me.RightsTree = New Infragistics.Win.UltraWinTree.UltraTree
        Me.splitLeft = New System.Windows.Forms.Splitter
        Me.pnlSummary = New System.Windows.Forms.Panel
        Me.gbEditor = New System.Windows.Forms.GroupBox
        Me.gbEdit = New System.Windows.Forms.GroupBox
        Me.radDeny = New System.Windows.Forms.RadioButton
        Me.radDelete = New System.Windows.Forms.RadioButton
        Me.radReadOnly = New System.Windows.Forms.RadioButton
        Me.radAdd = New System.Windows.Forms.RadioButton
        Me.radUpdate = New System.Windows.Forms.RadioButton
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.pnlTree.SuspendLayout()
        CType(Me.RightsTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSummary.SuspendLayout()
        Me.gbEditor.SuspendLayout()
        Me.gbEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTree
        '
        Me.pnlTree.Controls.Add(Me.RightsTree)
        Me.pnlTree.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTree.Location = New System.Drawing.Point(0, 0)
        Me.pnlTree.Name = "pnlTree"
        Me.pnlTree.Size = New System.Drawing.Size(457, 382)
        Me.pnlTree.TabIndex = 0
        '
        'RightsTree
        '
        UltraTreeColumnSet1.AllowCellEdit = Infragistics.Win.UltraWinTree.AllowCellEdit.DisplayOnly
        UltraTreeColumnSet1.Key = "Name"
        UltraTreeColumnSet2.AllowCellEdit = Infragistics.Win.UltraWinTree.AllowCellEdit.AllowEdit
        UltraTreeColumnSet2.Key = "Value"
        UltraTreeColumnSet2.NullText = "(not set)"
        UltraTreeColumnSet3.AllowCellEdit = Infragistics.Win.UltraWinTree.AllowCellEdit.DisplayOnly
        UltraTreeColumnSet3.Key = "Description"
        Me.RightsTree.ColumnSettings.ColumnSets.Add(UltraTreeColumnSet1)
        Me.RightsTree.ColumnSettings.ColumnSets.Add(UltraTreeColumnSet2)
        Me.RightsTree.ColumnSettings.ColumnSets.Add(UltraTreeColumnSet3)
        Me.RightsTree.ColumnSettings.RootColumnSetIndex = 1
        Me.RightsTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightsTree.HideSelection = False
        Me.RightsTree.Location = New System.Drawing.Point(0, 0)
        Me.RightsTree.Name = "RightsTree"
        Me.RightsTree.Size = New System.Drawing.Size(457, 382)
        Me.RightsTree.TabIndex = 1
        Me.RightsTree.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.FreeForm
        '
        'splitLeft
        '
        Me.splitLeft.Location = New System.Drawing.Point(457, 0)
        Me.splitLeft.Name = "splitLeft"
        Me.splitLeft.Size = New System.Drawing.Size(4, 382)
        Me.splitLeft.TabIndex = 1
        Me.splitLeft.TabStop = False
        '
        'pnlSummary
        '
        Me.pnlSummary.Controls.Add(Me.gbEditor)
        Me.pnlSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSummary.Location = New System.Drawing.Point(461, 0)
        Me.pnlSummary.Name = "pnlSummary"
        Me.pnlSummary.Size = New System.Drawing.Size(233, 382)
        Me.pnlSummary.TabIndex = 2
        '
        'gbEditor
        '
        Me.gbEditor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbEditor.Controls.Add(Me.gbEdit)
        Me.gbEditor.Controls.Add(Me.TextBox1)
        Me.gbEditor.Location = New System.Drawing.Point(0, 0)
        Me.gbEditor.Name = "gbEditor"
        Me.gbEditor.Size = New System.Drawing.Size(290, 382)
        Me.gbEditor.TabIndex = 0
        Me.gbEditor.TabStop = False
        Me.gbEditor.Text = "Select an Item in the Tree"
        '
        'gbEdit
        '
        Me.gbEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbEdit.Controls.Add(Me.radDeny)
        Me.gbEdit.Controls.Add(Me.radDelete)
        Me.gbEdit.Controls.Add(Me.radReadOnly)
        Me.gbEdit.Controls.Add(Me.radAdd)
        Me.gbEdit.Controls.Add(Me.radUpdate)
        Me.gbEdit.Location = New System.Drawing.Point(3, 19)
        Me.gbEdit.Name = "gbEdit"
        Me.gbEdit.Size = New System.Drawing.Size(227, 146)
        Me.gbEdit.TabIndex = 5
        Me.gbEdit.TabStop = False
        Me.gbEdit.Text = "Permissions"
        Me.gbEdit.Visible = False
        '
        'radDeny
        '
        Me.radDeny.AutoSize = True
        Me.radDeny.Location = New System.Drawing.Point(6, 28)
        Me.radDeny.Name = "radDeny"
        Me.radDeny.Size = New System.Drawing.Size(77, 17)
        Me.radDeny.TabIndex = 0
        Me.radDeny.TabStop = True
        Me.radDeny.Text = "&No Access"
        Me.radDeny.UseVisualStyleBackColor = True
        '
        'radDelete
        '
        Me.radDelete.AutoSize = True
        Me.radDelete.Location = New System.Drawing.Point(6, 120)
        Me.radDelete.Name = "radDelete"
        Me.radDelete.Size = New System.Drawing.Size(169, 17)
        Me.radDelete.TabIndex = 4
        Me.radDelete.TabStop = True
        Me.radDelete.Text = "&Delete / Add / Read / Update"
        Me.radDelete.UseVisualStyleBackColor = True
        '
        'radReadOnly
        '
        Me.radReadOnly.AutoSize = True
        Me.radReadOnly.Location = New System.Drawing.Point(6, 51)
        Me.radReadOnly.Name = "radReadOnly"
        Me.radReadOnly.Size = New System.Drawing.Size(75, 17)
        Me.radReadOnly.TabIndex = 1
        Me.radReadOnly.TabStop = True
        Me.radReadOnly.Text = "Read &Only"
        Me.radReadOnly.UseVisualStyleBackColor = True
        '
        'radAdd
        '
        Me.radAdd.AutoSize = True
        Me.radAdd.Location = New System.Drawing.Point(6, 97)
        Me.radAdd.Name = "radAdd"
        Me.radAdd.Size = New System.Drawing.Size(127, 17)
        Me.radAdd.TabIndex = 3
        Me.radAdd.TabStop = True
        Me.radAdd.Text = "&Add / Read / Update"
        Me.radAdd.UseVisualStyleBackColor = True
        '
        'radUpdate
        '
        Me.radUpdate.AutoSize = True
        Me.radUpdate.Location = New System.Drawing.Point(6, 74)
        Me.radUpdate.Name = "radUpdate"
        Me.radUpdate.Size = New System.Drawing.Size(97, 17)
        Me.radUpdate.TabIndex = 2
        Me.radUpdate.TabStop = True
        Me.radUpdate.Text = "&Update / Read"
        Me.radUpdate.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(3, 171)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(227, 205)
        Me.TextBox1.TabIndex = 1
        '
        'ctlRoleRights
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlSummary)
        Me.Controls.Add(Me.splitLeft)
        Me.Controls.Add(Me.pnlTree)
        Me.Name = "ctlRoleRights"
        Me.Size = New System.Drawing.Size(694, 382)
        Me.pnlTree.ResumeLayout(False)
        CType(Me.RightsTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSummary.ResumeLayout(False)
        Me.gbEditor.ResumeLayout(False)
        Me.gbEditor.PerformLayout()
        Me.gbEdit.ResumeLayout(False)
        Me.gbEdit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTree As System.Windows.Forms.Panel
    Friend WithEvents RightsTree As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents splitLeft As System.Windows.Forms.Splitter
    Friend WithEvents pnlSummary As System.Windows.Forms.Panel
    Friend WithEvents gbEditor As System.Windows.Forms.GroupBox
    Friend WithEvents radReadOnly As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents radDeny As System.Windows.Forms.RadioButton
    Friend WithEvents radDelete As System.Windows.Forms.RadioButton
    Friend WithEvents radAdd As System.Windows.Forms.RadioButton
    Friend WithEvents radUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents gbEdit As System.Windows.Forms.GroupBox

End Class
