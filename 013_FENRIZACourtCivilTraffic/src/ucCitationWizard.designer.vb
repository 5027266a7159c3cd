<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCitationWizard
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()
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
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.tabParty = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabAdditionalParties = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabCharge = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabCitation = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabCaseInformation = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlCommands = New System.Windows.Forms.Panel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.utcWizard = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.tabParty.SuspendLayout()
        Me.pnlCommands.SuspendLayout()
        CType(Me.utcWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcWizard.SuspendLayout()
        Me.UltraTabSharedControlsPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabParty
        '
        Me.tabParty.Controls.Add(Me.pnlCommands)
        Me.tabParty.Location = New System.Drawing.Point(0, 0)
        Me.tabParty.Name = "tabParty"
        Me.tabParty.Size = New System.Drawing.Size(362, 566)
        '
        'tabAdditionalParties
        '
        Me.tabAdditionalParties.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabAdditionalParties.Name = "tabAdditionalParties"
        Me.tabAdditionalParties.Size = New System.Drawing.Size(362, 566)
        '
        'tabCharge
        '
        Me.tabCharge.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabCharge.Name = "tabCharge"
        Me.tabCharge.Size = New System.Drawing.Size(362, 566)
        '
        'tabCitation
        '
        Me.tabCitation.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabCitation.Name = "tabCitation"
        Me.tabCitation.Size = New System.Drawing.Size(362, 566)
        '
        'tabCaseInformation
        '
        Me.tabCaseInformation.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabCaseInformation.Name = "tabCaseInformation"
        Me.tabCaseInformation.Size = New System.Drawing.Size(362, 566)
        '
        'pnlCommands
        '
        Me.pnlCommands.Controls.Add(Me.btnNext)
        Me.pnlCommands.Controls.Add(Me.btnPrev)
        Me.pnlCommands.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlCommands.Location = New System.Drawing.Point(0, 536)
        Me.pnlCommands.Name = "pnlCommands"
        Me.pnlCommands.Size = New System.Drawing.Size(362, 30)
        Me.pnlCommands.TabIndex = 0
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.AutoSize = True
        Me.btnNext.Location = New System.Drawing.Point(282, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(77, 23)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrev.Location = New System.Drawing.Point(203, 4)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(75, 23)
        Me.btnPrev.TabIndex = 1
        Me.btnPrev.Text = "Previous"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'utcWizard
        '
        Me.utcWizard.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcWizard.Controls.Add(Me.tabParty)
        Me.utcWizard.Controls.Add(Me.tabCharge)
        Me.utcWizard.Controls.Add(Me.tabCitation)
        Me.utcWizard.Controls.Add(Me.tabCaseInformation)
        Me.utcWizard.Controls.Add(Me.tabAdditionalParties)
        Me.utcWizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcWizard.Location = New System.Drawing.Point(0, 0)
        Me.utcWizard.Name = "utcWizard"
        Me.utcWizard.SharedControls.AddRange(New System.Windows.Forms.Control() {Me.pnlCommands})
        Me.utcWizard.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcWizard.Size = New System.Drawing.Size(362, 566)
        Me.utcWizard.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.VisualStudio
        Me.utcWizard.TabIndex = 0
        UltraTab1.TabPage = Me.tabParty
        UltraTab1.Text = "Party"
        UltraTab2.TabPage = Me.tabCharge
        UltraTab2.Text = "Charge"
        UltraTab3.TabPage = Me.tabCitation
        UltraTab3.Text = "Citation"
        UltraTab4.Key = "4"
        UltraTab4.TabPage = Me.tabAdditionalParties
        UltraTab4.Text = "Additional Parties"
        UltraTab5.TabPage = Me.tabCaseInformation
        UltraTab5.Text = "tab1"
        Me.utcWizard.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.pnlCommands)
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(362, 566)
        '
        'ucCitationWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.utcWizard)
        Me.Name = "ucCitationWizard"
        Me.Size = New System.Drawing.Size(362, 566)
        Me.tabParty.ResumeLayout(False)
        Me.pnlCommands.ResumeLayout(False)
        Me.pnlCommands.PerformLayout()
        CType(Me.utcWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcWizard.ResumeLayout(False)
        Me.UltraTabSharedControlsPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents utcWizard As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents pnlCommands As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents tabParty As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabCharge As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabCitation As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabCaseInformation As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabAdditionalParties As Infragistics.Win.UltraWinTabControl.UltraTabPageControl

End Class
