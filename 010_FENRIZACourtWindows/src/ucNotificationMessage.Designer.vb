<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNotificationMessage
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
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.pnlMain = New System.Windows.Forms.Panel
    Me.pnlMessage = New System.Windows.Forms.Panel
    Me.lblMessage = New System.Windows.Forms.Label
    Me.pnlHeader = New System.Windows.Forms.Panel
    Me.lblCaseNumber = New System.Windows.Forms.LinkLabel
    Me.line = New System.Windows.Forms.Panel
    Me.lblSentDate = New System.Windows.Forms.Label
    Me.lblFromUser = New System.Windows.Forms.Label
    Me.lblFrom = New System.Windows.Forms.Label
    Me.lblMessageTitle = New System.Windows.Forms.Label
    Me.pnlMain.SuspendLayout()
    Me.pnlMessage.SuspendLayout()
    Me.pnlHeader.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlMain
    '
    Me.pnlMain.BackColor = System.Drawing.Color.White
    Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.pnlMain.Controls.Add(Me.pnlMessage)
    Me.pnlMain.Controls.Add(Me.pnlHeader)
    Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlMain.Location = New System.Drawing.Point(5, 5)
    Me.pnlMain.Name = "pnlMain"
    Me.pnlMain.Size = New System.Drawing.Size(415, 150)
    Me.pnlMain.TabIndex = 0
    '
    'pnlMessage
    '
    Me.pnlMessage.AutoScroll = True
    Me.pnlMessage.Controls.Add(Me.lblMessage)
    Me.pnlMessage.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlMessage.Location = New System.Drawing.Point(0, 45)
    Me.pnlMessage.Name = "pnlMessage"
    Me.pnlMessage.Size = New System.Drawing.Size(413, 103)
    Me.pnlMessage.TabIndex = 1
    '
    'lblMessage
    '
    Me.lblMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.lblMessage.Location = New System.Drawing.Point(6, 7)
    Me.lblMessage.Name = "lblMessage"
    Me.lblMessage.Size = New System.Drawing.Size(392, 86)
    Me.lblMessage.TabIndex = 0
    Me.lblMessage.Text = "Message Text"
    '
    'pnlHeader
    '
    Me.pnlHeader.Controls.Add(Me.lblCaseNumber)
    Me.pnlHeader.Controls.Add(Me.line)
    Me.pnlHeader.Controls.Add(Me.lblSentDate)
    Me.pnlHeader.Controls.Add(Me.lblFromUser)
    Me.pnlHeader.Controls.Add(Me.lblFrom)
    Me.pnlHeader.Controls.Add(Me.lblMessageTitle)
    Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
    Me.pnlHeader.Name = "pnlHeader"
    Me.pnlHeader.Size = New System.Drawing.Size(413, 45)
    Me.pnlHeader.TabIndex = 0
    '
    'lblCaseNumber
    '
    Me.lblCaseNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblCaseNumber.AutoSize = True
    Me.lblCaseNumber.Location = New System.Drawing.Point(319, 4)
    Me.lblCaseNumber.Name = "lblCaseNumber"
    Me.lblCaseNumber.Size = New System.Drawing.Size(89, 13)
    Me.lblCaseNumber.TabIndex = 4
    Me.lblCaseNumber.TabStop = True
    Me.lblCaseNumber.Text = "08010017MMMA"
    '
    'line
    '
    Me.line.BackColor = System.Drawing.Color.Black
    Me.line.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.line.Location = New System.Drawing.Point(0, 44)
    Me.line.Name = "line"
    Me.line.Size = New System.Drawing.Size(413, 1)
    Me.line.TabIndex = 0
    '
    'lblSentDate
    '
    Me.lblSentDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblSentDate.AutoSize = True
    Me.lblSentDate.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.lblSentDate.Location = New System.Drawing.Point(345, 22)
    Me.lblSentDate.Name = "lblSentDate"
    Me.lblSentDate.Size = New System.Drawing.Size(63, 13)
    Me.lblSentDate.TabIndex = 3
    Me.lblSentDate.Text = "02/13/2008"
    '
    'lblFromUser
    '
    Me.lblFromUser.AutoSize = True
    Me.lblFromUser.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.lblFromUser.Location = New System.Drawing.Point(51, 22)
    Me.lblFromUser.Name = "lblFromUser"
    Me.lblFromUser.Size = New System.Drawing.Size(108, 13)
    Me.lblFromUser.TabIndex = 2
    Me.lblFromUser.Text = "Sender Display Name"
    '
    'lblFrom
    '
    Me.lblFrom.AutoSize = True
    Me.lblFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
    Me.lblFrom.ForeColor = System.Drawing.Color.DarkGray
    Me.lblFrom.Location = New System.Drawing.Point(6, 22)
    Me.lblFrom.Name = "lblFrom"
    Me.lblFrom.Size = New System.Drawing.Size(39, 13)
    Me.lblFrom.TabIndex = 1
    Me.lblFrom.Text = "From:"
    '
    'lblMessageTitle
    '
    Me.lblMessageTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblMessageTitle.AutoEllipsis = True
    Me.lblMessageTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblMessageTitle.Location = New System.Drawing.Point(6, 4)
    Me.lblMessageTitle.Name = "lblMessageTitle"
    Me.lblMessageTitle.Size = New System.Drawing.Size(278, 13)
    Me.lblMessageTitle.TabIndex = 0
    Me.lblMessageTitle.Text = "Message Title"
    '
    'ucNotificationMessage
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.Controls.Add(Me.pnlMain)
    Me.Name = "ucNotificationMessage"
    Me.Padding = New System.Windows.Forms.Padding(5)
    Me.Size = New System.Drawing.Size(425, 160)
    Me.pnlMain.ResumeLayout(False)
    Me.pnlMessage.ResumeLayout(False)
    Me.pnlHeader.ResumeLayout(False)
    Me.pnlHeader.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlMain As System.Windows.Forms.Panel
  Friend WithEvents pnlMessage As System.Windows.Forms.Panel
  Friend WithEvents lblMessage As System.Windows.Forms.Label
  Friend WithEvents pnlHeader As System.Windows.Forms.Panel
  Friend WithEvents line As System.Windows.Forms.Panel
  Friend WithEvents lblSentDate As System.Windows.Forms.Label
  Friend WithEvents lblFromUser As System.Windows.Forms.Label
  Friend WithEvents lblFrom As System.Windows.Forms.Label
  Friend WithEvents lblMessageTitle As System.Windows.Forms.Label
  Friend WithEvents lblCaseNumber As System.Windows.Forms.LinkLabel

End Class
