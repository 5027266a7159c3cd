<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindWindow
    Inherits System.Windows.Forms.Form
    
    '''<summary>
    '''Required designer variable.
    '''</summary>
    Private components As System.ComponentModel.IContainer
    
    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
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
    
    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()>  _
    Private Sub InitializeComponent()
        Me.useRegulatExpressionCheckBox = New System.Windows.Forms.CheckBox
        Me.useWildcardsCheckBox = New System.Windows.Forms.CheckBox
        Me.replaceAllButton = New System.Windows.Forms.Button
        Me.label2 = New System.Windows.Forms.Label
        Me.replaceTextBox = New System.Windows.Forms.TextBox
        Me.replaceButton = New System.Windows.Forms.Button
        Me.matchCaseCheckBox = New System.Windows.Forms.CheckBox
        Me.matchWholeWordCheckBox = New System.Windows.Forms.CheckBox
        Me.findButton = New System.Windows.Forms.Button
        Me.label1 = New System.Windows.Forms.Label
        Me.searchTextBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'useRegulatExpressionCheckBox
        '
        Me.useRegulatExpressionCheckBox.AutoSize = True
        Me.useRegulatExpressionCheckBox.Location = New System.Drawing.Point(103, 142)
        Me.useRegulatExpressionCheckBox.Name = "useRegulatExpressionCheckBox"
        Me.useRegulatExpressionCheckBox.Size = New System.Drawing.Size(136, 17)
        Me.useRegulatExpressionCheckBox.TabIndex = 22
        Me.useRegulatExpressionCheckBox.Text = "Use regular expressions"
        Me.useRegulatExpressionCheckBox.UseVisualStyleBackColor = True
        '
        'useWildcardsCheckBox
        '
        Me.useWildcardsCheckBox.AutoSize = True
        Me.useWildcardsCheckBox.Location = New System.Drawing.Point(103, 119)
        Me.useWildcardsCheckBox.Name = "useWildcardsCheckBox"
        Me.useWildcardsCheckBox.Size = New System.Drawing.Size(93, 17)
        Me.useWildcardsCheckBox.TabIndex = 18
        Me.useWildcardsCheckBox.Text = "Use wildcards "
        Me.useWildcardsCheckBox.UseVisualStyleBackColor = True
        '
        'replaceAllButton
        '
        Me.replaceAllButton.Location = New System.Drawing.Point(451, 179)
        Me.replaceAllButton.Name = "replaceAllButton"
        Me.replaceAllButton.Size = New System.Drawing.Size(88, 29)
        Me.replaceAllButton.TabIndex = 21
        Me.replaceAllButton.Text = "Replace All"
        Me.replaceAllButton.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(14, 48)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(72, 13)
        Me.label2.TabIndex = 14
        Me.label2.Text = "Replace with:"
        '
        'replaceTextBox
        '
        Me.replaceTextBox.Location = New System.Drawing.Point(103, 45)
        Me.replaceTextBox.Name = "replaceTextBox"
        Me.replaceTextBox.Size = New System.Drawing.Size(213, 20)
        Me.replaceTextBox.TabIndex = 15
        '
        'replaceButton
        '
        Me.replaceButton.Location = New System.Drawing.Point(357, 179)
        Me.replaceButton.Name = "replaceButton"
        Me.replaceButton.Size = New System.Drawing.Size(88, 29)
        Me.replaceButton.TabIndex = 20
        Me.replaceButton.Text = "Replace"
        Me.replaceButton.UseVisualStyleBackColor = True
        '
        'matchCaseCheckBox
        '
        Me.matchCaseCheckBox.AutoSize = True
        Me.matchCaseCheckBox.Location = New System.Drawing.Point(103, 97)
        Me.matchCaseCheckBox.Name = "matchCaseCheckBox"
        Me.matchCaseCheckBox.Size = New System.Drawing.Size(80, 17)
        Me.matchCaseCheckBox.TabIndex = 17
        Me.matchCaseCheckBox.Text = "Match case"
        Me.matchCaseCheckBox.UseVisualStyleBackColor = True
        '
        'matchWholeWordCheckBox
        '
        Me.matchWholeWordCheckBox.AutoSize = True
        Me.matchWholeWordCheckBox.Location = New System.Drawing.Point(103, 74)
        Me.matchWholeWordCheckBox.Name = "matchWholeWordCheckBox"
        Me.matchWholeWordCheckBox.Size = New System.Drawing.Size(111, 17)
        Me.matchWholeWordCheckBox.TabIndex = 16
        Me.matchWholeWordCheckBox.Text = "Match whole word"
        Me.matchWholeWordCheckBox.UseVisualStyleBackColor = True
        '
        'findButton
        '
        Me.findButton.Location = New System.Drawing.Point(263, 179)
        Me.findButton.Name = "findButton"
        Me.findButton.Size = New System.Drawing.Size(88, 29)
        Me.findButton.TabIndex = 19
        Me.findButton.Text = "Find"
        Me.findButton.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(45, 19)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(41, 13)
        Me.label1.TabIndex = 12
        Me.label1.Text = "Search"
        '
        'searchTextBox
        '
        Me.searchTextBox.Location = New System.Drawing.Point(103, 12)
        Me.searchTextBox.Name = "searchTextBox"
        Me.searchTextBox.Size = New System.Drawing.Size(213, 20)
        Me.searchTextBox.TabIndex = 13
        '
        'frmFindWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 258)
        Me.Controls.Add(Me.useRegulatExpressionCheckBox)
        Me.Controls.Add(Me.useWildcardsCheckBox)
        Me.Controls.Add(Me.replaceAllButton)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.replaceTextBox)
        Me.Controls.Add(Me.replaceButton)
        Me.Controls.Add(Me.matchCaseCheckBox)
        Me.Controls.Add(Me.matchWholeWordCheckBox)
        Me.Controls.Add(Me.findButton)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.searchTextBox)
        Me.Name = "frmFindWindow"
        Me.Text = "Find and Replace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents useRegulatExpressionCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents useWildcardsCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents replaceAllButton As System.Windows.Forms.Button
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents replaceTextBox As System.Windows.Forms.TextBox
    Private WithEvents replaceButton As System.Windows.Forms.Button
    Private WithEvents matchCaseCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents matchWholeWordCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents findButton As System.Windows.Forms.Button
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents searchTextBox As System.Windows.Forms.TextBox
End Class
