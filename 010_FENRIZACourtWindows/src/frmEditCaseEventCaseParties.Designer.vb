<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditCaseEventCaseParties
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditCaseEventCaseParties))
    Me.pnlMain = New System.Windows.Forms.Panel()
    Me.btnOk = New System.Windows.Forms.Button()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.lblJudge = New System.Windows.Forms.Label()
    Me.lblEventType = New System.Windows.Forms.Label()
    Me.lblRoom = New System.Windows.Forms.Label()
    Me.lblDate = New System.Windows.Forms.Label()
    Me.tbRoom = New System.Windows.Forms.TextBox()
    Me.tbJudgeName = New System.Windows.Forms.TextBox()
    Me.tbEventType = New System.Windows.Forms.TextBox()
    Me.tbEventDate = New System.Windows.Forms.TextBox()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.Panel1.SuspendLayout()
    Me.Panel2.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlMain
    '
    Me.pnlMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
    Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlMain.Location = New System.Drawing.Point(0, 70)
    Me.pnlMain.MinimumSize = New System.Drawing.Size(451, 51)
    Me.pnlMain.Name = "pnlMain"
    Me.pnlMain.Size = New System.Drawing.Size(451, 216)
    Me.pnlMain.TabIndex = 0
    '
    'btnOk
    '
    Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnOk.Location = New System.Drawing.Point(283, 13)
    Me.btnOk.Name = "btnOk"
    Me.btnOk.Size = New System.Drawing.Size(75, 23)
    Me.btnOk.TabIndex = 1
    Me.btnOk.Text = "OK"
    Me.btnOk.UseVisualStyleBackColor = True
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
    Me.Panel1.Controls.Add(Me.btnCancel)
    Me.Panel1.Controls.Add(Me.btnOk)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel1.Location = New System.Drawing.Point(0, 286)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(451, 48)
    Me.Panel1.TabIndex = 1
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
    Me.Panel2.Controls.Add(Me.tbEventDate)
    Me.Panel2.Controls.Add(Me.tbEventType)
    Me.Panel2.Controls.Add(Me.tbJudgeName)
    Me.Panel2.Controls.Add(Me.tbRoom)
    Me.Panel2.Controls.Add(Me.lblDate)
    Me.Panel2.Controls.Add(Me.lblRoom)
    Me.Panel2.Controls.Add(Me.lblEventType)
    Me.Panel2.Controls.Add(Me.lblJudge)
    Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel2.Location = New System.Drawing.Point(0, 0)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(451, 70)
    Me.Panel2.TabIndex = 2
    '
    'lblJudge
    '
    Me.lblJudge.AutoSize = True
    Me.lblJudge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblJudge.Location = New System.Drawing.Point(12, 42)
    Me.lblJudge.Name = "lblJudge"
    Me.lblJudge.Size = New System.Drawing.Size(39, 13)
    Me.lblJudge.TabIndex = 0
    Me.lblJudge.Text = "Judge:"
    '
    'lblEventType
    '
    Me.lblEventType.AutoSize = True
    Me.lblEventType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblEventType.Location = New System.Drawing.Point(273, 9)
    Me.lblEventType.Name = "lblEventType"
    Me.lblEventType.Size = New System.Drawing.Size(65, 13)
    Me.lblEventType.TabIndex = 2
    Me.lblEventType.Text = "Event Type:"
    '
    'lblRoom
    '
    Me.lblRoom.AutoSize = True
    Me.lblRoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblRoom.Location = New System.Drawing.Point(316, 42)
    Me.lblRoom.Name = "lblRoom"
    Me.lblRoom.Size = New System.Drawing.Size(38, 13)
    Me.lblRoom.TabIndex = 4
    Me.lblRoom.Text = "Room:"
    '
    'lblDate
    '
    Me.lblDate.AutoSize = True
    Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDate.Location = New System.Drawing.Point(12, 9)
    Me.lblDate.Name = "lblDate"
    Me.lblDate.Size = New System.Drawing.Size(64, 13)
    Me.lblDate.TabIndex = 5
    Me.lblDate.Text = "Event Date:"
    '
    'tbRoom
    '
    Me.tbRoom.Enabled = False
    Me.tbRoom.Location = New System.Drawing.Point(360, 39)
    Me.tbRoom.Name = "tbRoom"
    Me.tbRoom.Size = New System.Drawing.Size(79, 20)
    Me.tbRoom.TabIndex = 6
    '
    'tbJudgeName
    '
    Me.tbJudgeName.Enabled = False
    Me.tbJudgeName.Location = New System.Drawing.Point(57, 39)
    Me.tbJudgeName.Name = "tbJudgeName"
    Me.tbJudgeName.Size = New System.Drawing.Size(232, 20)
    Me.tbJudgeName.TabIndex = 7
    Me.tbJudgeName.Text = "DOE JOHN A (DIV G). JOHN"
    '
    'tbEventType
    '
    Me.tbEventType.Enabled = False
    Me.tbEventType.Location = New System.Drawing.Point(344, 6)
    Me.tbEventType.Name = "tbEventType"
    Me.tbEventType.Size = New System.Drawing.Size(95, 20)
    Me.tbEventType.TabIndex = 8
    '
    'tbEventDate
    '
    Me.tbEventDate.Enabled = False
    Me.tbEventDate.Location = New System.Drawing.Point(82, 6)
    Me.tbEventDate.Name = "tbEventDate"
    Me.tbEventDate.Size = New System.Drawing.Size(127, 20)
    Me.tbEventDate.TabIndex = 9
    Me.tbEventDate.Text = "07/16/2015 7:32 AM"
    '
    'btnCancel
    '
    Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnCancel.Location = New System.Drawing.Point(364, 13)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 2
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'frmEditCaseEventCaseParties
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.ClientSize = New System.Drawing.Size(451, 334)
    Me.ControlBox = False
    Me.Controls.Add(Me.pnlMain)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MaximumSize = New System.Drawing.Size(640, 600)
    Me.MinimumSize = New System.Drawing.Size(467, 137)
    Me.Name = "frmEditCaseEventCaseParties"
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Edit Event Participants"
    Me.Panel1.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlMain As System.Windows.Forms.Panel
  Friend WithEvents btnOk As System.Windows.Forms.Button
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents lblJudge As System.Windows.Forms.Label
  Friend WithEvents lblEventType As System.Windows.Forms.Label
  Friend WithEvents lblRoom As System.Windows.Forms.Label
  Friend WithEvents tbEventDate As System.Windows.Forms.TextBox
  Friend WithEvents tbEventType As System.Windows.Forms.TextBox
  Friend WithEvents tbJudgeName As System.Windows.Forms.TextBox
  Friend WithEvents tbRoom As System.Windows.Forms.TextBox
  Friend WithEvents lblDate As System.Windows.Forms.Label
  Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
