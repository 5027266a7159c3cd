<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWordEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWordEditor))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PromptComboBox = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GeneratedTextBox = New System.Windows.Forms.TextBox()
        Me.MultiButton = New System.Windows.Forms.Button()
        Me.SingleButton = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DocketCode = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ActionComboBox = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PromptListBox = New System.Windows.Forms.CheckedListBox()
        Me.CaseEventCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.TextControl1 = New TXTextControl.TextControl()
        Me.Ribbon1 = New TXTextControl.Windows.Forms.Ribbon.Ribbon()
        Me.LoadButton = New TXTextControl.Windows.Forms.Ribbon.RibbonButton()
        Me.OpenButton = New TXTextControl.Windows.Forms.Ribbon.RibbonButton()
        Me.ContextualTabGroup1 = New TXTextControl.Windows.Forms.Ribbon.ContextualTabGroup()
        Me.RibbonTableLayoutTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonTableLayoutTab()
        Me.RibbonFormattingTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonFormattingTab()
        Me.RibbonInsertTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonInsertTab()
        Me.RibbonPageLayoutTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonPageLayoutTab()
        Me.RibbonViewTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonViewTab()
        Me.RibbonProofingTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonProofingTab()
        Me.RibbonReportingTab1 = New TXTextControl.Windows.Forms.Ribbon.RibbonReportingTab()
        Me.StatusBar1 = New TXTextControl.StatusBar()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Ribbon1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 118)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(281, 558)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.PromptComboBox)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.GeneratedTextBox)
        Me.Panel3.Controls.Add(Me.MultiButton)
        Me.Panel3.Controls.Add(Me.SingleButton)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 294)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(281, 264)
        Me.Panel3.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AllowDrop = True
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 232)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(169, 15)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "{LoggedInUserSignature}"
        '
        'Label11
        '
        Me.Label11.AllowDrop = True
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 15)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "{SignatureDate}"
        '
        'Label10
        '
        Me.Label10.AllowDrop = True
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 182)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 15)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "{Signature}"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(97, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Special Fields"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(28, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Prompt"
        '
        'PromptComboBox
        '
        Me.PromptComboBox.FormattingEnabled = True
        Me.PromptComboBox.Location = New System.Drawing.Point(79, 5)
        Me.PromptComboBox.Name = "PromptComboBox"
        Me.PromptComboBox.Size = New System.Drawing.Size(195, 21)
        Me.PromptComboBox.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(90, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Generated Drag"
        '
        'GeneratedTextBox
        '
        Me.GeneratedTextBox.AllowDrop = True
        Me.GeneratedTextBox.Location = New System.Drawing.Point(6, 93)
        Me.GeneratedTextBox.Multiline = True
        Me.GeneratedTextBox.Name = "GeneratedTextBox"
        Me.GeneratedTextBox.Size = New System.Drawing.Size(268, 55)
        Me.GeneratedTextBox.TabIndex = 2
        '
        'MultiButton
        '
        Me.MultiButton.Location = New System.Drawing.Point(150, 44)
        Me.MultiButton.Name = "MultiButton"
        Me.MultiButton.Size = New System.Drawing.Size(99, 23)
        Me.MultiButton.TabIndex = 1
        Me.MultiButton.Text = "Multi Value"
        Me.MultiButton.UseVisualStyleBackColor = True
        '
        'SingleButton
        '
        Me.SingleButton.Location = New System.Drawing.Point(31, 44)
        Me.SingleButton.Name = "SingleButton"
        Me.SingleButton.Size = New System.Drawing.Size(96, 23)
        Me.SingleButton.TabIndex = 0
        Me.SingleButton.Text = "Single Value"
        Me.SingleButton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.SaveButton)
        Me.Panel2.Controls.Add(Me.DocketCode)
        Me.Panel2.Controls.Add(Me.TypeComboBox)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.ActionComboBox)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.PromptListBox)
        Me.Panel2.Controls.Add(Me.CaseEventCheckBox)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.DescriptionTextBox)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TitleTextBox)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(281, 294)
        Me.Panel2.TabIndex = 0
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(112, 255)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 22
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'DocketCode
        '
        Me.DocketCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DocketCode.FilterLookupWindow = False
        Me.DocketCode.Location = New System.Drawing.Point(79, 59)
        Me.DocketCode.LookupFieldDefault = Nothing
        Me.DocketCode.Name = "DocketCode"
        Me.DocketCode.FENRIZADisplayClassObject = Nothing
        Me.DocketCode.FENRIZAFilter.Field = Nothing
        Me.DocketCode.FENRIZAFilter.Value = Nothing
        Me.DocketCode.FENRIZALookupValueField = ""
        Me.DocketCode.FENRIZASelectedObject = Nothing
        Me.DocketCode.FENRIZAValueFieldName = Nothing
        Me.DocketCode.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.DocketCode.Size = New System.Drawing.Size(170, 20)
        Me.DocketCode.TabIndex = 21
        Me.DocketCode.Value = ""
        '
        'TypeComboBox
        '
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Location = New System.Drawing.Point(79, 85)
        Me.TypeComboBox.Name = "TypeComboBox"
        Me.TypeComboBox.Size = New System.Drawing.Size(195, 21)
        Me.TypeComboBox.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Prompts"
        '
        'ActionComboBox
        '
        Me.ActionComboBox.FormattingEnabled = True
        Me.ActionComboBox.Location = New System.Drawing.Point(79, 111)
        Me.ActionComboBox.Name = "ActionComboBox"
        Me.ActionComboBox.Size = New System.Drawing.Size(195, 21)
        Me.ActionComboBox.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Action"
        '
        'PromptListBox
        '
        Me.PromptListBox.FormattingEnabled = True
        Me.PromptListBox.Location = New System.Drawing.Point(79, 166)
        Me.PromptListBox.Name = "PromptListBox"
        Me.PromptListBox.Size = New System.Drawing.Size(195, 79)
        Me.PromptListBox.TabIndex = 16
        '
        'CaseEventCheckBox
        '
        Me.CaseEventCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.CaseEventCheckBox.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CaseEventCheckBox.Location = New System.Drawing.Point(12, 128)
        Me.CaseEventCheckBox.Name = "CaseEventCheckBox"
        Me.CaseEventCheckBox.Size = New System.Drawing.Size(82, 42)
        Me.CaseEventCheckBox.TabIndex = 14
        Me.CaseEventCheckBox.Text = "Case Event Prompt"
        Me.CaseEventCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CaseEventCheckBox.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Docket Code"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Description"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(79, 33)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(195, 20)
        Me.DescriptionTextBox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(46, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Title"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(79, 7)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(195, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'TextControl1
        '
        Me.TextControl1.AllowDrop = True
        Me.TextControl1.DisplayColors.DesktopColor = System.Drawing.Color.AliceBlue
        Me.TextControl1.DisplayColors.LightShadowColor = System.Drawing.Color.AliceBlue
        Me.TextControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextControl1.DocumentTargetMarkers = True
        Me.TextControl1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TextControl1.Location = New System.Drawing.Point(281, 118)
        Me.TextControl1.Name = "TextControl1"
        Me.TextControl1.Ribbon = Me.Ribbon1
        Me.TextControl1.Size = New System.Drawing.Size(907, 558)
        Me.TextControl1.StatusBar = Me.StatusBar1
        Me.TextControl1.TabIndex = 2
        '
        'Ribbon1
        '
        Me.Ribbon1.ApplicationMenuItems.AddRange(New System.Windows.Forms.Control() {Me.LoadButton, Me.OpenButton})
        Me.Ribbon1.ContextualTabGroups.Add(Me.ContextualTabGroup1)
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
        Me.Ribbon1.SelectedIndex = 1
        Me.Ribbon1.Size = New System.Drawing.Size(1188, 118)
        Me.Ribbon1.TabIndex = 4
        Me.Ribbon1.Text = "Ribbon1"
        '
        'LoadButton
        '
        Me.LoadButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.LoadButton.KeyTip = ""
        Me.LoadButton.Location = New System.Drawing.Point(0, 0)
        Me.LoadButton.Name = "LoadButton"
        Me.LoadButton.Size = New System.Drawing.Size(192, 38)
        Me.LoadButton.TabIndex = 0
        Me.LoadButton.Text = "Load"
        Me.LoadButton.ToolTip.Description = "Load External Document"
        '
        'OpenButton
        '
        Me.OpenButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.OpenButton.KeyTip = ""
        Me.OpenButton.Location = New System.Drawing.Point(0, 38)
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(192, 38)
        Me.OpenButton.TabIndex = 0
        Me.OpenButton.Text = "Open"
        Me.OpenButton.ToolTip.Description = "Open In Word"
        '
        'ContextualTabGroup1
        '
        Me.ContextualTabGroup1.BackColor = System.Drawing.Color.LightGray
        Me.ContextualTabGroup1.ContextualTabs.Add(Me.RibbonTableLayoutTab1)
        Me.ContextualTabGroup1.Header = "Table"
        Me.ContextualTabGroup1.Name = "ContextualTabGroup1"
        '
        'RibbonTableLayoutTab1
        '
        Me.RibbonTableLayoutTab1.KeyTip = "T"
        Me.RibbonTableLayoutTab1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonTableLayoutTab1.Name = "RibbonTableLayoutTab1"
        Me.RibbonTableLayoutTab1.Size = New System.Drawing.Size(200, 40)
        Me.RibbonTableLayoutTab1.TabIndex = 0
        '
        'RibbonFormattingTab1
        '
        Me.RibbonFormattingTab1.Location = New System.Drawing.Point(4, 24)
        Me.RibbonFormattingTab1.Name = "RibbonFormattingTab1"
        Me.RibbonFormattingTab1.Size = New System.Drawing.Size(1180, 90)
        Me.RibbonFormattingTab1.TabIndex = 1
        '
        'RibbonInsertTab1
        '
        Me.RibbonInsertTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonInsertTab1.Name = "RibbonInsertTab1"
        Me.RibbonInsertTab1.Size = New System.Drawing.Size(1180, 89)
        Me.RibbonInsertTab1.TabIndex = 2
        '
        'RibbonPageLayoutTab1
        '
        Me.RibbonPageLayoutTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonPageLayoutTab1.Name = "RibbonPageLayoutTab1"
        Me.RibbonPageLayoutTab1.Size = New System.Drawing.Size(1180, 89)
        Me.RibbonPageLayoutTab1.TabIndex = 3
        '
        'RibbonViewTab1
        '
        Me.RibbonViewTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonViewTab1.Name = "RibbonViewTab1"
        Me.RibbonViewTab1.Size = New System.Drawing.Size(1180, 89)
        Me.RibbonViewTab1.TabIndex = 4
        '
        'RibbonProofingTab1
        '
        Me.RibbonProofingTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonProofingTab1.Name = "RibbonProofingTab1"
        Me.RibbonProofingTab1.Size = New System.Drawing.Size(1180, 89)
        Me.RibbonProofingTab1.TabIndex = 5
        '
        'RibbonReportingTab1
        '
        Me.RibbonReportingTab1.KeyTip = "R"
        Me.RibbonReportingTab1.Location = New System.Drawing.Point(4, 25)
        Me.RibbonReportingTab1.Name = "RibbonReportingTab1"
        Me.RibbonReportingTab1.Size = New System.Drawing.Size(1180, 89)
        Me.RibbonReportingTab1.TabIndex = 6
        '
        'StatusBar1
        '
        Me.StatusBar1.BackColor = System.Drawing.Color.AliceBlue
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Location = New System.Drawing.Point(0, 676)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(1188, 22)
        Me.StatusBar1.TabIndex = 3
        '
        'frmWordEditor
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1188, 698)
        Me.Controls.Add(Me.TextControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Ribbon1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWordEditor"
        Me.Text = "Editor -"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Ribbon1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextControl1 As TXTextControl.TextControl
    Friend WithEvents Ribbon1 As TXTextControl.Windows.Forms.Ribbon.Ribbon
    Friend WithEvents ContextualTabGroup1 As TXTextControl.Windows.Forms.Ribbon.ContextualTabGroup
    Friend WithEvents RibbonTableLayoutTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonTableLayoutTab
    Friend WithEvents RibbonFormattingTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonFormattingTab
    Friend WithEvents RibbonInsertTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonInsertTab
    Friend WithEvents RibbonPageLayoutTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonPageLayoutTab
    Friend WithEvents RibbonViewTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonViewTab
    Friend WithEvents RibbonProofingTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonProofingTab
    Friend WithEvents StatusBar1 As TXTextControl.StatusBar
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CaseEventCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ActionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PromptListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DocketCode As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents MultiButton As System.Windows.Forms.Button
    Friend WithEvents SingleButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GeneratedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PromptComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RibbonReportingTab1 As TXTextControl.Windows.Forms.Ribbon.RibbonReportingTab
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LoadButton As TXTextControl.Windows.Forms.Ribbon.RibbonButton
    Friend WithEvents OpenButton As TXTextControl.Windows.Forms.Ribbon.RibbonButton
End Class
