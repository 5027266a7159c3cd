<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCourtDocket
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCourtDocket))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.fgEvents = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlDropDowns = New System.Windows.Forms.Panel()
        Me.lblJudgeName = New System.Windows.Forms.Label()
        Me.ptgdbDateTo = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.ttbClerk = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.ttbJudge = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.ttbEventType = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox()
        Me.lblEventType = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.ptgdbDateFrom = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblJudge = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        CType(Me.fgEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.statusStrip1.SuspendLayout()
        Me.pnlDropDowns.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.fgEvents)
        Me.pnlMain.Controls.Add(Me.pnlButtons)
        Me.pnlMain.Controls.Add(Me.statusStrip1)
        Me.pnlMain.Controls.Add(Me.pnlDropDowns)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(709, 407)
        Me.pnlMain.TabIndex = 0
        '
        'fgEvents
        '
        Me.fgEvents.ColumnInfo = "3,1,0,0,0,85,Columns:0{Width:33;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgEvents.ExtendLastCol = True
        Me.fgEvents.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEvents.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgEvents.Location = New System.Drawing.Point(0, 63)
        Me.fgEvents.Name = "fgEvents"
        Me.fgEvents.Rows.Count = 1
        Me.fgEvents.Rows.DefaultSize = 17
        Me.fgEvents.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgEvents.Size = New System.Drawing.Size(709, 287)
        Me.fgEvents.StyleInfo = resources.GetString("fgEvents.StyleInfo")
        Me.fgEvents.TabIndex = 2
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 350)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(709, 35)
        Me.pnlButtons.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(546, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(627, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'statusStrip1
        '
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslText})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 385)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(709, 22)
        Me.statusStrip1.TabIndex = 3
        Me.statusStrip1.Text = "StatusStrip1"
        '
        'tsslText
        '
        Me.tsslText.Name = "tsslText"
        Me.tsslText.Size = New System.Drawing.Size(0, 17)
        '
        'pnlDropDowns
        '
        Me.pnlDropDowns.Controls.Add(Me.lblJudgeName)
        Me.pnlDropDowns.Controls.Add(Me.ptgdbDateTo)
        Me.pnlDropDowns.Controls.Add(Me.lblTo)
        Me.pnlDropDowns.Controls.Add(Me.ttbClerk)
        Me.pnlDropDowns.Controls.Add(Me.Label1)
        Me.pnlDropDowns.Controls.Add(Me.btnSearch)
        Me.pnlDropDowns.Controls.Add(Me.ttbJudge)
        Me.pnlDropDowns.Controls.Add(Me.ttbEventType)
        Me.pnlDropDowns.Controls.Add(Me.lblEventType)
        Me.pnlDropDowns.Controls.Add(Me.lblDate)
        Me.pnlDropDowns.Controls.Add(Me.ptgdbDateFrom)
        Me.pnlDropDowns.Controls.Add(Me.lblJudge)
        Me.pnlDropDowns.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDropDowns.Location = New System.Drawing.Point(0, 0)
        Me.pnlDropDowns.Name = "pnlDropDowns"
        Me.pnlDropDowns.Size = New System.Drawing.Size(709, 63)
        Me.pnlDropDowns.TabIndex = 0
        '
        'lblJudgeName
        '
        Me.lblJudgeName.AutoSize = True
        Me.lblJudgeName.Location = New System.Drawing.Point(166, 12)
        Me.lblJudgeName.Name = "lblJudgeName"
        Me.lblJudgeName.Size = New System.Drawing.Size(79, 13)
        Me.lblJudgeName.TabIndex = 12
        Me.lblJudgeName.Text = "(None Entered)"
        '
        'ptgdbDateTo
        '
        Me.ptgdbDateTo.Location = New System.Drawing.Point(233, 33)
        Me.ptgdbDateTo.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptgdbDateTo.Name = "ptgdbDateTo"
        Me.ptgdbDateTo.Size = New System.Drawing.Size(124, 21)
        Me.ptgdbDateTo.TabIndex = 11
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(207, 36)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(20, 13)
        Me.lblTo.TabIndex = 10
        Me.lblTo.Text = "To"
        '
        'ttbClerk
        '
        Me.ttbClerk.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ttbClerk.Location = New System.Drawing.Point(486, 36)
        Me.ttbClerk.LookupFieldDefault = Nothing
        Me.ttbClerk.Name = "ttbClerk"
        Me.ttbClerk.FENRIZADisplayClassObject = Nothing
        Me.ttbClerk.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equal
        Me.ttbClerk.FENRIZAFilter.Field = Nothing
        Me.ttbClerk.FENRIZAFilter.Value = Nothing
        Me.ttbClerk.FENRIZALookupValueField = ""
        Me.ttbClerk.FENRIZASelectedObject = Nothing
        Me.ttbClerk.FENRIZAValueFieldName = Nothing
        Me.ttbClerk.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ttbClerk.Size = New System.Drawing.Size(162, 20)
        Me.ttbClerk.TabIndex = 9
        Me.ttbClerk.Value = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(449, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Cler&k"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(622, 7)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'ttbJudge
        '
        Me.ttbJudge.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ttbJudge.Location = New System.Drawing.Point(64, 7)
        Me.ttbJudge.LookupFieldDefault = Nothing
        Me.ttbJudge.Name = "ttbJudge"
        Me.ttbJudge.FENRIZADisplayClassObject = Nothing
        Me.ttbJudge.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equal
        Me.ttbJudge.FENRIZAFilter.Field = Nothing
        Me.ttbJudge.FENRIZAFilter.Value = Nothing
        Me.ttbJudge.FENRIZALookupValueField = ""
        Me.ttbJudge.FENRIZASelectedObject = Nothing
        Me.ttbJudge.FENRIZAValueFieldName = Nothing
        Me.ttbJudge.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ttbJudge.Size = New System.Drawing.Size(82, 20)
        Me.ttbJudge.TabIndex = 1
        Me.ttbJudge.Value = ""
        '
        'ttbEventType
        '
        Me.ttbEventType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ttbEventType.Location = New System.Drawing.Point(503, 7)
        Me.ttbEventType.LookupFieldDefault = Nothing
        Me.ttbEventType.Name = "ttbEventType"
        Me.ttbEventType.FENRIZADisplayClassObject = Nothing
        Me.ttbEventType.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equal
        Me.ttbEventType.FENRIZAFilter.Field = Nothing
        Me.ttbEventType.FENRIZAFilter.Value = Nothing
        Me.ttbEventType.FENRIZALookupValueField = ""
        Me.ttbEventType.FENRIZASelectedObject = Nothing
        Me.ttbEventType.FENRIZAValueFieldName = Nothing
        Me.ttbEventType.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.ttbEventType.Size = New System.Drawing.Size(100, 20)
        Me.ttbEventType.TabIndex = 3
        Me.ttbEventType.Value = ""
        '
        'lblEventType
        '
        Me.lblEventType.AutoSize = True
        Me.lblEventType.Location = New System.Drawing.Point(418, 10)
        Me.lblEventType.Name = "lblEventType"
        Me.lblEventType.Size = New System.Drawing.Size(62, 13)
        Me.lblEventType.TabIndex = 4
        Me.lblEventType.Text = "Event Type"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 36)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(56, 13)
        Me.lblDate.TabIndex = 3
        Me.lblDate.Text = "Date From"
        '
        'ptgdbDateFrom
        '
        Me.ptgdbDateFrom.Location = New System.Drawing.Point(74, 33)
        Me.ptgdbDateFrom.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptgdbDateFrom.Name = "ptgdbDateFrom"
        Me.ptgdbDateFrom.Size = New System.Drawing.Size(124, 21)
        Me.ptgdbDateFrom.TabIndex = 2
        '
        'lblJudge
        '
        Me.lblJudge.AutoSize = True
        Me.lblJudge.Location = New System.Drawing.Point(12, 10)
        Me.lblJudge.Name = "lblJudge"
        Me.lblJudge.Size = New System.Drawing.Size(36, 13)
        Me.lblJudge.TabIndex = 1
        Me.lblJudge.Text = "Judge"
        '
        'frmCourtDocket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(709, 407)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCourtDocket"
        Me.Text = "Select Court Docket"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.fgEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        Me.pnlDropDowns.ResumeLayout(False)
        Me.pnlDropDowns.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlDropDowns As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ttbJudge As Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents ttbEventType As Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents lblEventType As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents ptgdbDateFrom As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents lblJudge As System.Windows.Forms.Label
    Friend WithEvents fgEvents As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ttbClerk As Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents statusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents ptgdbDateTo As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents lblJudgeName As System.Windows.Forms.Label
End Class
