<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFieldDefault
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.fenriZaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.ugUDF = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblQuestionText = New System.Windows.Forms.Label
        Me.txtTextBox1 = New System.Windows.Forms.TextBox
        Me.chkIsRequired = New System.Windows.Forms.CheckBox
        Me.chkReadOnly = New System.Windows.Forms.CheckBox
        Me.chkVisible = New System.Windows.Forms.CheckBox
        Me.txtDefaultValue = New System.Windows.Forms.TextBox
        Me.lblDefaultValue = New System.Windows.Forms.Label
        Me.lblComboListValue = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        CType(Me.ugUDF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugUDF.SuspendLayout()
        Me.SuspendLayout()
        '
        'fenriZaClassAssigner1
        '
        '
        'ugUDF
        '
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.AliceBlue
        Me.ugUDF.Appearance = Appearance1
        Me.ugUDF.Controls.Add(Me.CheckBox1)
        Me.ugUDF.Controls.Add(Me.TextBox1)
        Me.ugUDF.Controls.Add(Me.lblComboListValue)
        Me.ugUDF.Controls.Add(Me.lblDefaultValue)
        Me.ugUDF.Controls.Add(Me.txtDefaultValue)
        Me.ugUDF.Controls.Add(Me.chkVisible)
        Me.ugUDF.Controls.Add(Me.chkReadOnly)
        Me.ugUDF.Controls.Add(Me.chkIsRequired)
        Me.ugUDF.Controls.Add(Me.txtTextBox1)
        Me.ugUDF.Controls.Add(Me.lblQuestionText)
        Me.ugUDF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugUDF.Location = New System.Drawing.Point(0, 0)
        Me.ugUDF.Name = "ugUDF"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.ugUDF, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.ugUDF, "")
        Me.ugUDF.Size = New System.Drawing.Size(622, 346)
        Me.ugUDF.TabIndex = 0
        Me.ugUDF.Text = "Edit Field Defaults for"
        Me.ugUDF.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'lblQuestionText
        '
        Me.lblQuestionText.AutoSize = True
        Me.lblQuestionText.Location = New System.Drawing.Point(13, 34)
        Me.lblQuestionText.Name = "lblQuestionText"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblQuestionText, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblQuestionText, "")
        Me.lblQuestionText.Size = New System.Drawing.Size(76, 13)
        Me.lblQuestionText.TabIndex = 0
        Me.lblQuestionText.Text = "Question Text:"
        '
        'txtTextBox1
        '
        Me.txtTextBox1.Location = New System.Drawing.Point(95, 31)
        Me.txtTextBox1.Name = "txtTextBox1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtTextBox1, "FieldQuestion")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtTextBox1, "FieldDefault")
        Me.txtTextBox1.Size = New System.Drawing.Size(138, 20)
        Me.txtTextBox1.TabIndex = 1
        '
        'chkIsRequired
        '
        Me.chkIsRequired.AutoSize = True
        Me.chkIsRequired.Location = New System.Drawing.Point(259, 34)
        Me.chkIsRequired.Name = "chkIsRequired"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkIsRequired, "IsRequired")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkIsRequired, "FieldDefault")
        Me.chkIsRequired.Size = New System.Drawing.Size(78, 17)
        Me.chkIsRequired.TabIndex = 2
        Me.chkIsRequired.Text = "&Is Required"
        Me.chkIsRequired.UseVisualStyleBackColor = True
        '
        'chkReadOnly
        '
        Me.chkReadOnly.AutoSize = True
        Me.chkReadOnly.Location = New System.Drawing.Point(344, 34)
        Me.chkReadOnly.Name = "chkReadOnly"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkReadOnly, "FieldReadOnly")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkReadOnly, "FieldDefault")
        Me.chkReadOnly.Size = New System.Drawing.Size(74, 17)
        Me.chkReadOnly.TabIndex = 3
        Me.chkReadOnly.Text = "&Read Only"
        Me.chkReadOnly.UseVisualStyleBackColor = True
        '
        'chkVisible
        '
        Me.chkVisible.AutoSize = True
        Me.chkVisible.Location = New System.Drawing.Point(425, 34)
        Me.chkVisible.Name = "chkVisible"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.chkVisible, "FieldVisible")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.chkVisible, "FieldDefault")
        Me.chkVisible.Size = New System.Drawing.Size(54, 17)
        Me.chkVisible.TabIndex = 4
        Me.chkVisible.Text = "&Visible"
        Me.chkVisible.UseVisualStyleBackColor = True
        '
        'txtDefaultValue
        '
        Me.txtDefaultValue.Location = New System.Drawing.Point(95, 63)
        Me.txtDefaultValue.Name = "txtDefaultValue"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.txtDefaultValue, "DefaultValue")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.txtDefaultValue, "FieldDefault")
        Me.txtDefaultValue.Size = New System.Drawing.Size(242, 20)
        Me.txtDefaultValue.TabIndex = 5
        '
        'lblDefaultValue
        '
        Me.lblDefaultValue.AutoSize = True
        Me.lblDefaultValue.Location = New System.Drawing.Point(15, 66)
        Me.lblDefaultValue.Name = "lblDefaultValue"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblDefaultValue, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblDefaultValue, "")
        Me.lblDefaultValue.Size = New System.Drawing.Size(74, 13)
        Me.lblDefaultValue.TabIndex = 6
        Me.lblDefaultValue.Text = "Default Value:"
        '
        'lblComboListValue
        '
        Me.lblComboListValue.AutoSize = True
        Me.lblComboListValue.Location = New System.Drawing.Point(-3, 94)
        Me.lblComboListValue.Name = "lblComboListValue"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.lblComboListValue, "")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.lblComboListValue, "")
        Me.lblComboListValue.Size = New System.Drawing.Size(92, 13)
        Me.lblComboListValue.TabIndex = 7
        Me.lblComboListValue.Text = "&Combo List Value:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(95, 91)
        Me.TextBox1.Name = "TextBox1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.TextBox1, "ComboListValue")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox1, "FieldDefault")
        Me.TextBox1.Size = New System.Drawing.Size(242, 20)
        Me.TextBox1.TabIndex = 8
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(485, 34)
        Me.CheckBox1.Name = "CheckBox1"
        Me.fenriZaClassAssigner1.SetFENRIZAClassField(Me.CheckBox1, "UniqueOn")
        Me.fenriZaClassAssigner1.SetFENRIZAClassProperty(Me.CheckBox1, "FieldDefault")
        Me.CheckBox1.Size = New System.Drawing.Size(75, 17)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "&Unique On"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ucFieldDefault
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ugUDF)
        Me.Name = "ucFieldDefault"
        Me.Size = New System.Drawing.Size(622, 346)
        CType(Me.ugUDF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugUDF.ResumeLayout(False)
        Me.ugUDF.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fenriZaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents ugUDF As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblQuestionText As System.Windows.Forms.Label
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents chkReadOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsRequired As System.Windows.Forms.CheckBox
    Friend WithEvents txtDefaultValue As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblComboListValue As System.Windows.Forms.Label
    Friend WithEvents lblDefaultValue As System.Windows.Forms.Label
End Class
