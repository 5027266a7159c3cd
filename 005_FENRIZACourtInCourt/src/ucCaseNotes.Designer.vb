<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseNotes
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseNotes))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlNote = New System.Windows.Forms.Panel()
        Me.txtNoteText = New System.Windows.Forms.TextBox()
        Me.UltraSplitter2 = New Infragistics.Win.Misc.UltraSplitter()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.fgNotes = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlToolbar = New System.Windows.Forms.Panel()
        Me.pnlMain.SuspendLayout()
        Me.pnlNote.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.fgNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlNote)
        Me.pnlMain.Controls.Add(Me.UltraSplitter2)
        Me.pnlMain.Controls.Add(Me.pnlGrid)
        Me.pnlMain.Controls.Add(Me.pnlToolbar)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(976, 522)
        Me.pnlMain.TabIndex = 0
        '
        'pnlNote
        '
        Me.pnlNote.Controls.Add(Me.txtNoteText)
        Me.pnlNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNote.Location = New System.Drawing.Point(308, 47)
        Me.pnlNote.Name = "pnlNote"
        Me.pnlNote.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlNote.Size = New System.Drawing.Size(668, 475)
        Me.pnlNote.TabIndex = 250
        '
        'txtNoteText
        '
        Me.txtNoteText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNoteText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoteText.Location = New System.Drawing.Point(10, 10)
        Me.txtNoteText.Multiline = True
        Me.txtNoteText.Name = "txtNoteText"
        Me.txtNoteText.Size = New System.Drawing.Size(648, 455)
        Me.txtNoteText.TabIndex = 0
        '
        'UltraSplitter2
        '
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter2.Appearance = Appearance1
        Me.UltraSplitter2.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter2.ButtonAppearance = Appearance2
        Me.UltraSplitter2.Location = New System.Drawing.Point(298, 47)
        Me.UltraSplitter2.Name = "UltraSplitter2"
        Me.UltraSplitter2.RestoreExtent = 341
        Me.UltraSplitter2.Size = New System.Drawing.Size(10, 475)
        Me.UltraSplitter2.TabIndex = 249
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.fgNotes)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlGrid.Location = New System.Drawing.Point(0, 47)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(298, 475)
        Me.pnlGrid.TabIndex = 1
        '
        'fgNotes
        '
        Me.fgNotes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgNotes.AllowFiltering = True
        Me.fgNotes.AutoGenerateColumns = False
        Me.fgNotes.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgNotes.ColumnInfo = resources.GetString("fgNotes.ColumnInfo")
        Me.fgNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgNotes.ExtendLastCol = True
        Me.fgNotes.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.fgNotes.Location = New System.Drawing.Point(0, 0)
        Me.fgNotes.Name = "fgNotes"
        Me.fgNotes.Rows.Count = 13
        Me.fgNotes.Rows.DefaultSize = 20
        Me.fgNotes.Rows.MinSize = 30
        Me.fgNotes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgNotes.Size = New System.Drawing.Size(298, 475)
        Me.fgNotes.StyleInfo = resources.GetString("fgNotes.StyleInfo")
        Me.fgNotes.TabIndex = 12
        '
        'pnlToolbar
        '
        Me.pnlToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolbar.Location = New System.Drawing.Point(0, 0)
        Me.pnlToolbar.Name = "pnlToolbar"
        Me.pnlToolbar.Size = New System.Drawing.Size(976, 47)
        Me.pnlToolbar.TabIndex = 0
        Me.pnlToolbar.Visible = False
        '
        'ucCaseNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucCaseNotes"
        Me.Size = New System.Drawing.Size(976, 522)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlNote.ResumeLayout(False)
        Me.pnlNote.PerformLayout()
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.fgNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlToolbar As System.Windows.Forms.Panel
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlNote As System.Windows.Forms.Panel
    Friend WithEvents UltraSplitter2 As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents txtNoteText As System.Windows.Forms.TextBox
    Friend WithEvents fgNotes As C1.Win.C1FlexGrid.C1FlexGrid

End Class
