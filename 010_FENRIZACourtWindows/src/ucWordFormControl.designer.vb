<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucWordFormControl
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.NextResult = New System.Windows.Forms.Button()
        Me.PreviousResult = New System.Windows.Forms.Button()
        Me.CloseSearch = New System.Windows.Forms.Button()
        Me.SearchText = New System.Windows.Forms.TextBox()
        Me.TextControl1 = New TXTextControl.TextControl()
        Me.Ribbon1 = New TXTextControl.Windows.Forms.Ribbon.Ribbon()
        Me.RibbonFormattingTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonFormattingTab()
        Me.RibbonInsertTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonInsertTab()
        Me.RibbonPageLayoutTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonPageLayoutTab()
        Me.RibbonViewTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonViewTab()
        Me.RibbonProofingTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonProofingTab()
        Me.RibbonReportingTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonReportingTab()
        Me.StatusBar1 = New TXTextControl.StatusBar()
        Me.Panel1.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.Ribbon1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.SearchPanel)
        Me.Panel1.Controls.Add(Me.TextControl1)
        Me.Panel1.Controls.Add(Me.StatusBar1)
        Me.Panel1.Controls.Add(Me.Ribbon1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(893, 813)
        Me.Panel1.TabIndex = 6
        '
        'SearchPanel
        '
        Me.SearchPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchPanel.BackColor = System.Drawing.Color.AliceBlue
        Me.SearchPanel.Controls.Add(Me.SearchLabel)
        Me.SearchPanel.Controls.Add(Me.NextResult)
        Me.SearchPanel.Controls.Add(Me.PreviousResult)
        Me.SearchPanel.Controls.Add(Me.CloseSearch)
        Me.SearchPanel.Controls.Add(Me.SearchText)
        Me.SearchPanel.Location = New System.Drawing.Point(576, 741)
        Me.SearchPanel.Name = "SearchPanel"
        Me.SearchPanel.Size = New System.Drawing.Size(300, 32)
        Me.SearchPanel.TabIndex = 5
        Me.SearchPanel.Visible = False
        '
        'SearchLabel
        '
        Me.SearchLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SearchLabel.BackColor = System.Drawing.Color.White
        Me.SearchLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchLabel.Location = New System.Drawing.Point(139, 8)
        Me.SearchLabel.Name = "SearchLabel"
        Me.SearchLabel.Size = New System.Drawing.Size(60, 17)
        Me.SearchLabel.TabIndex = 9
        Me.SearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NextResult
        '
        Me.NextResult.BackColor = System.Drawing.Color.Transparent
        Me.NextResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NextResult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NextResult.Image = My.Resources.Resources.ArrowDown_16
        Me.NextResult.Location = New System.Drawing.Point(237, 4)
        Me.NextResult.Name = "NextResult"
        Me.NextResult.Size = New System.Drawing.Size(25, 25)
        Me.NextResult.TabIndex = 8
        Me.NextResult.TabStop = False
        Me.NextResult.UseVisualStyleBackColor = False
        '
        'PreviousResult
        '
        Me.PreviousResult.BackColor = System.Drawing.Color.Transparent
        Me.PreviousResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PreviousResult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PreviousResult.Image = My.Resources.Resources.ArrowUp_16
        Me.PreviousResult.Location = New System.Drawing.Point(206, 4)
        Me.PreviousResult.Name = "PreviousResult"
        Me.PreviousResult.Size = New System.Drawing.Size(25, 25)
        Me.PreviousResult.TabIndex = 7
        Me.PreviousResult.TabStop = False
        Me.PreviousResult.UseVisualStyleBackColor = False
        '
        'CloseSearch
        '
        Me.CloseSearch.BackColor = System.Drawing.Color.Transparent
        Me.CloseSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CloseSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseSearch.Image = My.Resources.Resources.Delete_16
        Me.CloseSearch.Location = New System.Drawing.Point(268, 4)
        Me.CloseSearch.Name = "CloseSearch"
        Me.CloseSearch.Size = New System.Drawing.Size(25, 25)
        Me.CloseSearch.TabIndex = 6
        Me.CloseSearch.TabStop = False
        Me.CloseSearch.UseVisualStyleBackColor = False
        '
        'SearchText
        '
        Me.SearchText.AcceptsReturn = True
        Me.SearchText.CausesValidation = False
        Me.SearchText.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchText.Location = New System.Drawing.Point(3, 4)
        Me.SearchText.Name = "SearchText"
        Me.SearchText.Size = New System.Drawing.Size(197, 24)
        Me.SearchText.TabIndex = 4
        Me.SearchText.TabStop = False
        '
        'TextControl1
        '
        Me.TextControl1.DisplayColors.DesktopColor = System.Drawing.Color.AliceBlue
        Me.TextControl1.DisplayColors.LightShadowColor = System.Drawing.Color.AliceBlue
        Me.TextControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextControl1.DocumentTargetMarkers = True
        Me.TextControl1.EditMode = TXTextControl.EditMode.ReadOnly
        Me.TextControl1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextControl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextControl1.Location = New System.Drawing.Point(0, 124)
        Me.TextControl1.Name = "TextControl1"
        Me.TextControl1.Ribbon = Me.Ribbon1
        Me.TextControl1.Size = New System.Drawing.Size(893, 667)
        Me.TextControl1.StatusBar = Me.StatusBar1
        Me.TextControl1.TabIndex = 1
        '
        'Ribbon1
        '
        Me.Ribbon1.Controls.Add(Me.RibbonFormattingTab1)
        Me.Ribbon1.Controls.Add(Me.RibbonInsertTab1)
        Me.Ribbon1.Controls.Add(Me.RibbonPageLayoutTab1)
        Me.Ribbon1.Controls.Add(Me.RibbonViewTab1)
        Me.Ribbon1.Controls.Add(Me.RibbonProofingTab1)
        Me.Ribbon1.Controls.Add(Me.RibbonReportingTab1)
        Me.Ribbon1.DisplayColors.TabColor = System.Drawing.Color.AliceBlue
        Me.Ribbon1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Ribbon1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Ribbon1.HotTrack = True
        Me.Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon1.Name = "Ribbon1"
        Me.Ribbon1.ReadOnly = False
        Me.Ribbon1.SelectedIndex = 6
        Me.Ribbon1.Size = New System.Drawing.Size(893, 124)
        Me.Ribbon1.TabIndex = 3
        Me.Ribbon1.Text = "Ribbon1"
        Me.Ribbon1.Visible = False
        '
        'RibbonFormattingTab1
        '
        Me.RibbonFormattingTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonFormattingTab1.Name = "RibbonFormattingTab1"
        Me.RibbonFormattingTab1.Size = New System.Drawing.Size(885, 95)
        Me.RibbonFormattingTab1.TabIndex = 1
        '
        'RibbonInsertTab1
        '
        Me.RibbonInsertTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonInsertTab1.Name = "RibbonInsertTab1"
        Me.RibbonInsertTab1.Size = New System.Drawing.Size(885, 95)
        Me.RibbonInsertTab1.TabIndex = 2
        '
        'RibbonPageLayoutTab1
        '
        Me.RibbonPageLayoutTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonPageLayoutTab1.Name = "RibbonPageLayoutTab1"
        Me.RibbonPageLayoutTab1.Size = New System.Drawing.Size(885, 95)
        Me.RibbonPageLayoutTab1.TabIndex = 3
        '
        'RibbonViewTab1
        '
        Me.RibbonViewTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonViewTab1.Name = "RibbonViewTab1"
        Me.RibbonViewTab1.Size = New System.Drawing.Size(885, 95)
        Me.RibbonViewTab1.TabIndex = 4
        '
        'RibbonProofingTab1
        '
        Me.RibbonProofingTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonProofingTab1.Name = "RibbonProofingTab1"
        Me.RibbonProofingTab1.Size = New System.Drawing.Size(885, 95)
        Me.RibbonProofingTab1.TabIndex = 5
        '
        'RibbonReportingTab1
        '
        Me.RibbonReportingTab1.KeyTip = "R"
        Me.RibbonReportingTab1.Location = New System.Drawing.Point(4, 24)
        Me.RibbonReportingTab1.Name = "RibbonReportingTab1"
        Me.RibbonReportingTab1.Size = New System.Drawing.Size(885, 96)
        Me.RibbonReportingTab1.TabIndex = 6
        '
        'StatusBar1
        '
        Me.StatusBar1.BackColor = System.Drawing.Color.AliceBlue
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Location = New System.Drawing.Point(0, 791)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(893, 22)
        Me.StatusBar1.TabIndex = 2
        '
        'ucWordFormControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ucWordFormControl"
        Me.Size = New System.Drawing.Size(893, 813)
        Me.Panel1.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        Me.SearchPanel.PerformLayout()
        Me.Ribbon1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextControl1 As TXTextControl.TextControl
    Friend WithEvents Ribbon1 As TXTextControl.Windows.Forms.Ribbon.Ribbon
    Friend WithEvents RibbonFormattingTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonFormattingTab
    Friend WithEvents RibbonInsertTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonInsertTab
    Friend WithEvents RibbonPageLayoutTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonPageLayoutTab
    Friend WithEvents RibbonViewTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonViewTab
    Friend WithEvents RibbonProofingTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonProofingTab
    Friend WithEvents RibbonReportingTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonReportingTab
    Friend WithEvents StatusBar1 As TXTextControl.StatusBar
    Friend WithEvents SearchPanel As System.Windows.Forms.Panel
    Friend WithEvents NextResult As System.Windows.Forms.Button
    Friend WithEvents PreviousResult As System.Windows.Forms.Button
    Friend WithEvents CloseSearch As System.Windows.Forms.Button
    Friend WithEvents SearchText As System.Windows.Forms.TextBox
    Friend WithEvents SearchLabel As System.Windows.Forms.Label

End Class
