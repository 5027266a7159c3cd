<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCitation
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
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
    Me.FENRIZAAssigner = New FENRIZA.DradaNo.FENRIZAClassAssigner
    Me.pnlCombo = New System.Windows.Forms.Panel
    Me.ttbCitationType = New FENRIZA.GalsaLix.CourtTranslatedTextBox
    Me.lblTemplates = New System.Windows.Forms.Label
    Me.pnlCombo.SuspendLayout()
    Me.SuspendLayout()
    '
    'FENRIZAAssigner
    '
    Me.FENRIZAAssigner.ClassInfoKeyCode = System.Windows.Forms.Keys.None
    Me.FENRIZAAssigner.LookupKeyCode = System.Windows.Forms.Keys.None
    '
    'pnlCombo
    '
    Me.pnlCombo.BackColor = System.Drawing.Color.AliceBlue
    Me.pnlCombo.Controls.Add(Me.ttbCitationType)
    Me.pnlCombo.Controls.Add(Me.lblTemplates)
    Me.pnlCombo.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlCombo.Location = New System.Drawing.Point(0, 0)
    Me.pnlCombo.Name = "pnlCombo"
    Me.FENRIZAAssigner.SetFENRIZAClassField(Me.pnlCombo, "")
    Me.FENRIZAAssigner.SetFENRIZAClassProperty(Me.pnlCombo, "")
    Me.pnlCombo.Size = New System.Drawing.Size(350, 33)
    Me.pnlCombo.TabIndex = 1
    '
    'ttbCitationType
    '
    Me.ttbCitationType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.ttbCitationType.DisplayClassObject = Nothing
    Me.ttbCitationType.Location = New System.Drawing.Point(94, 7)
    Me.ttbCitationType.Name = "ttbCitationType"
    Me.FENRIZAAssigner.SetFENRIZAClassField(Me.ttbCitationType, "TemplateID")
    Me.FENRIZAAssigner.SetFENRIZAClassProperty(Me.ttbCitationType, "Citation")
    Me.ttbCitationType.FENRIZADisplayClass = "G.Templates"
    Me.ttbCitationType.FENRIZADisplayMember = "TemplateDescription"
    Me.ttbCitationType.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.cConditionEqual
    Me.ttbCitationType.FENRIZAFilter.Field = "TemplateGroup"
    Me.ttbCitationType.FENRIZAFilter.Value = "Citation"
    Me.ttbCitationType.FENRIZAValueMember = "TemplateID"
    Me.ttbCitationType.ReadOnlyBackColor = System.Drawing.SystemColors.Control
    Me.ttbCitationType.Size = New System.Drawing.Size(100, 20)
    Me.ttbCitationType.TabIndex = 4
    Me.ttbCitationType.TabStop = False
    Me.ttbCitationType.Value = ""
    '
    'lblTemplates
    '
    Me.lblTemplates.AutoSize = True
    Me.lblTemplates.Location = New System.Drawing.Point(10, 10)
    Me.lblTemplates.Name = "lblTemplates"
    Me.FENRIZAAssigner.SetFENRIZAClassField(Me.lblTemplates, "")
    Me.FENRIZAAssigner.SetFENRIZAClassProperty(Me.lblTemplates, "")
    Me.lblTemplates.Size = New System.Drawing.Size(69, 13)
    Me.lblTemplates.TabIndex = 1
    Me.lblTemplates.Text = "Citation Type"
    '
    'ucCitation
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.ClassType = GetType(FENRIZA.Court.Business.cCitation)
    Me.Controls.Add(Me.pnlCombo)
    Me.Name = "ucCitation"
    Me.Size = New System.Drawing.Size(350, 800)
    Me.pnlCombo.ResumeLayout(False)
    Me.pnlCombo.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents FENRIZAAssigner As FENRIZA.DradaNo.FENRIZAClassAssigner
  Friend WithEvents pnlCombo As System.Windows.Forms.Panel
  Friend WithEvents ttbCitationType As FENRIZA.DradaNo.FENRIZATranslatedTextBox
  Friend WithEvents lblTemplates As System.Windows.Forms.Label
End Class
