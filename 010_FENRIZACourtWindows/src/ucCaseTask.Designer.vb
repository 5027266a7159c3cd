<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseTask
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
        Me.lblTaskType = New System.Windows.Forms.Label()
        Me.cboTaskType = New System.Windows.Forms.ComboBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.dtpStart = New System.Windows.Forms.DateTimePicker()
        Me.lblDue = New System.Windows.Forms.Label()
        Me.dtpDue = New System.Windows.Forms.DateTimePicker()
        Me.lblAssignedTo = New System.Windows.Forms.Label()
        Me.cboAssignedTo = New System.Windows.Forms.ComboBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblComplete = New System.Windows.Forms.Label()
        Me.chkComplete = New System.Windows.Forms.CheckBox()
        Me.lblCompleteDate = New System.Windows.Forms.Label()
        Me.dtpComplete = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'lblTaskType
        '
        Me.lblTaskType.AutoSize = True
        Me.lblTaskType.Location = New System.Drawing.Point(12, 15)
        Me.lblTaskType.Name = "lblTaskType"
        Me.lblTaskType.Text = "Task Type:"
        '
        'cboTaskType
        '
        Me.cboTaskType.Location = New System.Drawing.Point(110, 12)
        Me.cboTaskType.Name = "cboTaskType"
        Me.cboTaskType.Size = New System.Drawing.Size(220, 21)
        Me.cboTaskType.TabIndex = 0
        Me.cboTaskType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(12, 43)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Text = "Start Date:"
        '
        'dtpStart
        '
        Me.dtpStart.Location = New System.Drawing.Point(110, 40)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(220, 21)
        Me.dtpStart.TabIndex = 1
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpStart.ShowCheckBox = True
        '
        'lblDue
        '
        Me.lblDue.AutoSize = True
        Me.lblDue.Location = New System.Drawing.Point(12, 71)
        Me.lblDue.Name = "lblDue"
        Me.lblDue.Text = "Due Date:"
        '
        'dtpDue
        '
        Me.dtpDue.Location = New System.Drawing.Point(110, 68)
        Me.dtpDue.Name = "dtpDue"
        Me.dtpDue.Size = New System.Drawing.Size(220, 21)
        Me.dtpDue.TabIndex = 2
        Me.dtpDue.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDue.ShowCheckBox = True
        '
        'lblAssignedTo
        '
        Me.lblAssignedTo.AutoSize = True
        Me.lblAssignedTo.Location = New System.Drawing.Point(12, 99)
        Me.lblAssignedTo.Name = "lblAssignedTo"
        Me.lblAssignedTo.Text = "Assigned To:"
        '
        'cboAssignedTo
        '
        Me.cboAssignedTo.Location = New System.Drawing.Point(110, 96)
        Me.cboAssignedTo.Name = "cboAssignedTo"
        Me.cboAssignedTo.Size = New System.Drawing.Size(220, 21)
        Me.cboAssignedTo.TabIndex = 3
        Me.cboAssignedTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 127)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Text = "Amount:"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(110, 124)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(220, 21)
        Me.txtAmount.TabIndex = 4
        '
        'lblComplete
        '
        Me.lblComplete.AutoSize = True
        Me.lblComplete.Location = New System.Drawing.Point(12, 155)
        Me.lblComplete.Name = "lblComplete"
        Me.lblComplete.Text = "Complete:"
        '
        'chkComplete
        '
        Me.chkComplete.Location = New System.Drawing.Point(110, 152)
        Me.chkComplete.Name = "chkComplete"
        Me.chkComplete.Size = New System.Drawing.Size(220, 21)
        Me.chkComplete.TabIndex = 5
        '
        'lblCompleteDate
        '
        Me.lblCompleteDate.AutoSize = True
        Me.lblCompleteDate.Location = New System.Drawing.Point(12, 183)
        Me.lblCompleteDate.Name = "lblCompleteDate"
        Me.lblCompleteDate.Text = "Complete Date:"
        '
        'dtpComplete
        '
        Me.dtpComplete.Location = New System.Drawing.Point(110, 180)
        Me.dtpComplete.Name = "dtpComplete"
        Me.dtpComplete.Size = New System.Drawing.Size(220, 21)
        Me.dtpComplete.TabIndex = 6
        Me.dtpComplete.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpComplete.ShowCheckBox = True
        '
        'ucCaseTask
        '
        Me.Controls.Add(Me.lblTaskType)
        Me.Controls.Add(Me.cboTaskType)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.dtpStart)
        Me.Controls.Add(Me.lblDue)
        Me.Controls.Add(Me.dtpDue)
        Me.Controls.Add(Me.lblAssignedTo)
        Me.Controls.Add(Me.cboAssignedTo)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.lblComplete)
        Me.Controls.Add(Me.chkComplete)
        Me.Controls.Add(Me.lblCompleteDate)
        Me.Controls.Add(Me.dtpComplete)
        Me.Name = "ucCaseTask"
        Me.Size = New System.Drawing.Size(350, 210)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblTaskType As System.Windows.Forms.Label
    Friend WithEvents cboTaskType As System.Windows.Forms.ComboBox
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDue As System.Windows.Forms.Label
    Friend WithEvents dtpDue As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAssignedTo As System.Windows.Forms.Label
    Friend WithEvents cboAssignedTo As System.Windows.Forms.ComboBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblComplete As System.Windows.Forms.Label
    Friend WithEvents chkComplete As System.Windows.Forms.CheckBox
    Friend WithEvents lblCompleteDate As System.Windows.Forms.Label
    Friend WithEvents dtpComplete As System.Windows.Forms.DateTimePicker
End Class
