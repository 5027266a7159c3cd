<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSentenceStatuses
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSentenceStatuses))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnEdit = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnDelete = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnAdd = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.pnlMain.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.fg)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(914, 426)
        Me.pnlMain.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowEditing = False
        Me.fg.AutoGenerateColumns = False
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Cursor = System.Windows.Forms.Cursors.Default
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.fg.Location = New System.Drawing.Point(0, 47)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 5
        Me.fg.Rows.DefaultSize = 20
        Me.fg.Rows.MinSize = 30
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fg.Size = New System.Drawing.Size(914, 379)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 211
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.btnEdit)
        Me.pnlTop.Controls.Add(Me.btnDelete)
        Me.pnlTop.Controls.Add(Me.btnAdd)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(914, 47)
        Me.pnlTop.TabIndex = 0
        '
        'btnEdit
        '
        Me.btnEdit.AutoEllipsis = True
        Me.btnEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnEdit.ComboItem = Nothing
        Me.btnEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.Black
        Me.btnEdit.GlowColor = System.Drawing.Color.White
        Me.btnEdit.ICP = False
        Me.btnEdit.ICPComboCollectionName = ""
        Me.btnEdit.ICPSelectionTitle = ""
        Me.btnEdit.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.None
        Me.btnEdit.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnEdit.Location = New System.Drawing.Point(120, 4)
        Me.btnEdit.Lookup = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Selected_Silent = False
        Me.btnEdit.Size = New System.Drawing.Size(109, 38)
        Me.btnEdit.TabIndex = 224
        Me.btnEdit.Tag = ""
        Me.btnEdit.Text = "EDIT"
        '
        'btnDelete
        '
        Me.btnDelete.AutoEllipsis = True
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDelete.ComboItem = Nothing
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.GlowColor = System.Drawing.Color.White
        Me.btnDelete.ICP = False
        Me.btnDelete.ICPComboCollectionName = ""
        Me.btnDelete.ICPSelectionTitle = ""
        Me.btnDelete.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.None
        Me.btnDelete.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDelete.Location = New System.Drawing.Point(235, 4)
        Me.btnDelete.Lookup = Nothing
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Selected_Silent = False
        Me.btnDelete.Size = New System.Drawing.Size(109, 38)
        Me.btnDelete.TabIndex = 221
        Me.btnDelete.Tag = ""
        Me.btnDelete.Text = "DELETE"
        '
        'btnAdd
        '
        Me.btnAdd.AutoEllipsis = True
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAdd.ComboItem = Nothing
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.GlowColor = System.Drawing.Color.White
        Me.btnAdd.ICP = False
        Me.btnAdd.ICPComboCollectionName = ""
        Me.btnAdd.ICPSelectionTitle = ""
        Me.btnAdd.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.None
        Me.btnAdd.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAdd.Location = New System.Drawing.Point(5, 4)
        Me.btnAdd.Lookup = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Selected_Silent = False
        Me.btnAdd.Size = New System.Drawing.Size(109, 38)
        Me.btnAdd.TabIndex = 222
        Me.btnAdd.Text = "ADD"
        '
        'ucSentenceStatuses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucSentenceStatuses"
        Me.Size = New System.Drawing.Size(914, 426)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Private WithEvents btnDelete As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents btnAdd As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents btnEdit As FENRIZA.Court.CourtControls.Touch.LookupButton

End Class
