<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRoleEditor
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraListView1_Props As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Description")
        Dim UltraListView2_Props As Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn = New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("MemberCount")
        Me.gbRoles = New System.Windows.Forms.GroupBox
        Me.pnlRoleInfo = New System.Windows.Forms.Panel
        Me.txtRoleInfo = New System.Windows.Forms.TextBox
        Me.pnlRoleButtons = New System.Windows.Forms.Panel
        Me.btnEditRole = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.pnlRoleList = New System.Windows.Forms.Panel
        Me.ulvRoleList = New Infragistics.Win.UltraWinListView.UltraListView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.gbRights = New System.Windows.Forms.GroupBox
        Me.RightsTree = New FENRIZA.Court.Windows.ucRightsGrid
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbRoles.SuspendLayout()
        Me.pnlRoleInfo.SuspendLayout()
        Me.pnlRoleButtons.SuspendLayout()
        Me.pnlRoleList.SuspendLayout()
        CType(Me.ulvRoleList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRights.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbRoles
        '
        Me.gbRoles.Controls.Add(Me.pnlRoleInfo)
        Me.gbRoles.Controls.Add(Me.pnlRoleButtons)
        Me.gbRoles.Controls.Add(Me.Splitter2)
        Me.gbRoles.Controls.Add(Me.pnlRoleList)
        Me.gbRoles.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbRoles.Location = New System.Drawing.Point(0, 0)
        Me.gbRoles.Name = "gbRoles"
        Me.gbRoles.Size = New System.Drawing.Size(289, 523)
        Me.gbRoles.TabIndex = 0
        Me.gbRoles.TabStop = False
        Me.gbRoles.Text = "&Roles"
        '
        'pnlRoleInfo
        '
        Me.pnlRoleInfo.Controls.Add(Me.txtRoleInfo)
        Me.pnlRoleInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRoleInfo.Location = New System.Drawing.Point(3, 455)
        Me.pnlRoleInfo.Name = "pnlRoleInfo"
        Me.pnlRoleInfo.Size = New System.Drawing.Size(283, 65)
        Me.pnlRoleInfo.TabIndex = 3
        '
        'txtRoleInfo
        '
        Me.txtRoleInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRoleInfo.Location = New System.Drawing.Point(0, 0)
        Me.txtRoleInfo.Multiline = True
        Me.txtRoleInfo.Name = "txtRoleInfo"
        Me.txtRoleInfo.ReadOnly = True
        Me.txtRoleInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRoleInfo.Size = New System.Drawing.Size(283, 65)
        Me.txtRoleInfo.TabIndex = 0
        Me.txtRoleInfo.Text = "Select a Row From the Above List"
        '
        'pnlRoleButtons
        '
        Me.pnlRoleButtons.Controls.Add(Me.btnEditRole)
        Me.pnlRoleButtons.Controls.Add(Me.btnRemove)
        Me.pnlRoleButtons.Controls.Add(Me.btnAdd)
        Me.pnlRoleButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRoleButtons.Location = New System.Drawing.Point(3, 407)
        Me.pnlRoleButtons.Name = "pnlRoleButtons"
        Me.pnlRoleButtons.Size = New System.Drawing.Size(283, 48)
        Me.pnlRoleButtons.TabIndex = 2
        '
        'btnEditRole
        '
        Me.btnEditRole.Location = New System.Drawing.Point(189, 6)
        Me.btnEditRole.Name = "btnEditRole"
        Me.btnEditRole.Size = New System.Drawing.Size(75, 23)
        Me.btnEditRole.TabIndex = 2
        Me.btnEditRole.Text = "&Edit Role"
        Me.ToolTip1.SetToolTip(Me.btnEditRole, "Edit Role name, Description, or Copy Rights from another Role")
        Me.btnEditRole.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Location = New System.Drawing.Point(84, 6)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 1
        Me.btnRemove.Text = "Re&move"
        Me.ToolTip1.SetToolTip(Me.btnRemove, "Remove a Role, This role must have no members to be deleted")
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(3, 6)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "&Add"
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Add a New Role")
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(3, 404)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(283, 3)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'pnlRoleList
        '
        Me.pnlRoleList.Controls.Add(Me.ulvRoleList)
        Me.pnlRoleList.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRoleList.Location = New System.Drawing.Point(3, 16)
        Me.pnlRoleList.Name = "pnlRoleList"
        Me.pnlRoleList.Size = New System.Drawing.Size(283, 388)
        Me.pnlRoleList.TabIndex = 0
        '
        'ulvRoleList
        '
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.ulvRoleList.Appearance = Appearance1
        Me.ulvRoleList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ulvRoleList.ItemSettings.HideSelection = False
        Me.ulvRoleList.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Extended
        Me.ulvRoleList.Location = New System.Drawing.Point(0, 0)
        Me.ulvRoleList.MainColumn.DataType = GetType(String)
        Me.ulvRoleList.MainColumn.ShowSortIndicators = Infragistics.Win.DefaultableBoolean.[True]
        Me.ulvRoleList.MainColumn.Sorting = Infragistics.Win.UltraWinListView.Sorting.Ascending
        Me.ulvRoleList.MainColumn.Text = "Role Name"
        Me.ulvRoleList.MainColumn.VisiblePositionInDetailsView = 0
        Me.ulvRoleList.MainColumn.Width = 120
        Me.ulvRoleList.Name = "ulvRoleList"
        Me.ulvRoleList.Size = New System.Drawing.Size(283, 388)
        UltraListView1_Props.DataType = GetType(String)
        UltraListView1_Props.Key = "Description"
        UltraListView1_Props.Text = "Description"
        UltraListView1_Props.VisiblePositionInDetailsView = 2
        UltraListView2_Props.DataType = GetType(Integer)
        UltraListView2_Props.Key = "MemberCount"
        UltraListView2_Props.Text = "Members"
        UltraListView2_Props.VisiblePositionInDetailsView = 1
        UltraListView2_Props.Width = 60
        Me.ulvRoleList.SubItemColumns.AddRange(New Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn() {UltraListView1_Props, UltraListView2_Props})
        Me.ulvRoleList.TabIndex = 0
        Me.ulvRoleList.Text = "ulvRoleList"
        Me.ulvRoleList.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details
        Me.ulvRoleList.ViewSettingsDetails.FullRowSelect = True
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(289, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 523)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'gbRights
        '
        Me.gbRights.Controls.Add(Me.RightsTree)
        Me.gbRights.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbRights.Location = New System.Drawing.Point(292, 0)
        Me.gbRights.Name = "gbRights"
        Me.gbRights.Size = New System.Drawing.Size(381, 523)
        Me.gbRights.TabIndex = 2
        Me.gbRights.TabStop = False
        Me.gbRights.Text = "No Role Selected"
        '
        'RightsTree
        '
        Me.RightsTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightsTree.Location = New System.Drawing.Point(3, 16)
        Me.RightsTree.Name = "RightsTree"
        Me.RightsTree.Size = New System.Drawing.Size(375, 504)
        Me.RightsTree.TabIndex = 0
        '
        'ucRoleEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbRights)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.gbRoles)
        Me.Name = "ucRoleEditor"
        Me.Size = New System.Drawing.Size(673, 523)
        Me.gbRoles.ResumeLayout(False)
        Me.pnlRoleInfo.ResumeLayout(False)
        Me.pnlRoleInfo.PerformLayout()
        Me.pnlRoleButtons.ResumeLayout(False)
        Me.pnlRoleList.ResumeLayout(False)
        CType(Me.ulvRoleList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRights.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbRoles As System.Windows.Forms.GroupBox
    Friend WithEvents pnlRoleList As System.Windows.Forms.Panel
    Friend WithEvents ulvRoleList As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents gbRights As System.Windows.Forms.GroupBox
    Friend WithEvents RightsTree As ucRightsGrid
    Friend WithEvents pnlRoleInfo As System.Windows.Forms.Panel
    Friend WithEvents txtRoleInfo As System.Windows.Forms.TextBox
    Friend WithEvents pnlRoleButtons As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnEditRole As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button

End Class
