<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectAgency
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
        Me.btnContinue = New System.Windows.Forms.Button()
        Me.lblAgency = New System.Windows.Forms.Label()
        Me.pittAgency = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.SuspendLayout()
        '
        'btnContinue
        '
        Me.btnContinue.Location = New System.Drawing.Point(181, 10)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(89, 23)
        Me.btnContinue.TabIndex = 40
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'lblAgency
        '
        Me.lblAgency.AutoSize = True
        Me.lblAgency.Location = New System.Drawing.Point(18, 16)
        Me.lblAgency.Name = "lblAgency"
        Me.lblAgency.Size = New System.Drawing.Size(43, 13)
        Me.lblAgency.TabIndex = 42
        Me.lblAgency.Text = "&Agency"
        '
        'pittAgency
        '
        Me.pittAgency.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pittAgency.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.pittAgency.Location = New System.Drawing.Point(67, 12)
        Me.pittAgency.LookupFieldDefault = Nothing
        Me.pittAgency.Name = "pittAgency"
        Me.pittAgency.FENRIZADisplayClassObject = Nothing
        Me.pittAgency.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
        Me.pittAgency.FENRIZAFilter.Field = Nothing
        Me.pittAgency.FENRIZAFilter.Value = Nothing
        Me.pittAgency.FENRIZALookupValueField = ""
        Me.pittAgency.FENRIZASelectedObject = Nothing
        Me.pittAgency.FENRIZAValueFieldName = Nothing
        Me.pittAgency.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittAgency.Size = New System.Drawing.Size(88, 20)
        Me.pittAgency.TabIndex = 41
        Me.pittAgency.Value = ""
        '
        'frmSelectAgency
        '
        Me.AcceptButton = Me.btnContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(282, 43)
        Me.Controls.Add(Me.lblAgency)
        Me.Controls.Add(Me.pittAgency)
        Me.Controls.Add(Me.btnContinue)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectAgency"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Agency"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents lblAgency As System.Windows.Forms.Label
    Friend WithEvents pittAgency As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
End Class
