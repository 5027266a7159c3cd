<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCitationViewer
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            _previousCitation = Nothing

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
        Me.sc = New System.Windows.Forms.SplitContainer()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblEditTemplates = New System.Windows.Forms.Label()
        Me.lblCitationTemplate = New System.Windows.Forms.Label()
        Me.lblHighLightStyle = New System.Windows.Forms.Label()
        Me.cboTemplateHighlight = New System.Windows.Forms.ComboBox()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'sc
        '
        Me.sc.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.Location = New System.Drawing.Point(0, 0)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.sc.Panel1.Controls.Add(Me.pnlTop)
        Me.sc.Panel1.Margin = New System.Windows.Forms.Padding(1, 1, 0, 1)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.sc.Panel2.Margin = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.sc.Size = New System.Drawing.Size(850, 649)
        Me.sc.SplitterDistance = 418
        Me.sc.TabIndex = 0
        Me.sc.TabStop = False
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlTop.Controls.Add(Me.lblEditTemplates)
        Me.pnlTop.Controls.Add(Me.lblCitationTemplate)
        Me.pnlTop.Controls.Add(Me.lblHighLightStyle)
        Me.pnlTop.Controls.Add(Me.cboTemplateHighlight)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(418, 47)
        Me.pnlTop.TabIndex = 0
        '
        'lblEditTemplates
        '
        Me.lblEditTemplates.ForeColor = System.Drawing.Color.Blue
        Me.lblEditTemplates.Location = New System.Drawing.Point(315, 30)
        Me.lblEditTemplates.Name = "lblEditTemplates"
        Me.lblEditTemplates.Size = New System.Drawing.Size(73, 13)
        Me.lblEditTemplates.TabIndex = 3
        Me.lblEditTemplates.Text = "Edit Template"
        '
        'lblCitationTemplate
        '
        Me.lblCitationTemplate.AutoSize = True
        Me.lblCitationTemplate.Location = New System.Drawing.Point(20, 9)
        Me.lblCitationTemplate.Name = "lblCitationTemplate"
        Me.lblCitationTemplate.Size = New System.Drawing.Size(107, 13)
        Me.lblCitationTemplate.TabIndex = 2
        Me.lblCitationTemplate.Text = "Template Description"
        '
        'lblHighLightStyle
        '
        Me.lblHighLightStyle.AutoSize = True
        Me.lblHighLightStyle.Location = New System.Drawing.Point(166, 9)
        Me.lblHighLightStyle.Name = "lblHighLightStyle"
        Me.lblHighLightStyle.Size = New System.Drawing.Size(68, 13)
        Me.lblHighLightStyle.TabIndex = 1
        Me.lblHighLightStyle.Text = "Citation Style"
        '
        'cboTemplateHighlight
        '
        Me.cboTemplateHighlight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemplateHighlight.FormattingEnabled = True
        Me.cboTemplateHighlight.Location = New System.Drawing.Point(240, 6)
        Me.cboTemplateHighlight.Name = "cboTemplateHighlight"
        Me.cboTemplateHighlight.Size = New System.Drawing.Size(150, 21)
        Me.cboTemplateHighlight.TabIndex = 0
        Me.cboTemplateHighlight.TabStop = False
        '
        'ucCitationViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.sc)
        Me.Name = "ucCitationViewer"
        Me.Size = New System.Drawing.Size(850, 649)
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sc As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents cboTemplateHighlight As System.Windows.Forms.ComboBox
    Friend WithEvents lblHighLightStyle As System.Windows.Forms.Label
    Friend WithEvents lblCitationTemplate As System.Windows.Forms.Label
    Friend WithEvents lblEditTemplates As System.Windows.Forms.Label
End Class
