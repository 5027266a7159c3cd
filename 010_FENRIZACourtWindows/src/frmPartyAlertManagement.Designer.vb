<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartyAlertManagement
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
        Me.PartyAlertLookupsComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LookupDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ButtonsPanel = New System.Windows.Forms.Panel()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.PartiesListView = New System.Windows.Forms.ListView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonsPanel.SuspendLayout()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PartyAlertLookupsComboBox
        '
        Me.PartyAlertLookupsComboBox.DisplayMember = "Code"
        Me.PartyAlertLookupsComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartyAlertLookupsComboBox.FormattingEnabled = True
        Me.PartyAlertLookupsComboBox.Location = New System.Drawing.Point(95, 13)
        Me.PartyAlertLookupsComboBox.Margin = New System.Windows.Forms.Padding(3, 13, 3, 3)
        Me.PartyAlertLookupsComboBox.Name = "PartyAlertLookupsComboBox"
        Me.PartyAlertLookupsComboBox.Size = New System.Drawing.Size(88, 21)
        Me.PartyAlertLookupsComboBox.TabIndex = 0
        Me.PartyAlertLookupsComboBox.ValueMember = "Code"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 48)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Party Alert Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LookupDescriptionTextBox
        '
        Me.LookupDescriptionTextBox.AcceptsReturn = True
        Me.LookupDescriptionTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LookupDescriptionTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LookupDescriptionTextBox.Location = New System.Drawing.Point(0, 61)
        Me.LookupDescriptionTextBox.Multiline = True
        Me.LookupDescriptionTextBox.Name = "LookupDescriptionTextBox"
        Me.LookupDescriptionTextBox.ReadOnly = True
        Me.LookupDescriptionTextBox.Size = New System.Drawing.Size(266, 101)
        Me.LookupDescriptionTextBox.TabIndex = 2
        '
        'ButtonsPanel
        '
        Me.ButtonsPanel.BackColor = System.Drawing.Color.Transparent
        Me.ButtonsPanel.Controls.Add(Me.DeleteButton)
        Me.ButtonsPanel.Controls.Add(Me.AddButton)
        Me.ButtonsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsPanel.Location = New System.Drawing.Point(189, 3)
        Me.ButtonsPanel.Name = "ButtonsPanel"
        Me.ButtonsPanel.Size = New System.Drawing.Size(74, 42)
        Me.ButtonsPanel.TabIndex = 3
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.BackgroundImage = Global.FENRIZA.Court.Windows.My.Resources.Resources.Delete_32
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DeleteButton.Location = New System.Drawing.Point(3, 3)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(35, 33)
        Me.DeleteButton.TabIndex = 1
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddButton.BackgroundImage = Global.FENRIZA.Court.Windows.My.Resources.Resources.Add_32
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.AddButton.Location = New System.Drawing.Point(36, 3)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(35, 33)
        Me.AddButton.TabIndex = 0
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.PartiesListView)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.LookupDescriptionTextBox)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.MainSplitContainer.Size = New System.Drawing.Size(399, 166)
        Me.MainSplitContainer.SplitterDistance = 125
        Me.MainSplitContainer.TabIndex = 4
        '
        'PartiesListView
        '
        Me.PartiesListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartiesListView.Location = New System.Drawing.Point(0, 0)
        Me.PartiesListView.MultiSelect = False
        Me.PartiesListView.Name = "PartiesListView"
        Me.PartiesListView.Size = New System.Drawing.Size(121, 162)
        Me.PartiesListView.TabIndex = 0
        Me.PartiesListView.UseCompatibleStateImageBehavior = False
        Me.PartiesListView.View = System.Windows.Forms.View.List
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonsPanel, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PartyAlertLookupsComboBox, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(266, 61)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Description:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPartyAlertManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(399, 166)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MinimumSize = New System.Drawing.Size(415, 200)
        Me.Name = "frmPartyAlertManagement"
        Me.Text = "Party Alert Management"
        Me.ButtonsPanel.ResumeLayout(False)
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.PerformLayout()
        Me.MainSplitContainer.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PartyAlertLookupsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LookupDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ButtonsPanel As System.Windows.Forms.Panel
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents MainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PartiesListView As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
