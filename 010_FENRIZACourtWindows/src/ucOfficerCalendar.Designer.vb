<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOfficerCalendar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not tvOfficer Is Nothing AndAlso Not tvOfficer.IsDisposed AndAlso Not tvOfficer.Disposing Then
                Clear_tvOfficer()
            End If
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.pnlTree = New System.Windows.Forms.Panel
        Me.tvOfficer = New System.Windows.Forms.TreeView
        Me.pnlWorkBase = New System.Windows.Forms.Panel
        Me.pnlCalendar = New System.Windows.Forms.Panel
        Me.UltraMonthViewSingle1 = New Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle
        Me.uciMain = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.uclMain = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlFilter = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboOfficer = New System.Windows.Forms.ComboBox
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.spMainVertical = New System.Windows.Forms.Splitter
        Me.utmMain = New System.Windows.Forms.ToolStrip
        Me.btnAdd = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.btnEdit = New System.Windows.Forms.ToolStripButton
        Me.pnlTree.SuspendLayout()
        Me.pnlWorkBase.SuspendLayout()
        Me.pnlCalendar.SuspendLayout()
        CType(Me.UltraMonthViewSingle1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFilter.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        Me.utmMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTree
        '
        Me.pnlTree.Controls.Add(Me.tvOfficer)
        Me.pnlTree.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTree.Location = New System.Drawing.Point(0, 0)
        Me.pnlTree.Name = "pnlTree"
        Me.pnlTree.Size = New System.Drawing.Size(248, 521)
        Me.pnlTree.TabIndex = 0
        '
        'tvOfficer
        '
        Me.tvOfficer.BackColor = System.Drawing.Color.AliceBlue
        Me.tvOfficer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvOfficer.HideSelection = False
        Me.tvOfficer.Location = New System.Drawing.Point(0, 0)
        Me.tvOfficer.Name = "tvOfficer"
        Me.tvOfficer.Size = New System.Drawing.Size(248, 521)
        Me.tvOfficer.TabIndex = 0
        '
        'pnlWorkBase
        '
        Me.pnlWorkBase.Controls.Add(Me.pnlCalendar)
        Me.pnlWorkBase.Controls.Add(Me.Splitter1)
        Me.pnlWorkBase.Controls.Add(Me.pnlFilter)
        Me.pnlWorkBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWorkBase.Location = New System.Drawing.Point(248, 0)
        Me.pnlWorkBase.Name = "pnlWorkBase"
        Me.pnlWorkBase.Size = New System.Drawing.Size(731, 521)
        Me.pnlWorkBase.TabIndex = 2
        '
        'pnlCalendar
        '
        Me.pnlCalendar.Controls.Add(Me.UltraMonthViewSingle1)
        Me.pnlCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCalendar.Location = New System.Drawing.Point(0, 63)
        Me.pnlCalendar.Name = "pnlCalendar"
        Me.pnlCalendar.Size = New System.Drawing.Size(731, 458)
        Me.pnlCalendar.TabIndex = 2
        '
        'UltraMonthViewSingle1
        '
        Appearance1.BackColor = System.Drawing.Color.Gainsboro
        Appearance1.BackColor2 = System.Drawing.Color.Silver
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.UltraMonthViewSingle1.Appearance = Appearance1
        Me.UltraMonthViewSingle1.AutoAppointmentDialog = False
        Me.UltraMonthViewSingle1.CalendarInfo = Me.uciMain
        Me.UltraMonthViewSingle1.CalendarLook = Me.uclMain
        Me.UltraMonthViewSingle1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraMonthViewSingle1.Location = New System.Drawing.Point(0, 0)
        Me.UltraMonthViewSingle1.Name = "UltraMonthViewSingle1"
        Me.UltraMonthViewSingle1.ShowClickToAddIndicator = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraMonthViewSingle1.Size = New System.Drawing.Size(731, 458)
        Me.UltraMonthViewSingle1.TabIndex = 0
        '
        'uciMain
        '
        Me.uciMain.AppointmentActionsEnabled = False
        Me.uciMain.DataBindingsForAppointments.BindingContextControl = Me
        Me.uciMain.DataBindingsForOwners.BindingContextControl = Me
        '
        'uclMain
        '
        Appearance2.BackColor = System.Drawing.Color.Gainsboro
        Appearance2.BackColor2 = System.Drawing.Color.Silver
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.uclMain.AlternateMonthAppearance = Appearance2
        Appearance3.ForeColor = System.Drawing.Color.Black
        Me.uclMain.AppointmentAppearance = Appearance3
        Me.uclMain.ViewStyle = Infragistics.Win.UltraWinSchedule.ViewStyle.Office2010
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 60)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(731, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'pnlFilter
        '
        Me.pnlFilter.Controls.Add(Me.Label1)
        Me.pnlFilter.Controls.Add(Me.cboOfficer)
        Me.pnlFilter.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFilter.Location = New System.Drawing.Point(0, 0)
        Me.pnlFilter.Name = "pnlFilter"
        Me.pnlFilter.Size = New System.Drawing.Size(731, 60)
        Me.pnlFilter.TabIndex = 0
        Me.pnlFilter.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(118, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Filter"
        '
        'cboOfficer
        '
        Me.cboOfficer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOfficer.FormattingEnabled = True
        Me.cboOfficer.Location = New System.Drawing.Point(22, 28)
        Me.cboOfficer.Name = "cboOfficer"
        Me.cboOfficer.Size = New System.Drawing.Size(234, 21)
        Me.cboOfficer.TabIndex = 0
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.spMainVertical)
        Me.pnlBase.Controls.Add(Me.pnlWorkBase)
        Me.pnlBase.Controls.Add(Me.pnlTree)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 25)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(979, 521)
        Me.pnlBase.TabIndex = 3
        '
        'spMainVertical
        '
        Me.spMainVertical.Location = New System.Drawing.Point(248, 0)
        Me.spMainVertical.Name = "spMainVertical"
        Me.spMainVertical.Size = New System.Drawing.Size(3, 521)
        Me.spMainVertical.TabIndex = 2
        Me.spMainVertical.TabStop = False
        '
        'utmMain
        '
        Me.utmMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.btnEdit})
        Me.utmMain.Location = New System.Drawing.Point(0, 0)
        Me.utmMain.Name = "utmMain"
        Me.utmMain.Size = New System.Drawing.Size(979, 25)
        Me.utmMain.TabIndex = 4
        Me.utmMain.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Add_16
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "Add"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Delete_16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete"
        '
        'btnEdit
        '
        Me.btnEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEdit.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Edit_16
        Me.btnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(23, 22)
        Me.btnEdit.Text = "Edit"
        '
        'ucOfficerCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.utmMain)
        Me.Name = "ucOfficerCalendar"
        Me.Size = New System.Drawing.Size(979, 546)
        Me.pnlTree.ResumeLayout(False)
        Me.pnlWorkBase.ResumeLayout(False)
        Me.pnlCalendar.ResumeLayout(False)
        CType(Me.UltraMonthViewSingle1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFilter.ResumeLayout(False)
        Me.pnlFilter.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        Me.utmMain.ResumeLayout(False)
        Me.utmMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTree As System.Windows.Forms.Panel
    Friend WithEvents tvOfficer As System.Windows.Forms.TreeView
    Friend WithEvents pnlWorkBase As System.Windows.Forms.Panel
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents spMainVertical As System.Windows.Forms.Splitter
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlCalendar As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlFilter As System.Windows.Forms.Panel
    Friend WithEvents UltraMonthViewSingle1 As Infragistics.Win.UltraWinSchedule.UltraMonthViewSingle
    Friend WithEvents uciMain As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents uclMain As Infragistics.Win.UltraWinSchedule.UltraCalendarLook
    Friend WithEvents cboOfficer As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
