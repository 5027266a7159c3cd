<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseParties2
  Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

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
    Me.pnlMain = New System.Windows.Forms.Panel
    Me.pnlDetails = New System.Windows.Forms.Panel
    Me.splMain = New System.Windows.Forms.Splitter
    Me.pnlCasePartyType = New System.Windows.Forms.Panel
    Me.utmMain = New System.Windows.Forms.ToolStrip
    Me.AddParty = New System.Windows.Forms.ToolStripDropDownButton
    Me.ManagePartyAlert = New System.Windows.Forms.ToolStripButton
    Me.DeleteParty = New System.Windows.Forms.ToolStripButton
    Me.JudgeHistory = New System.Windows.Forms.ToolStripButton
    Me.AdditionalAttributes = New System.Windows.Forms.ToolStripButton
    Me.btnImportMailList = New System.Windows.Forms.ToolStripButton
    Me.pnlMain.SuspendLayout()
    Me.utmMain.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlMain
    '
    Me.pnlMain.Controls.Add(Me.pnlDetails)
    Me.pnlMain.Controls.Add(Me.splMain)
    Me.pnlMain.Controls.Add(Me.pnlCasePartyType)
    Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlMain.Location = New System.Drawing.Point(0, 25)
    Me.pnlMain.Name = "pnlMain"
    Me.pnlMain.Size = New System.Drawing.Size(1012, 471)
    Me.pnlMain.TabIndex = 0
    '
    'pnlDetails
    '
    Me.pnlDetails.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlDetails.Location = New System.Drawing.Point(388, 0)
    Me.pnlDetails.Name = "pnlDetails"
    Me.pnlDetails.Size = New System.Drawing.Size(624, 471)
    Me.pnlDetails.TabIndex = 2
    '
    'splMain
    '
    Me.splMain.Location = New System.Drawing.Point(385, 0)
    Me.splMain.Name = "splMain"
    Me.splMain.Size = New System.Drawing.Size(3, 471)
    Me.splMain.TabIndex = 1
    Me.splMain.TabStop = False
    '
    'pnlCasePartyType
    '
    Me.pnlCasePartyType.Dock = System.Windows.Forms.DockStyle.Left
    Me.pnlCasePartyType.Location = New System.Drawing.Point(0, 0)
    Me.pnlCasePartyType.Name = "pnlCasePartyType"
    Me.pnlCasePartyType.Size = New System.Drawing.Size(385, 471)
    Me.pnlCasePartyType.TabIndex = 0
    '
    'utmMain
    '
    Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.utmMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddParty, Me.ManagePartyAlert, Me.DeleteParty, Me.JudgeHistory, Me.AdditionalAttributes, Me.btnImportMailList})
    Me.utmMain.Location = New System.Drawing.Point(0, 0)
    Me.utmMain.Name = "utmMain"
    Me.utmMain.Size = New System.Drawing.Size(1012, 25)
    Me.utmMain.TabIndex = 1
    Me.utmMain.Text = "ToolStrip1"
    '
    'AddParty
    '
    Me.AddParty.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
    Me.AddParty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.AddParty.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.AddParty.Name = "AddParty"
    Me.AddParty.Size = New System.Drawing.Size(72, 22)
    Me.AddParty.Text = "Add Party"
    '
    'ManagePartyAlert
    '
    Me.ManagePartyAlert.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.ManagePartyAlert.Image = My.Resources.Resources.CaseAlerts2_16
    Me.ManagePartyAlert.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ManagePartyAlert.Name = "ManagePartyAlert"
    Me.ManagePartyAlert.Size = New System.Drawing.Size(82, 22)
    Me.ManagePartyAlert.Text = "Party Alert"
    '
    'DeleteParty
    '
    Me.DeleteParty.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.DeleteParty.Image = My.Resources.Resources.delete_party_16
    Me.DeleteParty.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.DeleteParty.Name = "DeleteParty"
    Me.DeleteParty.Size = New System.Drawing.Size(23, 22)
    Me.DeleteParty.Text = "Delete Party"
    '
    'JudgeHistory
    '
    Me.JudgeHistory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.JudgeHistory.Image = My.Resources.Resources.History_16
    Me.JudgeHistory.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.JudgeHistory.Name = "JudgeHistory"
    Me.JudgeHistory.Size = New System.Drawing.Size(99, 22)
    Me.JudgeHistory.Text = "Judge History"
    '
    'AdditionalAttributes
    '
    Me.AdditionalAttributes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.AdditionalAttributes.Image = My.Resources.Resources.edit_party_16
    Me.AdditionalAttributes.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.AdditionalAttributes.Name = "AdditionalAttributes"
    Me.AdditionalAttributes.Size = New System.Drawing.Size(137, 22)
    Me.AdditionalAttributes.Text = "Additional Attributes"
    '
    'btnImportMailList
    '
    Me.btnImportMailList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
    Me.btnImportMailList.Image = My.Resources.Resources.party_witness_32
    Me.btnImportMailList.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnImportMailList.Name = "btnImportMailList"
    Me.btnImportMailList.Size = New System.Drawing.Size(110, 22)
    Me.btnImportMailList.Text = "Import Mail List"
    '
    'ucCaseParties2
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoScroll = True
    Me.AutoScrollMargin = New System.Drawing.Size(10, 0)
    Me.AutoScrollMinSize = New System.Drawing.Size(0, 400)
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.Controls.Add(Me.pnlMain)
    Me.Controls.Add(Me.utmMain)
    Me.Name = "ucCaseParties2"
    Me.Size = New System.Drawing.Size(1012, 496)
    Me.pnlMain.ResumeLayout(False)
    Me.utmMain.ResumeLayout(False)
    Me.utmMain.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents pnlMain As System.Windows.Forms.Panel
  Friend WithEvents pnlCasePartyType As System.Windows.Forms.Panel
  Friend WithEvents pnlDetails As System.Windows.Forms.Panel
  Friend WithEvents splMain As System.Windows.Forms.Splitter
  Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
  Friend WithEvents AddParty As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents ManagePartyAlert As System.Windows.Forms.ToolStripButton
  Friend WithEvents DeleteParty As System.Windows.Forms.ToolStripButton
  Friend WithEvents JudgeHistory As System.Windows.Forms.ToolStripButton
  Friend WithEvents AdditionalAttributes As System.Windows.Forms.ToolStripButton
  Friend WithEvents btnImportMailList As System.Windows.Forms.ToolStripButton
End Class
