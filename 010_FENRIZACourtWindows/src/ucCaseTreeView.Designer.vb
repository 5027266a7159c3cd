<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseTreeView
     Inherits System.Windows.Forms.UserControl

     'UserControl overrides dispose to clean up the component list.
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Case Information")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Judge Name")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Judge", New System.Windows.Forms.TreeNode() {TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Plaintiff Name")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Attorney(s)")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Plaintiff", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Defendant Name")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Attorney(s)")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Defendant", New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Parties", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode6, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Charges")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Events")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dockets")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Compliances")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Active Process")
        Me.tvCase = New System.Windows.Forms.TreeView
        Me.SuspendLayout()
        '
        'tvCase
        '
        Me.tvCase.BackColor = System.Drawing.Color.AliceBlue
        Me.tvCase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvCase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCase.Location = New System.Drawing.Point(0, 0)
        Me.tvCase.Name = "tvCase"
        TreeNode1.Name = "tnCaseInformation"
        TreeNode1.Text = "Case Information"
        TreeNode2.Name = "tnJudgeName"
        TreeNode2.Text = "Judge Name"
        TreeNode3.Name = "tnJudge"
        TreeNode3.Text = "Judge"
        TreeNode4.Name = "tnPlaintiffName"
        TreeNode4.Text = "Plaintiff Name"
        TreeNode5.Name = "tnPlaintiffAttorney"
        TreeNode5.Text = "Attorney(s)"
        TreeNode6.Name = "Node0"
        TreeNode6.Text = "Plaintiff"
        TreeNode7.Name = "tnDefendantName"
        TreeNode7.Text = "Defendant Name"
        TreeNode8.Name = "tnDefendantAttorney"
        TreeNode8.Text = "Attorney(s)"
        TreeNode9.Name = "Node3"
        TreeNode9.Text = "Defendant"
        TreeNode10.Name = "tnParties"
        TreeNode10.Text = "Parties"
        TreeNode11.Name = "tnCharges"
        TreeNode11.Text = "Charges"
        TreeNode12.Name = "tnEvents"
        TreeNode12.Text = "Events"
        TreeNode13.Name = "tnDockets"
        TreeNode13.Text = "Dockets"
        TreeNode14.Name = "tnCompliances"
        TreeNode14.Text = "Compliances"
        TreeNode15.Name = "tnActiveProcess"
        TreeNode15.Text = "Active Process"
        Me.tvCase.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15})
        Me.tvCase.Size = New System.Drawing.Size(279, 364)
        Me.tvCase.TabIndex = 0
        '
        'ucCaseTreeView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tvCase)
        Me.Name = "ucCaseTreeView"
        Me.Size = New System.Drawing.Size(279, 364)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvCase As System.Windows.Forms.TreeView

End Class
