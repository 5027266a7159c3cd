<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCourtType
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
        Me.lblCourtType = New System.Windows.Forms.Label()
        Me.pittCourtType = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.btnContinue = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCourtType
        '
        Me.lblCourtType.AutoSize = True
        Me.lblCourtType.Location = New System.Drawing.Point(14, 16)
        Me.lblCourtType.Name = "lblCourtType"
        Me.lblCourtType.Size = New System.Drawing.Size(59, 13)
        Me.lblCourtType.TabIndex = 4
        Me.lblCourtType.Text = "&Court Type"
        '
        'pittCourtType
        '
        Me.pittCourtType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.pittCourtType.Location = New System.Drawing.Point(79, 12)
        Me.pittCourtType.LookupFieldDefault = Nothing
        Me.pittCourtType.Name = "pittCourtType"
        Me.pittCourtType.FENRIZADisplayClassObject = Nothing
        Me.pittCourtType.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
        Me.pittCourtType.FENRIZAFilter.Field = Nothing
        Me.pittCourtType.FENRIZAFilter.Value = Nothing
        Me.pittCourtType.FENRIZAForceUpperCase = True
        Me.pittCourtType.FENRIZALookupDisplayField = "CourtType"
        Me.pittCourtType.FENRIZALookupValueField = "CourtTypeID"
        Me.pittCourtType.FENRIZASelectedObject = Nothing
        Me.pittCourtType.FENRIZATabAfterLookup = False
        Me.pittCourtType.FENRIZAValueFieldName = "CourtTypeID"
        Me.pittCourtType.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittCourtType.Size = New System.Drawing.Size(72, 20)
        Me.pittCourtType.TabIndex = 3
        Me.pittCourtType.Value = ""
        '
        'btnContinue
        '
        Me.btnContinue.Location = New System.Drawing.Point(204, 11)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(75, 23)
        Me.btnContinue.TabIndex = 6
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(303, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSelectCourtType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 48)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.lblCourtType)
        Me.Controls.Add(Me.pittCourtType)
        Me.Name = "frmSelectCourtType"
        Me.Text = "Select Court Type"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCourtType As System.Windows.Forms.Label
    Friend WithEvents pittCourtType As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
