<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucEvents
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ClearGrid()
            If Cases IsNot Nothing Then
                Cases.Clear()
            End If
            _currentEvent = Nothing
            CasesControl = Nothing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucEvents))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.UltraSplitter1 = New Infragistics.Win.Misc.UltraSplitter()
        Me.EventsGrid = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlHeaderBase = New System.Windows.Forms.Panel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnShowAllEvents = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnAddSpecialEvent = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnDeleteEvent = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnAddEvent = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.pnlBase.SuspendLayout()
        CType(Me.EventsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeaderBase.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlBase.Controls.Add(Me.pnlBottom)
        Me.pnlBase.Controls.Add(Me.UltraSplitter1)
        Me.pnlBase.Controls.Add(Me.EventsGrid)
        Me.pnlBase.Controls.Add(Me.pnlHeaderBase)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1066, 769)
        Me.pnlBase.TabIndex = 0
        '
        'pnlBottom
        '
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Location = New System.Drawing.Point(0, 271)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1066, 498)
        Me.pnlBottom.TabIndex = 15
        '
        'UltraSplitter1
        '
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter1.Appearance = Appearance1
        Me.UltraSplitter1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter1.ButtonAppearance = Appearance2
        Me.UltraSplitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraSplitter1.Location = New System.Drawing.Point(0, 261)
        Me.UltraSplitter1.Name = "UltraSplitter1"
        Me.UltraSplitter1.RestoreExtent = 272
        Me.UltraSplitter1.Size = New System.Drawing.Size(1066, 10)
        Me.UltraSplitter1.TabIndex = 14
        '
        'EventsGrid
        '
        Me.EventsGrid.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.EventsGrid.AutoGenerateColumns = False
        Me.EventsGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.EventsGrid.ColumnInfo = resources.GetString("EventsGrid.ColumnInfo")
        Me.EventsGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.EventsGrid.ExtendLastCol = True
        Me.EventsGrid.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.EventsGrid.Location = New System.Drawing.Point(0, 53)
        Me.EventsGrid.Name = "EventsGrid"
        Me.EventsGrid.Rows.Count = 6
        Me.EventsGrid.Rows.DefaultSize = 23
        Me.EventsGrid.Rows.MinSize = 30
        Me.EventsGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.EventsGrid.Size = New System.Drawing.Size(1066, 208)
        Me.EventsGrid.StyleInfo = resources.GetString("EventsGrid.StyleInfo")
        Me.EventsGrid.TabIndex = 12
        '
        'pnlHeaderBase
        '
        Me.pnlHeaderBase.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlHeaderBase.Controls.Add(Me.pnlHeader)
        Me.pnlHeaderBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeaderBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeaderBase.Name = "pnlHeaderBase"
        Me.pnlHeaderBase.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.pnlHeaderBase.Size = New System.Drawing.Size(1066, 53)
        Me.pnlHeaderBase.TabIndex = 13
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlHeader.Controls.Add(Me.btnShowAllEvents)
        Me.pnlHeader.Controls.Add(Me.btnAddSpecialEvent)
        Me.pnlHeader.Controls.Add(Me.btnDeleteEvent)
        Me.pnlHeader.Controls.Add(Me.btnAddEvent)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1066, 52)
        Me.pnlHeader.TabIndex = 0
        '
        'btnShowAllEvents
        '
        Me.btnShowAllEvents.AutoEllipsis = True
        Me.btnShowAllEvents.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnShowAllEvents.ComboItem = Nothing
        Me.btnShowAllEvents.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnShowAllEvents.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.DontShow
        Me.btnShowAllEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowAllEvents.ForeColor = System.Drawing.Color.Black
        Me.btnShowAllEvents.GlowColor = System.Drawing.Color.White
        Me.btnShowAllEvents.ICP = False
        Me.btnShowAllEvents.ICPComboCollectionName = ""
        Me.btnShowAllEvents.ICPSelectionTitle = ""
        Me.btnShowAllEvents.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.CaseEventType
        Me.btnShowAllEvents.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnShowAllEvents.Location = New System.Drawing.Point(409, 8)
        Me.btnShowAllEvents.Lookup = Nothing
        Me.btnShowAllEvents.Name = "btnShowAllEvents"
        Me.btnShowAllEvents.Selected_Silent = False
        Me.btnShowAllEvents.Size = New System.Drawing.Size(109, 38)
        Me.btnShowAllEvents.TabIndex = 221
        Me.btnShowAllEvents.Text = "SHOW ALL"
        '
        'btnAddSpecialEvent
        '
        Me.btnAddSpecialEvent.AutoEllipsis = True
        Me.btnAddSpecialEvent.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAddSpecialEvent.ComboItem = Nothing
        Me.btnAddSpecialEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddSpecialEvent.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.DontShow
        Me.btnAddSpecialEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSpecialEvent.ForeColor = System.Drawing.Color.Black
        Me.btnAddSpecialEvent.GlowColor = System.Drawing.Color.White
        Me.btnAddSpecialEvent.ICP = False
        Me.btnAddSpecialEvent.ICPComboCollectionName = ""
        Me.btnAddSpecialEvent.ICPSelectionTitle = ""
        Me.btnAddSpecialEvent.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.CaseEventType
        Me.btnAddSpecialEvent.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAddSpecialEvent.Location = New System.Drawing.Point(123, 8)
        Me.btnAddSpecialEvent.Lookup = Nothing
        Me.btnAddSpecialEvent.Name = "btnAddSpecialEvent"
        Me.btnAddSpecialEvent.Selected_Silent = False
        Me.btnAddSpecialEvent.Size = New System.Drawing.Size(165, 38)
        Me.btnAddSpecialEvent.TabIndex = 219
        Me.btnAddSpecialEvent.Tag = ""
        Me.btnAddSpecialEvent.Text = "ADD SPECIAL EVENT"
        '
        'btnDeleteEvent
        '
        Me.btnDeleteEvent.AutoEllipsis = True
        Me.btnDeleteEvent.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDeleteEvent.ComboItem = Nothing
        Me.btnDeleteEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteEvent.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.DontShow
        Me.btnDeleteEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteEvent.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteEvent.GlowColor = System.Drawing.Color.White
        Me.btnDeleteEvent.ICP = False
        Me.btnDeleteEvent.ICPComboCollectionName = ""
        Me.btnDeleteEvent.ICPSelectionTitle = ""
        Me.btnDeleteEvent.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.CaseEventType
        Me.btnDeleteEvent.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDeleteEvent.Location = New System.Drawing.Point(294, 8)
        Me.btnDeleteEvent.Lookup = Nothing
        Me.btnDeleteEvent.Name = "btnDeleteEvent"
        Me.btnDeleteEvent.Selected_Silent = False
        Me.btnDeleteEvent.Size = New System.Drawing.Size(109, 38)
        Me.btnDeleteEvent.TabIndex = 218
        Me.btnDeleteEvent.Tag = ""
        Me.btnDeleteEvent.Text = "DELETE"
        '
        'btnAddEvent
        '
        Me.btnAddEvent.AutoEllipsis = True
        Me.btnAddEvent.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAddEvent.ComboItem = Nothing
        Me.btnAddEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddEvent.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.DontShow
        Me.btnAddEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEvent.ForeColor = System.Drawing.Color.Black
        Me.btnAddEvent.GlowColor = System.Drawing.Color.White
        Me.btnAddEvent.ICP = False
        Me.btnAddEvent.ICPComboCollectionName = ""
        Me.btnAddEvent.ICPSelectionTitle = ""
        Me.btnAddEvent.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.CaseEventType
        Me.btnAddEvent.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAddEvent.Location = New System.Drawing.Point(8, 8)
        Me.btnAddEvent.Lookup = Nothing
        Me.btnAddEvent.Name = "btnAddEvent"
        Me.btnAddEvent.Selected_Silent = False
        Me.btnAddEvent.Size = New System.Drawing.Size(109, 38)
        Me.btnAddEvent.TabIndex = 220
        Me.btnAddEvent.Text = "ADD"
        '
        'ucEvents
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlBase)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ucEvents"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(1068, 771)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.EventsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeaderBase.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents EventsGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlHeaderBase As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents btnAddSpecialEvent As CourtControls.Touch.LookupButton
    Private WithEvents btnDeleteEvent As CourtControls.Touch.LookupButton
    Private WithEvents btnAddEvent As CourtControls.Touch.LookupButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents UltraSplitter1 As Infragistics.Win.Misc.UltraSplitter
    Private WithEvents btnShowAllEvents As CourtControls.Touch.LookupButton

End Class
