<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProcessActions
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
        Dim UltraSplitter1_Ap As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraSplitter1_Ap2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucProcessActions))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.UltraSplitter1 = New Infragistics.Win.Misc.UltraSplitter()
        Me.PAGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlHeaderBase = New System.Windows.Forms.Panel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnPrint = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.LookupButton2 = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnEdit = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnDelete = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.LookupButton1 = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnAdd = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Panel1.SuspendLayout()
        CType(Me.PAGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeaderBase.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.pnlDetail)
        Me.Panel1.Controls.Add(Me.UltraSplitter1)
        Me.Panel1.Controls.Add(Me.PAGrid)
        Me.Panel1.Controls.Add(Me.pnlHeaderBase)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(932, 638)
        Me.Panel1.TabIndex = 0
        '
        'pnlDetail
        '
        Me.pnlDetail.AutoScroll = True
        Me.pnlDetail.AutoScrollMinSize = New System.Drawing.Size(790, 470)
        Me.pnlDetail.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(0, 161)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(932, 477)
        Me.pnlDetail.TabIndex = 0
        '
        'UltraSplitter1
        '
        UltraSplitter1_Ap.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter1.Appearance = UltraSplitter1_Ap
        Me.UltraSplitter1.BackColor = System.Drawing.Color.LightSteelBlue
        UltraSplitter1_Ap2.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter1.ButtonAppearance = UltraSplitter1_Ap2
        Me.UltraSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraSplitter1.Location = New System.Drawing.Point(0, 148)
        Me.UltraSplitter1.Name = "UltraSplitter1"
        Me.UltraSplitter1.RestoreExtent = 300
        Me.UltraSplitter1.Size = New System.Drawing.Size(932, 13)
        Me.UltraSplitter1.TabIndex = 14
        '
        'PAGrid
        '
        Me.PAGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.PAGrid.AutoGenerateColumns = False
        Me.PAGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.PAGrid.ColumnInfo = resources.GetString("PAGrid.ColumnInfo")
        Me.PAGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.PAGrid.ExtendLastCol = True
        Me.PAGrid.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.PAGrid.Location = New System.Drawing.Point(0, 48)
        Me.PAGrid.Name = "PAGrid"
        Me.PAGrid.Rows.Count = 3
        Me.PAGrid.Rows.DefaultSize = 23
        Me.PAGrid.Rows.MinSize = 30
        Me.PAGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.PAGrid.Size = New System.Drawing.Size(932, 100)
        Me.PAGrid.StyleInfo = resources.GetString("PAGrid.StyleInfo")
        Me.PAGrid.TabIndex = 13
        '
        'pnlHeaderBase
        '
        Me.pnlHeaderBase.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlHeaderBase.Controls.Add(Me.pnlHeader)
        Me.pnlHeaderBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeaderBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeaderBase.Name = "pnlHeaderBase"
        Me.pnlHeaderBase.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.pnlHeaderBase.Size = New System.Drawing.Size(932, 48)
        Me.pnlHeaderBase.TabIndex = 0
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlHeader.Controls.Add(Me.btnPrint)
        Me.pnlHeader.Controls.Add(Me.LookupButton2)
        Me.pnlHeader.Controls.Add(Me.btnEdit)
        Me.pnlHeader.Controls.Add(Me.btnDelete)
        Me.pnlHeader.Controls.Add(Me.LookupButton1)
        Me.pnlHeader.Controls.Add(Me.btnAdd)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(932, 47)
        Me.pnlHeader.TabIndex = 0
        '
        'btnPrint
        '
        Me.btnPrint.AutoEllipsis = True
        Me.btnPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnPrint.ComboItem = Nothing
        Me.btnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrint.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.GlowColor = System.Drawing.Color.White
        Me.btnPrint.ICP = False
        Me.btnPrint.ICPComboCollectionName = ""
        Me.btnPrint.ICPSelectionTitle = ""
        Me.btnPrint.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Group
        Me.btnPrint.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnPrint.Location = New System.Drawing.Point(353, 5)
        Me.btnPrint.Lookup = Nothing
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Selected_Silent = False
        Me.btnPrint.Size = New System.Drawing.Size(109, 38)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "PRINT"
        '
        'LookupButton2
        '
        Me.LookupButton2.AutoEllipsis = True
        Me.LookupButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.LookupButton2.ComboItem = Nothing
        Me.LookupButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LookupButton2.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.LookupButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LookupButton2.ForeColor = System.Drawing.Color.Black
        Me.LookupButton2.GlowColor = System.Drawing.Color.White
        Me.LookupButton2.ICP = False
        Me.LookupButton2.ICPComboCollectionName = ""
        Me.LookupButton2.ICPSelectionTitle = ""
        Me.LookupButton2.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Group
        Me.LookupButton2.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.LookupButton2.Location = New System.Drawing.Point(123, 5)
        Me.LookupButton2.Lookup = Nothing
        Me.LookupButton2.Name = "LookupButton2"
        Me.LookupButton2.Selected_Silent = False
        Me.LookupButton2.Size = New System.Drawing.Size(109, 38)
        Me.LookupButton2.TabIndex = 1
        Me.LookupButton2.Text = "EDIT"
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
        Me.btnEdit.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Group
        Me.btnEdit.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnEdit.Location = New System.Drawing.Point(123, 5)
        Me.btnEdit.Lookup = Nothing
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Selected_Silent = False
        Me.btnEdit.Size = New System.Drawing.Size(109, 38)
        Me.btnEdit.TabIndex = 1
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
        Me.btnDelete.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Group
        Me.btnDelete.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDelete.Location = New System.Drawing.Point(238, 5)
        Me.btnDelete.Lookup = Nothing
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Selected_Silent = False
        Me.btnDelete.Size = New System.Drawing.Size(109, 38)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "DELETE"
        '
        'LookupButton1
        '
        Me.LookupButton1.AutoEllipsis = True
        Me.LookupButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.LookupButton1.ComboItem = Nothing
        Me.LookupButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LookupButton1.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.LookupButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LookupButton1.ForeColor = System.Drawing.Color.Black
        Me.LookupButton1.GlowColor = System.Drawing.Color.White
        Me.LookupButton1.ICP = False
        Me.LookupButton1.ICPComboCollectionName = ""
        Me.LookupButton1.ICPSelectionTitle = ""
        Me.LookupButton1.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Group
        Me.LookupButton1.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.LookupButton1.Location = New System.Drawing.Point(8, 5)
        Me.LookupButton1.Lookup = Nothing
        Me.LookupButton1.Name = "LookupButton1"
        Me.LookupButton1.Selected_Silent = False
        Me.LookupButton1.Size = New System.Drawing.Size(109, 38)
        Me.LookupButton1.TabIndex = 0
        Me.LookupButton1.Text = "ADD"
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
        Me.btnAdd.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Group
        Me.btnAdd.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAdd.Location = New System.Drawing.Point(8, 5)
        Me.btnAdd.Lookup = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Selected_Silent = False
        Me.btnAdd.Size = New System.Drawing.Size(109, 38)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "ADD"
        '
        'ucProcessActions
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ucProcessActions"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(934, 640)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PAGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeaderBase.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlHeaderBase As System.Windows.Forms.Panel
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents PAGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnEdit As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents btnDelete As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents btnAdd As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraSplitter1 As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents LookupButton2 As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents LookupButton1 As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents btnPrint As FENRIZA.Court.CourtControls.Touch.LookupButton
End Class
