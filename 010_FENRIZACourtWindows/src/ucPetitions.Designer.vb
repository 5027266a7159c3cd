<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPetitions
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
        Me.tsPetitions = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.btnAttributes = New System.Windows.Forms.ToolStripButton()
        Me.lvPetitions = New System.Windows.Forms.ListView()
        Me.colDate = New System.Windows.Forms.ColumnHeader()
        Me.colType = New System.Windows.Forms.ColumnHeader()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.lblPetitionDate = New System.Windows.Forms.Label()
        Me.dtpPetitionDate = New System.Windows.Forms.DateTimePicker()
        Me.lblPetitionType = New System.Windows.Forms.Label()
        Me.cboPetitionType = New System.Windows.Forms.ComboBox()
        Me.tsPetitions.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsPetitions
        '
        Me.tsPetitions.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsPetitions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.btnAttributes})
        Me.tsPetitions.Name = "tsPetitions"
        '
        'btnAdd
        '
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "Add"
        '
        'btnDelete
        '
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Text = "Delete"
        '
        'btnAttributes
        '
        Me.btnAttributes.Name = "btnAttributes"
        Me.btnAttributes.Text = "Attributes..."
        '
        'lvPetitions
        '
        Me.lvPetitions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.colType})
        Me.lvPetitions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvPetitions.FullRowSelect = True
        Me.lvPetitions.HideSelection = False
        Me.lvPetitions.MultiSelect = False
        Me.lvPetitions.Name = "lvPetitions"
        Me.lvPetitions.View = System.Windows.Forms.View.Details
        '
        'colDate
        '
        Me.colDate.Text = "Date"
        Me.colDate.Width = 100
        '
        'colType
        '
        Me.colType.Text = "Type"
        Me.colType.Width = 200
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.lblPetitionDate)
        Me.pnlDetail.Controls.Add(Me.dtpPetitionDate)
        Me.pnlDetail.Controls.Add(Me.lblPetitionType)
        Me.pnlDetail.Controls.Add(Me.cboPetitionType)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(400, 64)
        '
        'lblPetitionDate
        '
        Me.lblPetitionDate.AutoSize = True
        Me.lblPetitionDate.Location = New System.Drawing.Point(8, 11)
        Me.lblPetitionDate.Name = "lblPetitionDate"
        Me.lblPetitionDate.Text = "Date:"
        '
        'dtpPetitionDate
        '
        Me.dtpPetitionDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpPetitionDate.Location = New System.Drawing.Point(60, 8)
        Me.dtpPetitionDate.Name = "dtpPetitionDate"
        Me.dtpPetitionDate.Size = New System.Drawing.Size(110, 20)
        '
        'lblPetitionType
        '
        Me.lblPetitionType.AutoSize = True
        Me.lblPetitionType.Location = New System.Drawing.Point(8, 39)
        Me.lblPetitionType.Name = "lblPetitionType"
        Me.lblPetitionType.Text = "Type:"
        '
        'cboPetitionType
        '
        Me.cboPetitionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPetitionType.Location = New System.Drawing.Point(60, 36)
        Me.cboPetitionType.Name = "cboPetitionType"
        Me.cboPetitionType.Size = New System.Drawing.Size(250, 21)
        '
        'ucPetitions
        '
        Me.Controls.Add(Me.lvPetitions)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.tsPetitions)
        Me.Name = "ucPetitions"
        Me.Size = New System.Drawing.Size(400, 300)
        Me.tsPetitions.ResumeLayout(False)
        Me.tsPetitions.PerformLayout()
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents tsPetitions As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAttributes As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvPetitions As System.Windows.Forms.ListView
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colType As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents lblPetitionDate As System.Windows.Forms.Label
    Friend WithEvents dtpPetitionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPetitionType As System.Windows.Forms.Label
    Friend WithEvents cboPetitionType As System.Windows.Forms.ComboBox
End Class
