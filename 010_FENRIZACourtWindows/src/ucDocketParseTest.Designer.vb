Imports FENRIZA.DradaNo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDocketParseTest
    Inherits FENRIZAUserControl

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
        Me.txtDocketdateDefault = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDocketText = New System.Windows.Forms.Label()
        Me.txtLoadID = New System.Windows.Forms.TextBox()
        Me.lblLoadID = New System.Windows.Forms.LinkLabel()
        Me.cmbOwnerType = New System.Windows.Forms.ComboBox()
        Me.lblOwnerType = New System.Windows.Forms.Label()
        Me.cmbDocketCode = New System.Windows.Forms.ComboBox()
        Me.lblDocketCode = New System.Windows.Forms.Label()
        Me.txtCompileResult = New System.Windows.Forms.TextBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.txtEvaluate = New System.Windows.Forms.TextBox()
        Me.lblDateResult = New System.Windows.Forms.Label()
        Me.txtDateResult = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnView = New System.Windows.Forms.Button()
        Me.btnAudit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtDocketdateDefault
        '
        Me.txtDocketdateDefault.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDocketdateDefault.Location = New System.Drawing.Point(110, 54)
        Me.txtDocketdateDefault.Name = "txtDocketdateDefault"
        Me.txtDocketdateDefault.Size = New System.Drawing.Size(383, 20)
        Me.txtDocketdateDefault.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "DocketDateDefault:"
        '
        'lblDocketText
        '
        Me.lblDocketText.AutoSize = True
        Me.lblDocketText.Location = New System.Drawing.Point(3, 31)
        Me.lblDocketText.Name = "lblDocketText"
        Me.lblDocketText.Size = New System.Drawing.Size(66, 13)
        Me.lblDocketText.TabIndex = 7
        Me.lblDocketText.Text = "DocketText:"
        '
        'txtLoadID
        '
        Me.txtLoadID.Location = New System.Drawing.Point(499, 5)
        Me.txtLoadID.Name = "txtLoadID"
        Me.txtLoadID.Size = New System.Drawing.Size(62, 20)
        Me.txtLoadID.TabIndex = 6
        Me.txtLoadID.Text = "1"
        '
        'lblLoadID
        '
        Me.lblLoadID.AutoSize = True
        Me.lblLoadID.Location = New System.Drawing.Point(444, 8)
        Me.lblLoadID.Name = "lblLoadID"
        Me.lblLoadID.Size = New System.Drawing.Size(48, 13)
        Me.lblLoadID.TabIndex = 5
        Me.lblLoadID.TabStop = True
        Me.lblLoadID.Text = "Load ID:"
        '
        'cmbOwnerType
        '
        Me.cmbOwnerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOwnerType.FormattingEnabled = True
        Me.cmbOwnerType.Location = New System.Drawing.Point(315, 5)
        Me.cmbOwnerType.Name = "cmbOwnerType"
        Me.cmbOwnerType.Size = New System.Drawing.Size(121, 21)
        Me.cmbOwnerType.TabIndex = 4
        '
        'lblOwnerType
        '
        Me.lblOwnerType.AutoSize = True
        Me.lblOwnerType.Location = New System.Drawing.Point(247, 8)
        Me.lblOwnerType.Name = "lblOwnerType"
        Me.lblOwnerType.Size = New System.Drawing.Size(62, 13)
        Me.lblOwnerType.TabIndex = 3
        Me.lblOwnerType.Text = "OwnerType"
        '
        'cmbDocketCode
        '
        Me.cmbDocketCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDocketCode.FormattingEnabled = True
        Me.cmbDocketCode.Location = New System.Drawing.Point(110, 5)
        Me.cmbDocketCode.Name = "cmbDocketCode"
        Me.cmbDocketCode.Size = New System.Drawing.Size(121, 21)
        Me.cmbDocketCode.TabIndex = 2
        '
        'lblDocketCode
        '
        Me.lblDocketCode.AutoSize = True
        Me.lblDocketCode.Location = New System.Drawing.Point(31, 8)
        Me.lblDocketCode.Name = "lblDocketCode"
        Me.lblDocketCode.Size = New System.Drawing.Size(73, 13)
        Me.lblDocketCode.TabIndex = 1
        Me.lblDocketCode.Text = "Docket Code:"
        '
        'txtCompileResult
        '
        Me.txtCompileResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompileResult.Location = New System.Drawing.Point(3, 79)
        Me.txtCompileResult.Multiline = True
        Me.txtCompileResult.Name = "txtCompileResult"
        Me.txtCompileResult.ReadOnly = True
        Me.txtCompileResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCompileResult.Size = New System.Drawing.Size(654, 291)
        Me.txtCompileResult.TabIndex = 15
        '
        'btnGo
        '
        Me.btnGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGo.Location = New System.Drawing.Point(588, 28)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(65, 20)
        Me.btnGo.TabIndex = 12
        Me.btnGo.Text = "&Go!"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'txtEvaluate
        '
        Me.txtEvaluate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEvaluate.Location = New System.Drawing.Point(75, 28)
        Me.txtEvaluate.Name = "txtEvaluate"
        Me.txtEvaluate.Size = New System.Drawing.Size(507, 20)
        Me.txtEvaluate.TabIndex = 8
        '
        'lblDateResult
        '
        Me.lblDateResult.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDateResult.AutoSize = True
        Me.lblDateResult.Location = New System.Drawing.Point(499, 57)
        Me.lblDateResult.Name = "lblDateResult"
        Me.lblDateResult.Size = New System.Drawing.Size(66, 13)
        Me.lblDateResult.TabIndex = 13
        Me.lblDateResult.Text = "Date Result:"
        '
        'txtDateResult
        '
        Me.txtDateResult.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateResult.Location = New System.Drawing.Point(571, 53)
        Me.txtDateResult.Name = "txtDateResult"
        Me.txtDateResult.ReadOnly = True
        Me.txtDateResult.Size = New System.Drawing.Size(86, 20)
        Me.txtDateResult.TabIndex = 14
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(582, 374)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.Location = New System.Drawing.Point(567, 5)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(44, 19)
        Me.btnView.TabIndex = 11
        Me.btnView.Text = "&View Data"
        Me.btnView.UseVisualStyleBackColor = True
        '
        'btnAudit
        '
        Me.btnAudit.Location = New System.Drawing.Point(613, 6)
        Me.btnAudit.Name = "btnAudit"
        Me.btnAudit.Size = New System.Drawing.Size(44, 19)
        Me.btnAudit.TabIndex = 17
        Me.btnAudit.Text = "&Audit"
        Me.btnAudit.UseVisualStyleBackColor = True
        '
        'ucDocketParseTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAudit)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtDateResult)
        Me.Controls.Add(Me.lblDateResult)
        Me.Controls.Add(Me.txtDocketdateDefault)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDocketText)
        Me.Controls.Add(Me.txtLoadID)
        Me.Controls.Add(Me.lblLoadID)
        Me.Controls.Add(Me.cmbOwnerType)
        Me.Controls.Add(Me.lblOwnerType)
        Me.Controls.Add(Me.cmbDocketCode)
        Me.Controls.Add(Me.lblDocketCode)
        Me.Controls.Add(Me.txtCompileResult)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.txtEvaluate)
        Me.Name = "ucDocketParseTest"
        Me.Size = New System.Drawing.Size(662, 400)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDocketdateDefault As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDocketText As System.Windows.Forms.Label
    Friend WithEvents txtLoadID As System.Windows.Forms.TextBox
    Friend WithEvents lblLoadID As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbOwnerType As System.Windows.Forms.ComboBox
    Friend WithEvents lblOwnerType As System.Windows.Forms.Label
    Friend WithEvents cmbDocketCode As System.Windows.Forms.ComboBox
    Friend WithEvents lblDocketCode As System.Windows.Forms.Label
    Friend WithEvents txtCompileResult As System.Windows.Forms.TextBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents txtEvaluate As System.Windows.Forms.TextBox
    Friend WithEvents lblDateResult As System.Windows.Forms.Label
    Friend WithEvents txtDateResult As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents btnAudit As System.Windows.Forms.Button
End Class
