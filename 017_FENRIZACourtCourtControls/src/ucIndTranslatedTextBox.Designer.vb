<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucIndTranslatedTextBox
    Inherits FENRIZALabel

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
        Me.fenrizaTextBox = New FENRIZAIndTranslatedTextBox()
        Me.SuspendLayout()
        '
        'fenrizaTextBox
        '
        Me.fenrizaTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fenrizaTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fenrizaTextBox.Location = New System.Drawing.Point(0, 0)
        Me.fenrizaTextBox.LookupFieldDefault = Nothing
        Me.fenrizaTextBox.Name = "fenrizaTextBox"
        Me.fenrizaTextBox.FENRIZADisplayClassObject = Nothing
        Me.fenrizaTextBox.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equals
        Me.fenrizaTextBox.FENRIZAFilter.Field = Nothing
        Me.fenrizaTextBox.FENRIZAFilter.Value = Nothing
        Me.fenrizaTextBox.FENRIZALookupValueField = ""
        Me.fenrizaTextBox.FENRIZASelectedObject = Nothing
        Me.fenrizaTextBox.FENRIZAValueFieldName = Nothing
        Me.fenrizaTextBox.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.fenrizaTextBox.Size = New System.Drawing.Size(103, 20)
        Me.fenrizaTextBox.TabIndex = 0
        Me.fenrizaTextBox.Value = ""
        '
        'ucIndTranslatedTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.fenrizaTextBox)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucIndTranslatedTextBox"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.Size = New System.Drawing.Size(123, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fenrizaTextBox As FENRIZAIndTranslatedTextBox

End Class
