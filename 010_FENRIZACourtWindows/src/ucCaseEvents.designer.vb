<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(false)> _
Partial Class ucCaseEvents
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Dim btnAdd As System.Windows.Forms.Button
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblRoom = New System.Windows.Forms.Label()
        Me.lblEventType = New System.Windows.Forms.Label()
        Me.lblJudge = New System.Windows.Forms.Label()
        Me.splHorizontal = New System.Windows.Forms.Splitter()
        Me.pnlCaseEvents = New System.Windows.Forms.Panel()
        btnAdd = New System.Windows.Forms.Button()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAdd
        '
        btnAdd.FlatAppearance.BorderColor = System.Drawing.Color.White
        btnAdd.FlatAppearance.BorderSize = 0
        btnAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        btnAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        btnAdd.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Add_16
        btnAdd.Location = New System.Drawing.Point(502, 10)
        btnAdd.Name = "btnAdd"
        btnAdd.Size = New System.Drawing.Size(23, 23)
        btnAdd.TabIndex = 4
        btnAdd.UseVisualStyleBackColor = True
        AddHandler btnAdd.Click, AddressOf Me.btnAdd_Click
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(btnAdd)
        Me.pnlHeader.Controls.Add(Me.lblDate)
        Me.pnlHeader.Controls.Add(Me.lblRoom)
        Me.pnlHeader.Controls.Add(Me.lblEventType)
        Me.pnlHeader.Controls.Add(Me.lblJudge)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(530, 40)
        Me.pnlHeader.TabIndex = 0
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(45, 15)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 3
        Me.lblDate.Text = "Date"
        '
        'lblRoom
        '
        Me.lblRoom.AutoSize = True
        Me.lblRoom.Location = New System.Drawing.Point(435, 15)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(35, 13)
        Me.lblRoom.TabIndex = 2
        Me.lblRoom.Text = "Room"
        '
        'lblEventType
        '
        Me.lblEventType.AutoSize = True
        Me.lblEventType.Location = New System.Drawing.Point(262, 15)
        Me.lblEventType.Name = "lblEventType"
        Me.lblEventType.Size = New System.Drawing.Size(88, 13)
        Me.lblEventType.TabIndex = 1
        Me.lblEventType.Text = "EventDesciprtion"
        '
        'lblJudge
        '
        Me.lblJudge.AutoSize = True
        Me.lblJudge.Location = New System.Drawing.Point(143, 15)
        Me.lblJudge.Name = "lblJudge"
        Me.lblJudge.Size = New System.Drawing.Size(36, 13)
        Me.lblJudge.TabIndex = 0
        Me.lblJudge.Text = "Judge"
        '
        'splHorizontal
        '
        Me.splHorizontal.Dock = System.Windows.Forms.DockStyle.Top
        Me.splHorizontal.Location = New System.Drawing.Point(0, 40)
        Me.splHorizontal.Name = "splHorizontal"
        Me.splHorizontal.Size = New System.Drawing.Size(530, 3)
        Me.splHorizontal.TabIndex = 1
        Me.splHorizontal.TabStop = False
        '
        'pnlCaseEvents
        '
        Me.pnlCaseEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseEvents.Location = New System.Drawing.Point(0, 43)
        Me.pnlCaseEvents.Name = "pnlCaseEvents"
        Me.pnlCaseEvents.Size = New System.Drawing.Size(530, 25)
        Me.pnlCaseEvents.TabIndex = 2
        '
        'ucCaseEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlCaseEvents)
        Me.Controls.Add(Me.splHorizontal)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "ucCaseEvents"
        Me.Size = New System.Drawing.Size(530, 68)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblRoom As System.Windows.Forms.Label
    Friend WithEvents lblEventType As System.Windows.Forms.Label
    Friend WithEvents lblJudge As System.Windows.Forms.Label
    Friend WithEvents splHorizontal As System.Windows.Forms.Splitter
    Friend WithEvents pnlCaseEvents As System.Windows.Forms.Panel

End Class
