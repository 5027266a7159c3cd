<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTranslatedTextBox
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
        Me.fenrizaTextBox = New FENRIZA.GalsaLix.CourtTranslatedTextBox
        Me.SuspendLayout()
        '
        'fenrizaTextBox
        '
        Me.fenrizaTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fenrizaTextBox.DisplayClassObject = Nothing
        Me.fenrizaTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fenrizaTextBox.Location = New System.Drawing.Point(0, 0)
        Me.fenrizaTextBox.Name = "fenrizaTextBox"
        Me.fenrizaTextBox.FENRIZADisplayClass = Nothing
        Me.fenrizaTextBox.FENRIZADisplayMember = Nothing
        Me.fenrizaTextBox.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
        Me.fenrizaTextBox.FENRIZAFilter.Field = Nothing
        Me.fenrizaTextBox.FENRIZAFilter.Value = Nothing
        Me.fenrizaTextBox.FENRIZAValueMember = Nothing
        Me.fenrizaTextBox.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.fenrizaTextBox.Size = New System.Drawing.Size(22, 20)
        Me.fenrizaTextBox.TabIndex = 0
        Me.fenrizaTextBox.Value = ""
        '
        'ucTranslatedTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.fenrizaTextBox)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucTranslatedTextBox"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.Size = New System.Drawing.Size(42, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fenrizaTextBox As FENRIZA.GalsaLix.CourtTranslatedTextBox

End Class
