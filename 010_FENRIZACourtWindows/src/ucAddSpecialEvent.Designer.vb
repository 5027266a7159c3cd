<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAddSpecialEvent
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEventType = New System.Windows.Forms.Label()
        Me.cboEventType = New System.Windows.Forms.ComboBox()
        Me.lblCourtRoom = New System.Windows.Forms.Label()
        Me.cboCourtRoom = New System.Windows.Forms.ComboBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'lblEventType
        '
        Me.lblEventType.AutoSize = True
        Me.lblEventType.Location = New System.Drawing.Point(12, 15)
        Me.lblEventType.Name = "lblEventType"
        Me.lblEventType.Text = "Event Type:"
        '
        'cboEventType
        '
        Me.cboEventType.Location = New System.Drawing.Point(100, 12)
        Me.cboEventType.Name = "cboEventType"
        Me.cboEventType.Size = New System.Drawing.Size(240, 21)
        Me.cboEventType.TabIndex = 0
        Me.cboEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblCourtRoom
        '
        Me.lblCourtRoom.AutoSize = True
        Me.lblCourtRoom.Location = New System.Drawing.Point(12, 43)
        Me.lblCourtRoom.Name = "lblCourtRoom"
        Me.lblCourtRoom.Text = "Court Room:"
        '
        'cboCourtRoom
        '
        Me.cboCourtRoom.Location = New System.Drawing.Point(100, 40)
        Me.cboCourtRoom.Name = "cboCourtRoom"
        Me.cboCourtRoom.Size = New System.Drawing.Size(240, 21)
        Me.cboCourtRoom.TabIndex = 1
        Me.cboCourtRoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(12, 71)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Text = "Start:"
        '
        'dtpStart
        '
        Me.dtpStart.Location = New System.Drawing.Point(100, 68)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(240, 21)
        Me.dtpStart.TabIndex = 2
        Me.dtpStart.CustomFormat = "MM/dd/yyyy hh:mm tt"
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.Location = New System.Drawing.Point(12, 99)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Text = "End:"
        '
        'dtpEnd
        '
        Me.dtpEnd.Location = New System.Drawing.Point(100, 96)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(240, 21)
        Me.dtpEnd.TabIndex = 3
        Me.dtpEnd.CustomFormat = "MM/dd/yyyy hh:mm tt"
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'ucAddSpecialEvent
        '
        Me.Controls.Add(Me.lblEventType)
        Me.Controls.Add(Me.cboEventType)
        Me.Controls.Add(Me.lblCourtRoom)
        Me.Controls.Add(Me.cboCourtRoom)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.dtpStart)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.dtpEnd)
        Me.Name = "ucAddSpecialEvent"
        Me.Size = New System.Drawing.Size(360, 130)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblEventType As System.Windows.Forms.Label
    Friend WithEvents cboEventType As System.Windows.Forms.ComboBox
    Friend WithEvents lblCourtRoom As System.Windows.Forms.Label
    Friend WithEvents cboCourtRoom As System.Windows.Forms.ComboBox
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
End Class
