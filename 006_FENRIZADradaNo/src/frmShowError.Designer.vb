<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowError
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowError))
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.grpDetails = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.txtFullInfo = New System.Windows.Forms.TextBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlRed = New System.Windows.Forms.Panel()
        Me.lnkEMailSupport = New System.Windows.Forms.LinkLabel()
        Me.llbShowDetails = New System.Windows.Forms.LinkLabel()
        CType(Me.grpDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDetails.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlRed.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(290, 101)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Ok"
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy.Location = New System.Drawing.Point(371, 101)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(112, 23)
        Me.cmdCopy.TabIndex = 2
        Me.cmdCopy.Text = "&Copy to Clipboard"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'grpDetails
        '
        Me.grpDetails.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.grpDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDetails.ExpandedSize = New System.Drawing.Size(447, 21)
        Me.grpDetails.Location = New System.Drawing.Point(0, 131)
        Me.grpDetails.Name = "grpDetails"
        Me.grpDetails.Size = New System.Drawing.Size(490, 1)
        Me.grpDetails.TabIndex = 3
        Me.grpDetails.Text = "Error &Details"
        Me.grpDetails.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtFullInfo)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 20)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(484, 0)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'txtFullInfo
        '
        Me.txtFullInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFullInfo.Location = New System.Drawing.Point(0, 0)
        Me.txtFullInfo.Multiline = True
        Me.txtFullInfo.Name = "txtFullInfo"
        Me.txtFullInfo.ReadOnly = True
        Me.txtFullInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFullInfo.Size = New System.Drawing.Size(484, 0)
        Me.txtFullInfo.TabIndex = 7
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMessage.Location = New System.Drawing.Point(6, 6)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.Size = New System.Drawing.Size(385, 79)
        Me.txtMessage.TabIndex = 4
        Me.txtMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Transparent
        Me.pnlTop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlTop.Controls.Add(Me.pnlRed)
        Me.pnlTop.Controls.Add(Me.lnkEMailSupport)
        Me.pnlTop.Controls.Add(Me.llbShowDetails)
        Me.pnlTop.Controls.Add(Me.cmdCopy)
        Me.pnlTop.Controls.Add(Me.Cancel_Button)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(490, 131)
        Me.pnlTop.TabIndex = 5
        '
        'pnlRed
        '
        Me.pnlRed.BackColor = System.Drawing.Color.Transparent
        Me.pnlRed.Controls.Add(Me.txtMessage)
        Me.pnlRed.Location = New System.Drawing.Point(88, 3)
        Me.pnlRed.Name = "pnlRed"
        Me.pnlRed.Size = New System.Drawing.Size(397, 91)
        Me.pnlRed.TabIndex = 7
        '
        'lnkEMailSupport
        '
        Me.lnkEMailSupport.Location = New System.Drawing.Point(146, 105)
        Me.lnkEMailSupport.Name = "lnkEMailSupport"
        Me.lnkEMailSupport.Size = New System.Drawing.Size(126, 18)
        Me.lnkEMailSupport.TabIndex = 6
        Me.lnkEMailSupport.TabStop = True
        Me.lnkEMailSupport.Text = "Email Error to FENRIZA"
        Me.lnkEMailSupport.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'llbShowDetails
        '
        Me.llbShowDetails.Location = New System.Drawing.Point(12, 105)
        Me.llbShowDetails.Name = "llbShowDetails"
        Me.llbShowDetails.Size = New System.Drawing.Size(100, 13)
        Me.llbShowDetails.TabIndex = 5
        Me.llbShowDetails.TabStop = True
        Me.llbShowDetails.Text = "Show Details"
        Me.llbShowDetails.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmShowError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.errorwindow1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(490, 132)
        Me.Controls.Add(Me.grpDetails)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 164)
        Me.Name = "frmShowError"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Error Information"
        Me.TopMost = True
        CType(Me.grpDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDetails.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlRed.ResumeLayout(False)
        Me.pnlRed.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents grpDetails As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtFullInfo As System.Windows.Forms.TextBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents llbShowDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEMailSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlRed As System.Windows.Forms.Panel

#End Region
End Class
