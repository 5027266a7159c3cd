<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucClassPropertyInfo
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
        Me.components = New System.ComponentModel.Container()
        Me.lblFieldName = New System.Windows.Forms.Label()
        Me.txtFieldName = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.txtType = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.ttpToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpTableInfo = New System.Windows.Forms.GroupBox()
        Me.txtTableDescription = New System.Windows.Forms.TextBox()
        Me.llbClassName = New System.Windows.Forms.LinkLabel()
        Me.lblMemberOf = New System.Windows.Forms.Label()
        Me.chkOBTS = New System.Windows.Forms.CheckBox()
        Me.lblIdFieldName = New System.Windows.Forms.Label()
        Me.txtIdValue = New System.Windows.Forms.TextBox()
        Me.grpTableInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFieldName
        '
        Me.lblFieldName.AutoSize = True
        Me.lblFieldName.Location = New System.Drawing.Point(9, 14)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(63, 13)
        Me.lblFieldName.TabIndex = 0
        Me.lblFieldName.Text = "Field Name:"
        Me.lblFieldName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFieldName
        '
        Me.txtFieldName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtFieldName.Location = New System.Drawing.Point(78, 11)
        Me.txtFieldName.Name = "txtFieldName"
        Me.txtFieldName.ReadOnly = True
        Me.txtFieldName.Size = New System.Drawing.Size(254, 20)
        Me.txtFieldName.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(38, 40)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(34, 13)
        Me.lblType.TabIndex = 2
        Me.lblType.Text = "Type:"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtType
        '
        Me.txtType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtType.Location = New System.Drawing.Point(78, 37)
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(143, 20)
        Me.txtType.TabIndex = 3
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(8, 66)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(63, 13)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Description:"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtDescription.Location = New System.Drawing.Point(78, 63)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ReadOnly = True
        Me.txtDescription.Size = New System.Drawing.Size(254, 20)
        Me.txtDescription.TabIndex = 5
        '
        'grpTableInfo
        '
        Me.grpTableInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTableInfo.Controls.Add(Me.txtIdValue)
        Me.grpTableInfo.Controls.Add(Me.lblIdFieldName)
        Me.grpTableInfo.Controls.Add(Me.txtTableDescription)
        Me.grpTableInfo.Controls.Add(Me.llbClassName)
        Me.grpTableInfo.Controls.Add(Me.lblMemberOf)
        Me.grpTableInfo.Location = New System.Drawing.Point(7, 90)
        Me.grpTableInfo.Name = "grpTableInfo"
        Me.grpTableInfo.Size = New System.Drawing.Size(325, 77)
        Me.grpTableInfo.TabIndex = 9
        Me.grpTableInfo.TabStop = False
        Me.grpTableInfo.Text = "Table Info"
        '
        'txtTableDescription
        '
        Me.txtTableDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTableDescription.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtTableDescription.Location = New System.Drawing.Point(70, 31)
        Me.txtTableDescription.Name = "txtTableDescription"
        Me.txtTableDescription.ReadOnly = True
        Me.txtTableDescription.Size = New System.Drawing.Size(249, 20)
        Me.txtTableDescription.TabIndex = 11
        '
        'llbClassName
        '
        Me.llbClassName.AutoSize = True
        Me.llbClassName.Location = New System.Drawing.Point(68, 15)
        Me.llbClassName.Name = "llbClassName"
        Me.llbClassName.Size = New System.Drawing.Size(60, 13)
        Me.llbClassName.TabIndex = 10
        Me.llbClassName.TabStop = True
        Me.llbClassName.Text = "ClassName"
        '
        'lblMemberOf
        '
        Me.lblMemberOf.AutoSize = True
        Me.lblMemberOf.Location = New System.Drawing.Point(6, 15)
        Me.lblMemberOf.Name = "lblMemberOf"
        Me.lblMemberOf.Size = New System.Drawing.Size(62, 13)
        Me.lblMemberOf.TabIndex = 9
        Me.lblMemberOf.Text = "Member Of:"
        '
        'chkOBTS
        '
        Me.chkOBTS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOBTS.AutoSize = True
        Me.chkOBTS.Enabled = False
        Me.chkOBTS.Location = New System.Drawing.Point(279, 39)
        Me.chkOBTS.Name = "chkOBTS"
        Me.chkOBTS.Size = New System.Drawing.Size(53, 17)
        Me.chkOBTS.TabIndex = 11
        Me.chkOBTS.Text = "OBTS"
        Me.chkOBTS.UseVisualStyleBackColor = True
        '
        'lblIdFieldName
        '
        Me.lblIdFieldName.AutoSize = True
        Me.lblIdFieldName.Location = New System.Drawing.Point(6, 57)
        Me.lblIdFieldName.Name = "lblIdFieldName"
        Me.lblIdFieldName.Size = New System.Drawing.Size(66, 13)
        Me.lblIdFieldName.TabIndex = 12
        Me.lblIdFieldName.Text = "IdFieldName"
        Me.lblIdFieldName.Visible = False
        '
        'txtIdValue
        '
        Me.txtIdValue.Location = New System.Drawing.Point(226, 54)
        Me.txtIdValue.Name = "txtIdValue"
        Me.txtIdValue.ReadOnly = True
        Me.txtIdValue.Size = New System.Drawing.Size(93, 20)
        Me.txtIdValue.TabIndex = 13
        Me.txtIdValue.Text = "IdValue"
        Me.txtIdValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIdValue.Visible = False
        '
        'ucClassPropertyInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkOBTS)
        Me.Controls.Add(Me.grpTableInfo)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.txtFieldName)
        Me.Controls.Add(Me.lblFieldName)
        Me.Name = "ucClassPropertyInfo"
        Me.Size = New System.Drawing.Size(342, 170)
        Me.grpTableInfo.ResumeLayout(False)
        Me.grpTableInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFieldName As System.Windows.Forms.Label
    Friend WithEvents txtFieldName As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtType As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents ttpToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpTableInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtTableDescription As System.Windows.Forms.TextBox
    Friend WithEvents llbClassName As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMemberOf As System.Windows.Forms.Label
    Friend WithEvents chkOBTS As System.Windows.Forms.CheckBox
    Friend WithEvents txtIdValue As System.Windows.Forms.TextBox
    Friend WithEvents lblIdFieldName As System.Windows.Forms.Label

End Class
