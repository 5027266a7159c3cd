<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditRole
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditRole))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblRoleName = New System.Windows.Forms.Label()
        Me.txtRoleName = New System.Windows.Forms.TextBox()
        Me.lblRoleDescription = New System.Windows.Forms.Label()
        Me.txtRoleDescription = New System.Windows.Forms.TextBox()
        Me.btnCopyRights = New System.Windows.Forms.Button()
        Me.cboCopyRights = New System.Windows.Forms.ComboBox()
        Me.chkRoleActive = New System.Windows.Forms.CheckBox()
        Me.lkpRoleType = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWebTimeout = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(203, 194)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(135, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(61, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(70, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(62, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblRoleName
        '
        Me.lblRoleName.AutoSize = True
        Me.lblRoleName.Location = New System.Drawing.Point(33, 14)
        Me.lblRoleName.Name = "lblRoleName"
        Me.lblRoleName.Size = New System.Drawing.Size(63, 13)
        Me.lblRoleName.TabIndex = 0
        Me.lblRoleName.Text = "Role &Name:"
        '
        'txtRoleName
        '
        Me.txtRoleName.Location = New System.Drawing.Point(102, 11)
        Me.txtRoleName.MaxLength = 50
        Me.txtRoleName.Name = "txtRoleName"
        Me.txtRoleName.Size = New System.Drawing.Size(237, 20)
        Me.txtRoleName.TabIndex = 1
        '
        'lblRoleDescription
        '
        Me.lblRoleDescription.AutoSize = True
        Me.lblRoleDescription.Location = New System.Drawing.Point(8, 60)
        Me.lblRoleDescription.Name = "lblRoleDescription"
        Me.lblRoleDescription.Size = New System.Drawing.Size(88, 13)
        Me.lblRoleDescription.TabIndex = 2
        Me.lblRoleDescription.Text = "Role &Description:"
        '
        'txtRoleDescription
        '
        Me.txtRoleDescription.Location = New System.Drawing.Point(102, 57)
        Me.txtRoleDescription.MaxLength = 255
        Me.txtRoleDescription.Name = "txtRoleDescription"
        Me.txtRoleDescription.Size = New System.Drawing.Size(237, 20)
        Me.txtRoleDescription.TabIndex = 3
        '
        'btnCopyRights
        '
        Me.btnCopyRights.Location = New System.Drawing.Point(102, 164)
        Me.btnCopyRights.Name = "btnCopyRights"
        Me.btnCopyRights.Size = New System.Drawing.Size(157, 28)
        Me.btnCopyRights.TabIndex = 4
        Me.btnCopyRights.Text = "&Copy Rights From Above"
        Me.btnCopyRights.UseVisualStyleBackColor = True
        '
        'cboCopyRights
        '
        Me.cboCopyRights.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCopyRights.FormattingEnabled = True
        Me.cboCopyRights.Location = New System.Drawing.Point(102, 137)
        Me.cboCopyRights.Name = "cboCopyRights"
        Me.cboCopyRights.Size = New System.Drawing.Size(237, 21)
        Me.cboCopyRights.TabIndex = 7
        '
        'chkRoleActive
        '
        Me.chkRoleActive.AutoSize = True
        Me.chkRoleActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRoleActive.Location = New System.Drawing.Point(54, 36)
        Me.chkRoleActive.Name = "chkRoleActive"
        Me.chkRoleActive.Size = New System.Drawing.Size(62, 17)
        Me.chkRoleActive.TabIndex = 8
        Me.chkRoleActive.Text = "&Active  "
        Me.chkRoleActive.UseVisualStyleBackColor = True
        '
        'lkpRoleType
        '
        Me.lkpRoleType.AllowedLookupCodes = ""
        Me.lkpRoleType.Datasource = Nothing
        Me.lkpRoleType.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.lkpRoleType.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.lkpRoleType.FormattingEnabled = True
        Me.lkpRoleType.InGrid = False
        Me.lkpRoleType.Location = New System.Drawing.Point(102, 83)
        Me.lkpRoleType.LookupGroup = "RoleType"
        Me.lkpRoleType.MaxWidth = 237
        Me.lkpRoleType.Name = "lkpRoleType"
        Me.lkpRoleType.ReadOnly = False
        Me.lkpRoleType.SelectedCode = ""
        Me.lkpRoleType.SelectedItem = Nothing
        Me.lkpRoleType.SelectedValue = ""
        Me.lkpRoleType.Size = New System.Drawing.Size(237, 21)
        Me.lkpRoleType.TabAfterSelection = False
        Me.lkpRoleType.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Role Type:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Web Timeout:"
        '
        'txtWebTimeout
        '
        Me.txtWebTimeout.Location = New System.Drawing.Point(102, 111)
        Me.txtWebTimeout.MaxLength = 255
        Me.txtWebTimeout.Name = "txtWebTimeout"
        Me.txtWebTimeout.Size = New System.Drawing.Size(61, 20)
        Me.txtWebTimeout.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(169, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "(minutes)"
        '
        'frmEditRole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 231)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWebTimeout)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lkpRoleType)
        Me.Controls.Add(Me.chkRoleActive)
        Me.Controls.Add(Me.cboCopyRights)
        Me.Controls.Add(Me.btnCopyRights)
        Me.Controls.Add(Me.txtRoleDescription)
        Me.Controls.Add(Me.lblRoleDescription)
        Me.Controls.Add(Me.txtRoleName)
        Me.Controls.Add(Me.lblRoleName)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditRole"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Role..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblRoleName As System.Windows.Forms.Label
    Friend WithEvents txtRoleName As System.Windows.Forms.TextBox
    Friend WithEvents lblRoleDescription As System.Windows.Forms.Label
    Friend WithEvents txtRoleDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyRights As System.Windows.Forms.Button
    Friend WithEvents cboCopyRights As System.Windows.Forms.ComboBox
    Friend WithEvents chkRoleActive As System.Windows.Forms.CheckBox
    Friend WithEvents lkpRoleType As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWebTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
