<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GridPagingTrackerControl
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
        Me.NextButton = New System.Windows.Forms.Button()
        Me.PrevButton = New System.Windows.Forms.Button()
        Me.FirstLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SecondLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ThirdLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.MiddleLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ThirdLastLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SecondLastLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.LastLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.MainTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ExactPageTextBox = New System.Windows.Forms.TextBox()
        Me.OfTotalPagesLabel = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.OfTotalItemsLabel = New System.Windows.Forms.Label()
        Me.PageDisplayComboBox = New System.Windows.Forms.ComboBox()
        Me.MainTableLayoutPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'NextButton
        '
        Me.NextButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.NextButton.Location = New System.Drawing.Point(695, 0)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(25, 30)
        Me.NextButton.TabIndex = 0
        Me.NextButton.Text = ">"
        Me.NextButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'PrevButton
        '
        Me.PrevButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.PrevButton.Location = New System.Drawing.Point(0, 0)
        Me.PrevButton.Name = "PrevButton"
        Me.PrevButton.Size = New System.Drawing.Size(25, 30)
        Me.PrevButton.TabIndex = 1
        Me.PrevButton.Text = "<"
        Me.PrevButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrevButton.UseVisualStyleBackColor = True
        '
        'FirstLinkLabel
        '
        Me.FirstLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FirstLinkLabel.AutoSize = True
        Me.FirstLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.FirstLinkLabel.LinkVisited = True
        Me.FirstLinkLabel.Location = New System.Drawing.Point(3, 8)
        Me.FirstLinkLabel.Name = "FirstLinkLabel"
        Me.FirstLinkLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstLinkLabel.Size = New System.Drawing.Size(26, 13)
        Me.FirstLinkLabel.TabIndex = 3
        Me.FirstLinkLabel.TabStop = True
        Me.FirstLinkLabel.Text = "First"
        Me.FirstLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SecondLinkLabel
        '
        Me.SecondLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SecondLinkLabel.AutoSize = True
        Me.SecondLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.SecondLinkLabel.Location = New System.Drawing.Point(35, 8)
        Me.SecondLinkLabel.Name = "SecondLinkLabel"
        Me.SecondLinkLabel.Size = New System.Drawing.Size(44, 13)
        Me.SecondLinkLabel.TabIndex = 4
        Me.SecondLinkLabel.TabStop = True
        Me.SecondLinkLabel.Text = "Second"
        Me.SecondLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThirdLinkLabel
        '
        Me.ThirdLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ThirdLinkLabel.AutoSize = True
        Me.ThirdLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.ThirdLinkLabel.Location = New System.Drawing.Point(85, 8)
        Me.ThirdLinkLabel.Name = "ThirdLinkLabel"
        Me.ThirdLinkLabel.Size = New System.Drawing.Size(31, 13)
        Me.ThirdLinkLabel.TabIndex = 5
        Me.ThirdLinkLabel.TabStop = True
        Me.ThirdLinkLabel.Text = "Third"
        Me.ThirdLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MiddleLinkLabel
        '
        Me.MiddleLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MiddleLinkLabel.AutoSize = True
        Me.MiddleLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.MiddleLinkLabel.Location = New System.Drawing.Point(122, 8)
        Me.MiddleLinkLabel.Name = "MiddleLinkLabel"
        Me.MiddleLinkLabel.Size = New System.Drawing.Size(38, 13)
        Me.MiddleLinkLabel.TabIndex = 6
        Me.MiddleLinkLabel.TabStop = True
        Me.MiddleLinkLabel.Text = "Middle"
        Me.MiddleLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThirdLastLinkLabel
        '
        Me.ThirdLastLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ThirdLastLinkLabel.AutoSize = True
        Me.ThirdLastLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.ThirdLastLinkLabel.Location = New System.Drawing.Point(166, 8)
        Me.ThirdLastLinkLabel.Name = "ThirdLastLinkLabel"
        Me.ThirdLastLinkLabel.Size = New System.Drawing.Size(51, 13)
        Me.ThirdLastLinkLabel.TabIndex = 7
        Me.ThirdLastLinkLabel.TabStop = True
        Me.ThirdLastLinkLabel.Text = "ThirdLast"
        Me.ThirdLastLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SecondLastLinkLabel
        '
        Me.SecondLastLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SecondLastLinkLabel.AutoSize = True
        Me.SecondLastLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.SecondLastLinkLabel.Location = New System.Drawing.Point(223, 8)
        Me.SecondLastLinkLabel.Name = "SecondLastLinkLabel"
        Me.SecondLastLinkLabel.Size = New System.Drawing.Size(64, 13)
        Me.SecondLastLinkLabel.TabIndex = 8
        Me.SecondLastLinkLabel.TabStop = True
        Me.SecondLastLinkLabel.Text = "SecondLast"
        Me.SecondLastLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LastLinkLabel
        '
        Me.LastLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LastLinkLabel.AutoSize = True
        Me.LastLinkLabel.LinkColor = System.Drawing.Color.Black
        Me.LastLinkLabel.Location = New System.Drawing.Point(293, 8)
        Me.LastLinkLabel.Name = "LastLinkLabel"
        Me.LastLinkLabel.Size = New System.Drawing.Size(27, 13)
        Me.LastLinkLabel.TabIndex = 9
        Me.LastLinkLabel.TabStop = True
        Me.LastLinkLabel.Text = "Last"
        Me.LastLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainTableLayoutPanel
        '
        Me.MainTableLayoutPanel.ColumnCount = 9
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MainTableLayoutPanel.Controls.Add(Me.LastLinkLabel, 6, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.SecondLastLinkLabel, 5, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.ThirdLastLinkLabel, 4, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.MiddleLinkLabel, 3, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.ThirdLinkLabel, 2, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.FirstLinkLabel, 0, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.SecondLinkLabel, 1, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.Panel1, 7, 0)
        Me.MainTableLayoutPanel.Controls.Add(Me.Panel2, 8, 0)
        Me.MainTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTableLayoutPanel.Location = New System.Drawing.Point(25, 0)
        Me.MainTableLayoutPanel.Name = "MainTableLayoutPanel"
        Me.MainTableLayoutPanel.RowCount = 1
        Me.MainTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTableLayoutPanel.Size = New System.Drawing.Size(670, 30)
        Me.MainTableLayoutPanel.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ExactPageTextBox)
        Me.Panel1.Controls.Add(Me.OfTotalPagesLabel)
        Me.Panel1.Location = New System.Drawing.Point(326, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 24)
        Me.Panel1.TabIndex = 11
        '
        'ExactPageTextBox
        '
        Me.ExactPageTextBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ExactPageTextBox.Location = New System.Drawing.Point(3, 2)
        Me.ExactPageTextBox.Name = "ExactPageTextBox"
        Me.ExactPageTextBox.Size = New System.Drawing.Size(55, 20)
        Me.ExactPageTextBox.TabIndex = 1
        '
        'OfTotalPagesLabel
        '
        Me.OfTotalPagesLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.OfTotalPagesLabel.AutoSize = True
        Me.OfTotalPagesLabel.Location = New System.Drawing.Point(64, 6)
        Me.OfTotalPagesLabel.Name = "OfTotalPagesLabel"
        Me.OfTotalPagesLabel.Size = New System.Drawing.Size(82, 13)
        Me.OfTotalPagesLabel.TabIndex = 0
        Me.OfTotalPagesLabel.Text = "of [Total Pages]"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.OfTotalItemsLabel)
        Me.Panel2.Controls.Add(Me.PageDisplayComboBox)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(532, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(135, 24)
        Me.Panel2.TabIndex = 12
        '
        'OfTotalItemsLabel
        '
        Me.OfTotalItemsLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OfTotalItemsLabel.AutoSize = True
        Me.OfTotalItemsLabel.Location = New System.Drawing.Point(58, 6)
        Me.OfTotalItemsLabel.Name = "OfTotalItemsLabel"
        Me.OfTotalItemsLabel.Size = New System.Drawing.Size(77, 13)
        Me.OfTotalItemsLabel.TabIndex = 12
        Me.OfTotalItemsLabel.Text = "of [Total Items]"
        '
        'PageDisplayComboBox
        '
        Me.PageDisplayComboBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PageDisplayComboBox.FormattingEnabled = True
        Me.PageDisplayComboBox.Items.AddRange(New Object() {"10", "20", "50", "100", "200", "300"})
        Me.PageDisplayComboBox.Location = New System.Drawing.Point(8, 2)
        Me.PageDisplayComboBox.Name = "PageDisplayComboBox"
        Me.PageDisplayComboBox.Size = New System.Drawing.Size(45, 21)
        Me.PageDisplayComboBox.TabIndex = 11
        '
        'GridPagingTrackerControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.MainTableLayoutPanel)
        Me.Controls.Add(Me.PrevButton)
        Me.Controls.Add(Me.NextButton)
        Me.MaximumSize = New System.Drawing.Size(0, 30)
        Me.MinimumSize = New System.Drawing.Size(720, 30)
        Me.Name = "GridPagingTrackerControl"
        Me.Size = New System.Drawing.Size(720, 30)
        Me.MainTableLayoutPanel.ResumeLayout(False)
        Me.MainTableLayoutPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents PrevButton As System.Windows.Forms.Button
    Friend WithEvents FirstLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents SecondLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ThirdLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents MiddleLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ThirdLastLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents SecondLastLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents LastLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents MainTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ExactPageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OfTotalPagesLabel As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents OfTotalItemsLabel As System.Windows.Forms.Label
    Friend WithEvents PageDisplayComboBox As System.Windows.Forms.ComboBox

End Class
