<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCourtTypeCaseType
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
        Me.ptlCountyBranch = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.cboCountyBranch = New System.Windows.Forms.ComboBox()
        Me.lblCountyBranch = New System.Windows.Forms.Label()
        Me.pitlCaseTypeDescription = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.cboCaseType = New System.Windows.Forms.ComboBox()
        Me.lblCaseType = New System.Windows.Forms.Label()
        Me.lblCourtType = New System.Windows.Forms.Label()
        Me.pitlCourtTypeDescription = New FENRIZA.Court.CourtControls.PTGINDTranslatedLabel()
        Me.pittCourtType = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ptlCountyBranch
        '
        Me.ptlCountyBranch.AutoSize = True
        Me.ptlCountyBranch.Location = New System.Drawing.Point(339, 48)
        Me.ptlCountyBranch.Name = "ptlCountyBranch"
        Me.ptlCountyBranch.FENRIZADisplayClassObject = Nothing
        Me.ptlCountyBranch.FENRIZAFilter.Field = Nothing
        Me.ptlCountyBranch.FENRIZAFilter.Value = Nothing
        Me.ptlCountyBranch.FENRIZASelectedObject = Nothing
        Me.ptlCountyBranch.Size = New System.Drawing.Size(85, 13)
        Me.ptlCountyBranch.TabIndex = 18
        Me.ptlCountyBranch.Text = "Branch Location"
        Me.ptlCountyBranch.Value = Nothing
        Me.ptlCountyBranch.Visible = False
        '
        'cboCountyBranch
        '
        Me.cboCountyBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountyBranch.FormattingEnabled = True
        Me.cboCountyBranch.Location = New System.Drawing.Point(107, 45)
        Me.cboCountyBranch.Name = "cboCountyBranch"
        Me.cboCountyBranch.Size = New System.Drawing.Size(88, 21)
        Me.cboCountyBranch.TabIndex = 2
        Me.cboCountyBranch.Visible = False
        '
        'lblCountyBranch
        '
        Me.lblCountyBranch.AutoSize = True
        Me.lblCountyBranch.Location = New System.Drawing.Point(16, 49)
        Me.lblCountyBranch.Name = "lblCountyBranch"
        Me.lblCountyBranch.Size = New System.Drawing.Size(85, 13)
        Me.lblCountyBranch.TabIndex = 17
        Me.lblCountyBranch.Text = "Branch Location"
        Me.lblCountyBranch.Visible = False
        '
        'pitlCaseTypeDescription
        '
        Me.pitlCaseTypeDescription.AutoSize = True
        Me.pitlCaseTypeDescription.Location = New System.Drawing.Point(339, 83)
        Me.pitlCaseTypeDescription.Name = "pitlCaseTypeDescription"
        Me.pitlCaseTypeDescription.FENRIZADisplayClassObject = Nothing
        Me.pitlCaseTypeDescription.FENRIZAFilter.Field = Nothing
        Me.pitlCaseTypeDescription.FENRIZAFilter.Value = Nothing
        Me.pitlCaseTypeDescription.FENRIZASelectedObject = Nothing
        Me.pitlCaseTypeDescription.Size = New System.Drawing.Size(114, 13)
        Me.pitlCaseTypeDescription.TabIndex = 15
        Me.pitlCaseTypeDescription.Text = "Case Type Description"
        Me.pitlCaseTypeDescription.Value = Nothing
        Me.pitlCaseTypeDescription.Visible = False
        '
        'cboCaseType
        '
        Me.cboCaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCaseType.FormattingEnabled = True
        Me.cboCaseType.Location = New System.Drawing.Point(107, 80)
        Me.cboCaseType.Name = "cboCaseType"
        Me.cboCaseType.Size = New System.Drawing.Size(212, 21)
        Me.cboCaseType.TabIndex = 3
        '
        'lblCaseType
        '
        Me.lblCaseType.AutoSize = True
        Me.lblCaseType.Location = New System.Drawing.Point(16, 83)
        Me.lblCaseType.Name = "lblCaseType"
        Me.lblCaseType.Size = New System.Drawing.Size(58, 13)
        Me.lblCaseType.TabIndex = 14
        Me.lblCaseType.Text = "Case T&ype"
        '
        'lblCourtType
        '
        Me.lblCourtType.AutoSize = True
        Me.lblCourtType.Location = New System.Drawing.Point(15, 16)
        Me.lblCourtType.Name = "lblCourtType"
        Me.lblCourtType.Size = New System.Drawing.Size(59, 13)
        Me.lblCourtType.TabIndex = 10
        Me.lblCourtType.Text = "&Court Type"
        '
        'pitlCourtTypeDescription
        '
        Me.pitlCourtTypeDescription.AutoSize = True
        Me.pitlCourtTypeDescription.Location = New System.Drawing.Point(339, 16)
        Me.pitlCourtTypeDescription.Name = "pitlCourtTypeDescription"
        Me.pitlCourtTypeDescription.FENRIZADisplayClassObject = Nothing
        Me.pitlCourtTypeDescription.FENRIZAFilter.Field = Nothing
        Me.pitlCourtTypeDescription.FENRIZAFilter.Value = Nothing
        Me.pitlCourtTypeDescription.FENRIZASelectedObject = Nothing
        Me.pitlCourtTypeDescription.Size = New System.Drawing.Size(115, 13)
        Me.pitlCourtTypeDescription.TabIndex = 13
        Me.pitlCourtTypeDescription.Text = "Court Type Description"
        Me.pitlCourtTypeDescription.Value = Nothing
        '
        'pittCourtType
        '
        Me.pittCourtType.FilterLookupWindow = False
        Me.pittCourtType.Location = New System.Drawing.Point(107, 12)
        Me.pittCourtType.LookupFieldDefault = Nothing
        Me.pittCourtType.Name = "pittCourtType"
        Me.pittCourtType.FENRIZADisplayClassObject = Nothing
        Me.pittCourtType.FENRIZAFilter.Field = Nothing
        Me.pittCourtType.FENRIZAFilter.Value = Nothing
        Me.pittCourtType.FENRIZAForceUpperCase = true
        Me.pittCourtType.FENRIZALookupValueField = ""
        Me.pittCourtType.FENRIZASelectedObject = Nothing
        Me.pittCourtType.FENRIZAValueFieldName = Nothing
        Me.pittCourtType.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittCourtType.Size = New System.Drawing.Size(88, 20)
        Me.pittCourtType.TabIndex = 1
        Me.pittCourtType.Value = ""
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(406, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = true
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(487, 127)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = true
        '
        'frmSelectCourtTypeCaseType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(574, 162)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ptlCountyBranch)
        Me.Controls.Add(Me.cboCountyBranch)
        Me.Controls.Add(Me.lblCountyBranch)
        Me.Controls.Add(Me.pitlCaseTypeDescription)
        Me.Controls.Add(Me.cboCaseType)
        Me.Controls.Add(Me.lblCaseType)
        Me.Controls.Add(Me.lblCourtType)
        Me.Controls.Add(Me.pitlCourtTypeDescription)
        Me.Controls.Add(Me.pittCourtType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(590, 201)
        Me.Name = "frmSelectCourtTypeCaseType"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Court Type "
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ptlCountyBranch As Court.CourtControls.PTGINDTranslatedLabel
    Friend WithEvents cboCountyBranch As System.Windows.Forms.ComboBox
    Friend WithEvents lblCountyBranch As System.Windows.Forms.Label
    Friend WithEvents pitlCaseTypeDescription As Court.CourtControls.PTGINDTranslatedLabel
    Friend WithEvents cboCaseType As System.Windows.Forms.ComboBox
    Friend WithEvents lblCaseType As System.Windows.Forms.Label
    Friend WithEvents lblCourtType As System.Windows.Forms.Label
    Friend WithEvents pitlCourtTypeDescription As Court.CourtControls.PTGINDTranslatedLabel
    Friend WithEvents pittCourtType As Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
