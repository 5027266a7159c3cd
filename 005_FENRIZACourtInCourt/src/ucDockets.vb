' Shows and edits the dockets of one case out of a set of selected cases. Setting SelectedCases or
' DocketCase builds the two entry text boxes once. It then starts a background worker whose
' SetupDisplay call is marshalled back onto the grid's thread, where the case buttons and the
' sorted DocketEntry rows are rebuilt. Typing in the entry box fills an autocomplete list from the
' court's docket codes; Return, Tab or FinishEdit saves a new docket, or the one loaded by Edit,
' then calls the host's update action and redisplays. Header clicks change the control's own sort
' column and order instead of letting the grid sort. Only the two-action constructor creates the
' date converter, the callbacks and the display delegate.
Imports CourtControls = FENRIZA.Court.CourtControls

Public Class ucDockets
    ''' <summary>
    ''' One grid row bound through DataSource. Docket keeps the business object so Edit, Delete and
    ''' the images check can reach it from the selected row. DocketNumber is a position number
    ''' computed in SetupDisplay, not a stored value.
    ''' </summary>
    Public Class DocketEntry
        Public Property Docket As Business.cCaseDocket
        Public Property DocketNumber As Int32
        Public Property DocketDate As Date
        Public Property DocketText As String
        Public Property CaseDocketID As Integer
        ''' <summary>
        ''' SetupDisplay sets this from DocumentCount &gt; 0, and it picks the Checked or NotChecked
        ''' style for column 2 of the row.
        ''' </summary>
        Public Property Images As Boolean = False
    End Class

    Protected Enum DocketColumns
        CaseDocketID
        DocketNumber
        DocketDate
        DocketText
    End Enum

    ''' <summary>
    ''' Grid column indices.
    ''' </summary>
    Public Enum eColumnNameFGDockets
        ''' <summary>
        ''' These indices are used both to style cells and to choose sort keys. BeforeSort compares
        ''' e.Col against DocketDate and DocketText, so renumbering them changes which header clicks
        ''' reorder the rows.
        ''' </summary>
        DocketNumber = 1
        Images = 2
        DocketDate = 3
        DocketText = 4
    End Enum

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' showDocketLookups is invoked on F12 with the case's dockets and the entry box. UpdateTab is
    ''' invoked after each save, delete or date pick. CreateConverters must run here, before
    ''' anything reads DocketDateConverter.
    ''' </summary>
    Public Sub New(ByVal showDocketLookups As Action(Of Business.cCaseDockets, CourtControls.DocketEntryTextBox), ByVal UpdateTab As Action)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Call CreateConverters()

        _updateTab = UpdateTab

        _showLookups = showDocketLookups

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Checked Document Style
        '''' Add new cell style
        Dim tCellStyle As C1.Win.C1FlexGrid.CellStyle
        ' Three named styles are registered once per control. SetupDisplay applies "First" to
        ' column 1 and either "Checked" or "NotChecked" to column 2 of every data row.
        tCellStyle = fgDockets.Styles.Add("Checked")
        '''' Set display
        With tCellStyle
            .Display = Drawing.StringAlignment.Center
            .BackgroundImage = My.Resources.Document_16
            .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            .BackColor = Color.DarkGray
            .Border.Color = Color.Gray
        End With
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' NOT Checked Document Style
        '''' Add new cell style
        tCellStyle = fgDockets.Styles.Add("NotChecked")
        '''' Set display
        With tCellStyle
            .Display = Drawing.StringAlignment.Center
            ' Matches Checked except for the image, so rows without documents keep the same
            ' background and border.
            .BackgroundImage = Nothing
            .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            .BackColor = Color.DarkGray
            .Border.Color = Color.Gray
        End With
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Set First Column Style
        '''' Add new cell style
        tCellStyle = fgDockets.Styles.Add("First")
        '''' Set display
        With tCellStyle
            .Display = Drawing.StringAlignment.Near
            .BackColor = Color.DarkGray
            .ForeColor = Color.Black
            .Border.Color = Color.Gray
        End With
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        fgDockets.Styles.Normal.WordWrap = True
        ' Word wrap is set on both Style and StyleDisplay of the text column so that AutoSizeRows
        ' in FgDockets_ResizeRowsForDocketText can grow each row to fit long docket text.
        fgDockets.Cols(eColumnNameFGDockets.DocketText).StyleDisplay.WordWrap = True
        fgDockets.Cols(eColumnNameFGDockets.DocketText).Style.WordWrap = True

        fgDockets.Cols(eColumnNameFGDockets.DocketText).Style.Trimming = Drawing.StringTrimming.Word
        fgDockets.Cols(eColumnNameFGDockets.DocketText).StyleDisplay.Trimming = Drawing.StringTrimming.Word

        '-- set the color scheme to the grid
        CourtGlobals.SetGridColorsICP(fgDockets)

        ' Stored so that SetupDisplay can re-invoke itself on the grid's thread when the
        ' background worker calls it.
        _delSetupDisplay = New SetupDisplayAsync(AddressOf SetupDisplay)
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Both boxes are created in the DocketCase setter, and their Handles clauses only take effect
    ''' once assigned. Until a case is set they are Nothing, so FocusText, ClearAdd and SearchText
    ''' need a case first.
    ''' </summary>
    Private WithEvents _docketEntry As CourtControls.DocketEntryTextBox
    Private WithEvents _docketSearch As CourtControls.DocketEntryTextBox

    Private _docketCase As Business.cCase = Nothing
    Private _selectedCases As List(Of Business.cCase) = Nothing
    Private _selectedDate As Date = Date.MinValue
    ''' <summary>
    ''' True while the pointer is over the autocomplete list. LostFocus of the entry box then leaves
    ''' the list open so a click on it can land.
    ''' </summary>
    Private _isMouseOver As Boolean = False
    Private _showLookups As Action(Of Business.cCaseDockets, CourtControls.DocketEntryTextBox)
    Private _updateTab As Action
    ''' <summary>
    ''' Edit sets both fields; AddDocketButton_Click then saves onto _editSelected.Docket instead of
    ''' creating a docket. ClearAdd resets both.
    ''' </summary>
    Private _editClicked As Boolean = False
    Private _editSelected As DocketEntry = Nothing

    ' Delegates to set the contents of the display
    Private _delSetupDisplay As SetupDisplayAsync = Nothing

    Protected Property DocketDateConverter As FENRIZA_Date_String_Converter = Nothing

    ''' <summary>
    ''' The default is date descending. BeforeSort changes these fields and SetupDisplay reads them
    ''' to order and number the rows.
    ''' </summary>
    Private _SortColumn As eColumnNameFGDockets = eColumnNameFGDockets.DocketDate
    Private _SortOrder As C1.Win.C1FlexGrid.SortFlags = C1.Win.C1FlexGrid.SortFlags.Descending


    ''' <summary>
    ''' Only the DocketCase setter reads this flag.
    ''' </summary>
    Public Property ForceReload As Boolean = False

    Public Property DocketCase As Business.cCase
        Get
            Return _docketCase
        End Get
        Set(value As Business.cCase)
            ' Only a Nothing value is ever skipped here. The CaseID comparison is reached only
            ' when value is Nothing, so assigning the same case again always reloads. Nothing is
            ' skipped even when ForceReload is set.
            If value Is Nothing Then
                Exit Property
            End If
            If (value Is Nothing AndAlso
                _docketCase IsNot Nothing AndAlso
                (value Is Nothing OrElse
                 value.CaseID = _docketCase.CaseID)) AndAlso
               Not ForceReload Then
                Exit Property
            End If
            If value IsNot Nothing Then
                ' Setup necessary items
                If _docketEntry Is Nothing Then
                    ' The entry boxes are built on the first case only. Later cases just update
                    ' CourtType, so the handlers and panel placement carry over between case
                    ' switches.
                    _docketEntry = New CourtControls.DocketEntryTextBox(value.CourtType, CourtControls.DocketEntryTextBox.DocketEntryText.Docket)
                    _docketEntry.Multiline = False
                    _docketEntry.BorderStyle = BorderStyle.Fixed3D
                    _docketEntry.AcceptsTab = False
                    _docketEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 11)
                    _docketEntry.Dock = DockStyle.Fill
                    Panel2.Controls.Add(_docketEntry)
                    _docketEntry.BringToFront()
                Else
                    _docketEntry.CourtType = value.CourtType
                End If

                If _docketSearch Is Nothing Then
                    _docketSearch = New CourtControls.DocketEntryTextBox(value.CourtType, CourtControls.DocketEntryTextBox.DocketEntryText.Docket)
                    _docketSearch.Multiline = False
                    _docketSearch.BorderStyle = BorderStyle.Fixed3D
                    _docketSearch.AcceptsTab = False
                    _docketSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 11)
                    _docketSearch.Dock = DockStyle.Fill
                    ' Autocomplete is off in the search box because its text feeds FindNextDocket
                    ' rather than a docket code.
                    _docketSearch.EnableAutoComplete = False
                    Panel5.Controls.Add(_docketSearch)
                    _docketSearch.BringToFront()
                Else
                    _docketSearch.CourtType = value.CourtType
                End If

            End If

            ' The reload runs on a worker thread, so the setter returns before the grid has been
            ' refilled.
            _docketCase = value
            Async_SetupDisplay()
        End Set
    End Property

    Public Property SelectedCases As List(Of Business.cCase)
        Get
            Return _selectedCases
        End Get
        Set(value As List(Of Business.cCase))
            _selectedCases = value
            ' An empty list yields Nothing. The DocketCase setter ignores Nothing, so the
            ' previously shown case stays on screen.
            DocketCase = _selectedCases.FirstOrDefault()
        End Set
    End Property

    Private Property SearchText As String
        Get
            ' The text is trimmed here, and DocketSearchBox_Click writes the trimmed form back
            ' into the box.
            Return _docketSearch.Text.Trim()
        End Get
        Set(value As String)
            _docketSearch.Text = value
        End Set
    End Property

#End Region

#Region "Date Selection"
    ''' <summary>
    ''' A dialog result other than OK leaves the date unchanged. _updateTab is invoked in every
    ''' case, even when the sender is not a GlassButton.
    ''' </summary>
    Private Sub HandleDateChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDocketDate.Click
        Dim btn As CourtControls.Touch.GlassButton = TryCast(sender, CourtControls.Touch.GlassButton)
        If btn IsNot Nothing Then
            Dim calendarDate As Date = Date.MinValue
            Dim isCasting As Boolean = False
            ' calendarDate is always MinValue at this test, so the calendar always opens on today.
            If calendarDate = Date.MinValue Then
                calendarDate = Date.Now
            End If
            Using frm As New frmShowCalendar(calendarDate, "Docket Date")
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.BackColor = Color.Gainsboro
                If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    ' Setting DateValue writes the date into txtDocketDate through the converter.
                    ' AddDocketButton_Click reads it back on save.
                    DocketDateConverter.DateValue = frm.SelectedDate
                End If
            End Using
        End If
        _updateTab.Invoke()
    End Sub

    Private Sub CreateConverters()
        ' Binds txtDocketDate with the MM/dd/yyyy format. AddDocketButton_Click, ClearAdd and Edit
        ' go through DateValue rather than the text box.
        DocketDateConverter = New FENRIZA_Date_String_Converter(txtDocketDate, "MM/dd/yyyy")
    End Sub
#End Region

#Region "SetupDisplay"
    Public Sub FocusText()
        ' _docketEntry exists only after a case has been assigned.
        _docketEntry.Focus()
    End Sub

    ''' <summary>
    ''' A new worker is made per call, so overlapping reloads each run to completion. Its handlers
    ''' are removed and it is disposed in the completion handler.
    ''' </summary>
    Private Sub Async_SetupDisplay()
        Dim bkg As New System.ComponentModel.BackgroundWorker
        AddHandler bkg.DoWork, AddressOf Handle_DoWork_SetupDisplay
        AddHandler bkg.RunWorkerCompleted, AddressOf Handle_WorkCompleted_SetupDisplay
        bkg.RunWorkerAsync()

    End Sub

    Private Sub Handle_DoWork_SetupDisplay(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Runs on a pool thread. SetupDisplay sees InvokeRequired and blocks on Invoke until the
        ' UI thread has rebuilt the grid, so an exception thrown during the rebuild reaches the
        ' completion handler as e.Error.
        SetupDisplay()
    End Sub

    Private Sub Handle_WorkCompleted_SetupDisplay(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim bkg As System.ComponentModel.BackgroundWorker = TryCast(sender, System.ComponentModel.BackgroundWorker)
        If bkg IsNot Nothing Then
            ' Detaching the handlers before disposal drops the worker's references to this
            ' control.
            RemoveHandler bkg.DoWork, AddressOf Handle_DoWork_SetupDisplay
            RemoveHandler bkg.RunWorkerCompleted, AddressOf Handle_WorkCompleted_SetupDisplay
            bkg.Dispose()
        End If
        ' A load cut short by the screen closing has no grid left to show its error on.
        If e.Error IsNot Nothing AndAlso Not fgDockets.IsDisposed Then
            MessageBox.Show(e.Error.Message, "Dockets", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Sub SetupDisplay()
        If fgDockets.InvokeRequired Then
            ' The delegate takes no arguments and reruns this method on the UI thread, where
            ' InvokeRequired is False.
            fgDockets.Invoke(_delSetupDisplay)
        Else
            ' Case buttons are rebuilt first so the highlighted button matches the DocketCase
            ' being listed.
            SetupFlowLayoutPanel()
            ' caseCount numbers the rows. With 5 dockets sorted by date descending, index 0 gets 5
            ' - 0 = 5 and the oldest gets 1; ascending gives 1 + index, so the oldest is again 1.
            ' A docket therefore keeps its number in both orders.
            Dim caseCount As Integer = DocketCase.CaseDockets.Count()

            Select Case _SortColumn
                Case eColumnNameFGDockets.DocketDate
                    If _SortOrder = C1.Win.C1FlexGrid.SortFlags.Descending Then
                        fgDockets.DataSource = DocketCase.CaseDockets.OrderByDescending(Function(x) x.DocketDate).ThenByDescending(Function(x) x.DocketSequenceNumber).Select(Function(x, index) New DocketEntry With {.CaseDocketID = x.CaseDocketID, .Docket = x, .Images = (x.DocumentCount > 0), .DocketDate = x.DocketDate, .DocketNumber = caseCount - index, .DocketText = x.DocketText}).ToList
                    Else
                        fgDockets.DataSource = DocketCase.CaseDockets.OrderBy(Function(x) x.DocketDate).ThenBy(Function(x) x.DocketSequenceNumber).Select(Function(x, index) New DocketEntry With {.CaseDocketID = x.CaseDocketID, .Docket = x, .Images = (x.DocumentCount > 0), .DocketDate = x.DocketDate, .DocketNumber = 1 + index, .DocketText = x.DocketText}).ToList
                    End If
                Case eColumnNameFGDockets.DocketText
                    Dim dataSet As List(Of DocketEntry)
                    ' For the text sort, dataSet holds the date-descending numbering, and each row
                    ' looks up its number by matching date and text. Numbers thus stay the
                    ' chronological ones: a docket shown as 3 in date order still shows 3 when
                    ' sorted by text. Two dockets with the same date and text both take the first
                    ' match's number.
                    dataSet = DocketCase.CaseDockets.OrderByDescending(Function(x) x.DocketDate).ThenByDescending(Function(x) x.DocketSequenceNumber).Select(Function(x, index) New DocketEntry With {.DocketDate = x.DocketDate, .DocketNumber = caseCount - index, .DocketText = x.DocketText}).ToList
                    If _SortOrder = C1.Win.C1FlexGrid.SortFlags.Descending Then
                        fgDockets.DataSource = DocketCase.CaseDockets.OrderByDescending(Function(x) x.DocketText).ThenByDescending(Function(x) x.DocketSequenceNumber).Select(Function(x, index) New DocketEntry With {.CaseDocketID = x.CaseDocketID, .Docket = x, .Images = (x.DocumentCount > 0), .DocketDate = x.DocketDate, .DocketNumber = (From y In dataSet Where (y.DocketDate = x.DocketDate AndAlso y.DocketText = x.DocketText)).FirstOrDefault.DocketNumber, .DocketText = x.DocketText}).ToList
                    Else
                        fgDockets.DataSource = DocketCase.CaseDockets.OrderBy(Function(x) x.DocketText).ThenBy(Function(x) x.DocketSequenceNumber).Select(Function(x, index) New DocketEntry With {.CaseDocketID = x.CaseDocketID, .Docket = x, .Images = (x.DocumentCount > 0), .DocketDate = x.DocketDate, .DocketNumber = (From y In dataSet Where (y.DocketDate = x.DocketDate AndAlso y.DocketText = x.DocketText)).FirstOrDefault.DocketNumber, .DocketText = x.DocketText}).ToList
                    End If
            End Select

            ' Styling runs only when there are data rows beyond the fixed header rows.
            If fgDockets.Rows.Count > fgDockets.Rows.Fixed Then
                For rr As Integer = fgDockets.Rows.Fixed To fgDockets.Rows.Count - 1
                    fgDockets.SetCellStyle(rr, 1, "First")
                    ' The bound Images value is read by column name, so this does not depend on
                    ' where that column sits.
                    If FENRIZALib.Conversion.CBoolFromObj(fgDockets.Rows(rr)("Images")) Then
                        fgDockets.SetCellStyle(rr, 2, "Checked")
                    Else
                        fgDockets.SetCellStyle(rr, 2, "NotChecked")
                    End If
                Next
                ' New data replaces the rows, so their heights must be refitted after every
                ' reload.
                Call FgDockets_ResizeRowsForDocketText()
            End If


        End If
    End Sub

    Private Sub SetupFlowLayoutPanel()
        ' Adds one button per selected case, with the current case in orange. The button text is
        ' the case number, which FlowLayoutPanel1Button_Click uses to find the case. Two selected
        ' cases with the same number both resolve to the first.
        If SelectedCases IsNot Nothing Then
            ClearFlowLayoutPanel()
            For Each selCase As Business.cCase In SelectedCases
                Dim btn As New CourtControls.Touch.GlassButton
                If selCase.CaseID = DocketCase.CaseID Then
                    btn.BackColor = Color.DarkOrange
                Else
                    btn.BackColor = Color.FromArgb(55, 121, 205)
                End If
                btn.Padding = New System.Windows.Forms.Padding(7)
                btn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10)
                btn.ForeColor = Color.Black
                btn.InnerBorderColor = Color.DarkSlateGray
                btn.Size = New System.Drawing.Size(120, 40)
                btn.TabIndex = 0
                btn.Tag = "False"
                btn.Text = selCase.CaseNumber
                AddHandler btn.Click, AddressOf FlowLayoutPanel1Button_Click
                FlowLayoutPanel1.Controls.Add(btn)
            Next
        End If
    End Sub

    Public Sub ClearFlowLayoutPanel()
        Dim oldButtons As New List(Of CourtControls.Touch.GlassButton)
        ' Buttons are gathered and unhooked before Controls.Clear, because clearing a collection
        ' does not dispose its controls. They are disposed afterwards.
        For Each ctl As Control In FlowLayoutPanel1.Controls
            If TypeOf ctl Is CourtControls.Touch.GlassButton Then
                RemoveHandler ctl.Click, AddressOf FlowLayoutPanel1Button_Click
                oldButtons.Add(DirectCast(ctl, CourtControls.Touch.GlassButton))
            End If
        Next
        FlowLayoutPanel1.Controls.Clear()
        For Each oldBtn As CourtControls.Touch.GlassButton In oldButtons
            Dim oldFont As System.Drawing.Font = oldBtn.Font
            oldBtn.Dispose()
            ' Each button was given its own Font in SetupFlowLayoutPanel, so the font is disposed
            ' together with its button.
            oldFont.Dispose()
        Next
    End Sub

#End Region

#Region "Entry"
    ''' <summary>
    ''' Resets the date to today, empties the entry box and leaves edit mode, so the next save
    ''' creates a new docket.
    ''' </summary>
    Public Sub ClearAdd()
        DocketDateConverter.DateValue = Date.Now.Date
        _docketEntry.Text = String.Empty

        _editClicked = False
        _editSelected = Nothing
    End Sub

    ''' <summary>
    ''' Clears the list first and returns True only when it ends with items. Matching is
    ''' case-insensitive on code or text among active, non-auto codes, and results are sorted by the
    ''' shown "CODE - TEXT". For example, typing "mot" matches any code whose code or text contains
    ''' "MOT".
    ''' </summary>
    Private Function PopulateListBoxAutoComplete(ByVal text As String) As Boolean
        listBoxAutoComplete.Items.Clear()
        ' This is to make sure the onscreen list box expands past the visible screen's right hand side
        listBoxAutoComplete.AutoAdjustWidthForItems = True
        If (DocketCase.CaseDockets IsNot Nothing AndAlso
            DocketCase.CaseDockets.ParentCase IsNot Nothing AndAlso
            DocketCase.CaseDockets.ParentCase.CourtType IsNot Nothing) AndAlso
           DocketCase.CaseDockets.ParentCase.CourtType.DocketCodes IsNot Nothing Then

            ' Empty text leaves the list empty and returns False, which makes KeyUp hide it.
            If Not String.IsNullOrEmpty(text) Then
                Dim CourtDocketCodes As List(Of Business.cDocketCode) = (From x In DocketCase.CourtType.DocketCodes Where (x.Active AndAlso (Not x.AutoDocket))).ToList
                Dim filteredList As New List(Of CourtControls.FENRIZAListBoxItem)
                For Each dc As Business.cDocketCode In CourtDocketCodes
                    If dc.DocketCode.ToUpper.Contains(text.ToUpper) OrElse dc.DocketText.ToUpper.Contains(text.ToUpper) Then
                        ' Text is the "code - text" shown in the list. Value is the bare code,
                        ' which SelectedIndexChanged copies into the entry box.
                        filteredList.Add(New CourtControls.FENRIZAListBoxItem(String.Format("{0} - {1}", dc.DocketCode, dc.DocketText), dc.DocketCode))
                    End If
                Next
                filteredList.Sort(Function(p1, p2) p1.Text.CompareTo(p2.Text))
                If filteredList.Count > 0 Then
                    For Each item As CourtControls.FENRIZAListBoxItem In filteredList
                        listBoxAutoComplete.Items.Add(item)
                    Next
                    listBoxAutoComplete.DisplayMember = "Text"
                    listBoxAutoComplete.ValueMember = "Value"
                End If

            End If
            Return (listBoxAutoComplete.Items.Count > 0)
        End If
        Return False
    End Function

    ''' <summary>
    ''' When the entry box has resolved a DocketCodeID, its text is replaced by that code's full
    ''' docket text. A Load result above 0 is taken as found.
    ''' </summary>
    Private Sub FillDocketText()
        If _docketEntry.DocketCodeID > 0 Then
            Dim docketCD As New Business.cDocketCode(CourtGlobals.Globals.Database, CourtGlobals.Globals)
            If docketCD.Load(_docketEntry.DocketCodeID) > 0 Then
                _docketEntry.Text = docketCD.DocketText
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects every data row whose docket text contains str, ignoring case. It selects the first
    ''' match below the current top row, otherwise the first match overall. With matches at rows 2,
    ''' 5 and 9: from row 5 it goes to 9; from row 9, if 9 is the last row the start resets to the
    ''' first data row and it goes to 2.
    ''' </summary>
    Public Sub FindNextDocket(ByVal str As String)
        Try
            System.Windows.Forms.Application.UseWaitCursor = True
            Dim currentRow As C1.Win.C1FlexGrid.Row
            Dim iCurrentRow As Integer = 0
            Dim iUltimateRow As Integer = fgDockets.Rows.Count - 1
            iCurrentRow = fgDockets.Selection.TopRow
            ' Starting from the last row restarts the search at the top.
            If iCurrentRow = -1 Or iCurrentRow = iUltimateRow Then
                iCurrentRow = fgDockets.Rows.Fixed
            End If
            If iCurrentRow < fgDockets.Rows.Fixed Then Exit Sub
            If Not iCurrentRow < fgDockets.Rows.Count Then
                Exit Sub
            Else
                currentRow = fgDockets.Rows(iCurrentRow)
            End If

            Dim foundFlag As Boolean = False

            Dim lookUpRows As New List(Of Integer)

            For x As Integer = fgDockets.Rows.Fixed To fgDockets.Rows.Count - 1
                currentRow = fgDockets.Rows(x)
                Dim docketName As String = Nothing
                ' A grid row is matched back to a case docket by comparing its text and the
                ' ToString of its date with the cell values.
                docketName = _docketCase.CaseDockets.FirstOrDefault(Function(item) (item.DocketText = currentRow(eColumnNameFGDockets.DocketText).ToString() AndAlso item.DocketDate.ToString() = currentRow(eColumnNameFGDockets.DocketDate).ToString())).DocketText

                If Not String.IsNullOrEmpty(docketName) Then
                    If (docketName.ToUpper().IndexOf(str.ToUpper()) > -1) Then
                        lookUpRows.Add(currentRow.Index)
                    End If
                End If
            Next

            If lookUpRows.Count > 0 Then
                ' FirstOrDefault gives 0 when no later match exists. That falls back to the first
                ' match, so repeated searches wrap around.
                Dim rowIndex As Integer = lookUpRows.FirstOrDefault(Function(x) (x > iCurrentRow))
                If rowIndex <= 0 Then
                    rowIndex = lookUpRows.FirstOrDefault()
                End If
                fgDockets.Row = rowIndex
                foundFlag = True
            End If

            If Not foundFlag Then
                ' The Finally block still resets the wait cursor on this early exit.
                System.Windows.Forms.MessageBox.Show("Docket containing """ + str + """ not found", "Not Found", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

        Finally
            ' reset cursor to default
            Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub

    Private Sub FgDockets_ResizeRowsForDocketText()
        If fgDockets IsNot Nothing AndAlso
           fgDockets.Rows IsNot Nothing AndAlso
           fgDockets.Rows.Count > fgDockets.Rows.Fixed Then

            ' Only the text column is measured, from the first data row to the last.
            fgDockets.AutoSizeRows(fgDockets.Rows.Fixed,
            eColumnNameFGDockets.DocketText,
            fgDockets.Rows.Count - 1,
            eColumnNameFGDockets.DocketText)
        End If
    End Sub


#End Region

#Region "Buttons"

    ''' <summary>
    ''' Has no Handles clause; KeyDown and FinishEdit call it. Blank entry text is ignored. In edit
    ''' mode with no row captured, nothing is saved, but the tab update, clearing and redisplay
    ''' still run.
    ''' </summary>
    Private Sub AddDocketButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (Not String.IsNullOrEmpty(_docketEntry.Text.Trim())) Then
            If Not _editClicked Then
                Dim newDocket As Business.cCaseDocket = DocketCase.CaseDockets.CreateNew
                ' The new docket takes its ICPEventID from the case, and its creator and create
                ' time from the current user and the database clock.
                newDocket.ICPEventID = DocketCase.ICPEventID
                With newDocket
                    .CreateByUserID = CourtGlobals.Globals.Database.CurrentUser.PartyID
                    .CreateDate = CourtGlobals.Globals.Database.GetCurrentDateTime
                    .CaseID = DocketCase.CaseID
                    .DocketDate = DocketDateConverter.DateValue
                    .DocketCodeID = _docketEntry.DocketCodeID
                    .DocketText = _docketEntry.Text
                    .Save()
                End With
            ElseIf _editSelected IsNot Nothing Then
                With _editSelected.Docket
                    .DocketDate = DocketDateConverter.DateValue
                    .DocketCodeID = _docketEntry.DocketCodeID
                    .DocketText = _docketEntry.Text
                    .Save()
                End With
            End If
            ' Runs on the UI thread, so SetupDisplay is called directly instead of through the
            ' worker.
            _updateTab.Invoke()
            ClearAdd()
            SetupDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Three rights are checked in order: the general delete right, ViewSealedCaseDocketText for
    ''' sealed dockets, and CaseDocketDeleteImage for dockets with documents. Row 0 is skipped as
    ''' the header.
    ''' </summary>
    Private Sub DeleteDocketButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteDocketButton.Click
        If (Not CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("DeleteCaseDocket")) Then
            MessageBox.Show("Your role does not have access to delete case dockets.", "Action Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If fgDockets.Row > 0 Then
            ' The grid row's DataSource is the bound DocketEntry built in SetupDisplay.
            Dim selected As DocketEntry = TryCast(fgDockets.Rows(fgDockets.Row).DataSource, DocketEntry)
            If selected IsNot Nothing Then
                If (selected.Docket.IsSealed AndAlso
                    (Not CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("ViewSealedCaseDocketText"))) Then
                    MessageBox.Show("Your role does not have access to delete sealed case dockets.", "Action Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    If (selected.Docket.Documents(0).Count() > 0 AndAlso
                        (Not CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("CaseDocketDeleteImage"))) Then
                        MessageBox.Show("Your role does not have access to delete case dockets with images.", "Action Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        selected.Docket.Delete(True)
                        _updateTab.Invoke()
                        SetupDisplay()
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Loads the selected row into the entry box and the date converter. The next save overwrites
    ''' that docket instead of adding a new one.
    ''' </summary>
    Private Sub EditDocketButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If fgDockets.Row > 0 Then
            _editClicked = True
            _editSelected = TryCast(fgDockets.Rows(fgDockets.Row).DataSource, DocketEntry)
            _docketEntry.DocketCodeID = _editSelected.Docket.DocketCodeID
            _docketEntry.Text = _editSelected.DocketText
            DocketDateConverter.DateValue = _editSelected.DocketDate
            _selectedDate = _editSelected.DocketDate.Date
        End If
    End Sub

    ''' <summary>
    ''' Every key first clears SuppressDocketCodeCheck. Up and Down do nothing here because KeyDown
    ''' moves the list selection.
    ''' </summary>
    Private Sub DocketTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _docketEntry.KeyUp
        _docketEntry.SuppressDocketCodeCheck = False
        If e.KeyCode = Windows.Forms.Keys.Up Then
        ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
        ElseIf e.KeyCode = Windows.Forms.Keys.Delete Or e.KeyCode = Windows.Forms.Keys.Back Then
            ' If the user presses delete or backspace, then hide the autocomplete list box
            If PopulateListBoxAutoComplete(_docketEntry.Text) Then
                listBoxAutoComplete.BringToFront()
                listBoxAutoComplete.Show()
            Else
                _isMouseOver = False

                listBoxAutoComplete.Hide()
            End If
        Else
            ' Digit codes 48–57 and letter codes 65–90 fall through to refresh the list. Codes
            ' below 48, the 58–64 and 91–96 ranges, and codes above 122 other than the listed
            ' keypad digits return early.
            If (e.KeyValue < 48 OrElse
                (e.KeyValue >= 58 AndAlso e.KeyValue <= 64) OrElse
                (e.KeyValue >= 91 AndAlso e.KeyValue <= 96)) OrElse
               (e.KeyValue > 122 AndAlso
                e.KeyData <> Keys.NumPad0 AndAlso
                e.KeyData <> Keys.NumPad1 AndAlso
                e.KeyData <> Keys.NumPad2 AndAlso
                e.KeyData <> Keys.NumPad3 AndAlso
                e.KeyData <> Keys.NumPad4 AndAlso
                e.KeyData <> Keys.NumPad5 AndAlso
                e.KeyData <> Keys.NumPad6 AndAlso
                e.KeyData <> Keys.NumPad7 AndAlso
                e.KeyData <> Keys.NumPad8 AndAlso
                e.KeyData <> Keys.NumPad9) Then
                Return
            End If
            ' If the user types a number, letter, symbols then try to autofill the autoComplete list
            If PopulateListBoxAutoComplete(_docketEntry.Text) Then
                ' SuppressDocketCodeCheck is set only when more than one suggestion is shown.
                If listBoxAutoComplete.Items.Count() > 1 Then
                    _docketEntry.SuppressDocketCodeCheck = True
                End If
                listBoxAutoComplete.BringToFront()
                listBoxAutoComplete.Show()
            Else
                _isMouseOver = False

                listBoxAutoComplete.Hide()
            End If
        End If
    End Sub

    ''' <summary>
    ''' While the pointer is over the list, it stays open so a click on it can select an item.
    ''' </summary>
    Private Sub DocketTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _docketEntry.LostFocus
        If Not _isMouseOver Then
            If listBoxAutoComplete.Visible Then
                _isMouseOver = False
                listBoxAutoComplete.Hide()
            End If
        End If
        ' Re-enabled every time focus leaves. KeyDown turns it off after a pick from the list.
        _docketEntry.EnableCheckDocketCode = True
    End Sub

    Private Sub DocketTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _docketEntry.KeyDown
        ' Return or Tab with non-empty text and no list selection treats the text as final. An
        ' exact, case-insensitive match to a global docket code is expanded to its docket text
        ' when CheckDocketCode agrees.
        If (((e.KeyCode = Windows.Forms.Keys.Return) OrElse (e.KeyCode = Windows.Forms.Keys.Tab)) AndAlso (((listBoxAutoComplete.Visible AndAlso listBoxAutoComplete.SelectedIndex < 0)) OrElse (Not listBoxAutoComplete.Visible))) AndAlso Not String.IsNullOrEmpty(_docketEntry.Text) Then
            listBoxAutoComplete.Hide()
            Dim dc As Business.cDocketCode = CourtGlobals.Globals.DocketCodes.FirstOrDefault(Function(x) String.Compare(x.DocketCode, _docketEntry.Text, True) = 0)
            If dc IsNot Nothing Then
                ' A code that finishes the entry was saved by FinishEdit, which emptied the box.
                If _docketEntry.CheckDocketCode(e) AndAlso _docketEntry.TextLength > 0 Then
                    _docketEntry.Text = dc.DocketText
                    _docketEntry.SelectionStart = _docketEntry.Text.Length
                    _docketEntry.SelectionLength = 0
                End If
            End If
            ' Text containing "@" is not saved here, but the key is still marked handled.
            If Not (_docketEntry.Text.Contains("@")) Then
                AddDocketButton_Click(Me, EventArgs.Empty)
                _docketEntry.StartEditClearVariables()
            End If
            e.Handled = True
        Else
            If e.KeyCode = Windows.Forms.Keys.F12 Then
                ' F12 hands the case's dockets and the entry box to the host's lookup callback.
                _showLookups.Invoke(DocketCase.CaseDockets, _docketEntry)
            End If
            If e.KeyCode = Windows.Forms.Keys.Up Then
                If listBoxAutoComplete.Visible Then
                    ' Up and Down move the list selection within its bounds and mark the key
                    ' handled so the caret does not move.
                    If listBoxAutoComplete.SelectedIndex > 0 Then
                        listBoxAutoComplete.SelectedIndex -= 1
                    End If
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
                If listBoxAutoComplete.Visible Then
                    If listBoxAutoComplete.SelectedIndex < (listBoxAutoComplete.Items.Count() - 1) Then
                        listBoxAutoComplete.SelectedIndex += 1
                    End If
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Windows.Forms.Keys.Delete Or e.KeyCode = Windows.Forms.Keys.Back Then
                Exit Sub
            ElseIf e.KeyCode = Windows.Forms.Keys.ShiftKey Then
                Exit Sub
            ElseIf e.KeyValue < 48 OrElse
                ((e.KeyValue >= 58 AndAlso e.KeyValue <= 64) OrElse
                 (e.KeyValue >= 91 AndAlso e.KeyValue <= 96)) OrElse
                e.KeyValue > 122 Then
                ' Other non-alphanumeric keys close an open list. Return, Tab or Space with a
                ' selection also copy the bare code into the box, which FillDocketText then
                ' expands when a code id has been resolved.
                If listBoxAutoComplete.Visible Then
                    If e.KeyCode = Windows.Forms.Keys.Return OrElse e.KeyCode = Windows.Forms.Keys.Tab OrElse e.KeyCode = Windows.Forms.Keys.Space Then
                        If (listBoxAutoComplete.SelectedIndex >= 0) Then
                            _docketEntry.Text = DirectCast(listBoxAutoComplete.SelectedItem, CourtControls.FENRIZAListBoxItem).Value
                            e.Handled = True
                        End If
                    End If
                    ' Restored to True in DocketTextBox_LostFocus.
                    _docketEntry.EnableCheckDocketCode = False
                    _isMouseOver = False
                    listBoxAutoComplete.Hide()
                    FillDocketText()
                End If
            End If
        End If


    End Sub

    Protected Sub listBoxAutoComplete_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles listBoxAutoComplete.KeyDown

    End Sub

    Protected Sub listBoxAutoComplete_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles listBoxAutoComplete.DoubleClick
        ' SelectedIndexChanged has already copied the code, so a double-click only closes the list
        ' and expands the text.
        If listBoxAutoComplete.SelectedItems.Count = 1 Then
            _isMouseOver = False
            listBoxAutoComplete.Hide()
            Call FillDocketText()
        End If
    End Sub

    Protected Sub listBoxAutoComplete_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles listBoxAutoComplete.MouseEnter
        ' MouseEnter and MouseLeave keep _isMouseOver current for DocketTextBox_LostFocus.
        _isMouseOver = True
    End Sub

    Protected Sub listBoxAutoComplete_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles listBoxAutoComplete.MouseLeave
        _isMouseOver = False
    End Sub

    Protected Sub listBoxAutoComplete_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listBoxAutoComplete.SelectedIndexChanged
        If (listBoxAutoComplete.SelectedIndex >= 0) Then
            _docketEntry.SuppressDocketCodeCheck = False
            ' Runs for arrow-key moves from KeyDown and for mouse picks. Each copies the bare code
            ' and returns focus to the entry box.
            _docketEntry.Text = DirectCast(listBoxAutoComplete.SelectedItem, CourtControls.FENRIZAListBoxItem).Value
        End If
        _docketEntry.Focus()

    End Sub

    Private Sub DocketTextBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _docketEntry.MouseDown
        _isMouseOver = False
        listBoxAutoComplete.Hide()
    End Sub

    ''' <summary>
    ''' Acts only when the entry box has a resolved DocketCodeID. The text is expanded to that
    ''' code's docket text and saved through AddDocketButton_Click, then the box's edit state is
    ''' cleared.
    ''' </summary>
    Private Sub DocketTextBox_FinishEdit(ByVal sender As Object, ByVal e As EventArgs) Handles _docketEntry.FinishEdit

        Dim fgGrid As C1.Win.C1FlexGrid.C1FlexGrid = TryCast(sender, C1.Win.C1FlexGrid.C1FlexGrid)
        If fgGrid IsNot Nothing Then
            fgGrid.FinishEditing()
        End If

        If _docketEntry.DocketCodeID > 0 Then
            listBoxAutoComplete.Hide()
            Dim dc As Business.cDocketCode = (From x In CourtGlobals.Globals.DocketCodes Where (x.DocketCodeID = _docketEntry.DocketCodeID)).FirstOrDefault
            If dc IsNot Nothing Then
                If _docketEntry.CheckDocketCode(e) Then
                    _docketEntry.Text = dc.DocketText
                    _docketEntry.SelectionStart = _docketEntry.Text.Length
                    _docketEntry.SelectionLength = 0
                End If
            End If

            Call AddDocketButton_Click(Me, EventArgs.Empty)
            _docketEntry.StartEditClearVariables()
        End If
    End Sub
#End Region

#Region "Search"
    ''' <summary>
    ''' Rewrites the box only when trimming changed its text.
    ''' </summary>
    Private Sub DocketSearchBox_Click(sender As Object, e As EventArgs) Handles _docketSearch.Click
        If (SearchText.Length > 0 AndAlso _docketSearch.Text <> SearchText) Then
            _docketSearch.Text = SearchText
        End If
    End Sub

    ''' <summary>
    ''' Each click moves to the next match after the current selection.
    ''' </summary>
    Private Sub SearchDocketButton_Click(sender As Object, e As EventArgs) Handles SearchDocketButton.Click
        If (SearchText.Length > 0) Then
            FindNextDocket(SearchText)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Cases are found by button text. The case is switched only when it differs from the current
    ''' one, because reassigning the same case would reload it.
    ''' </summary>
    Private Sub FlowLayoutPanel1Button_Click(sender As Object, e As EventArgs)
        Dim caseButton As CourtControls.Touch.GlassButton = DirectCast(sender, CourtControls.Touch.GlassButton)
        If SelectedCases IsNot Nothing AndAlso caseButton IsNot Nothing Then
            Dim newCase As Business.cCase = (From currentCase In SelectedCases Where (currentCase.CaseNumber = caseButton.Text)).FirstOrDefault
            If newCase IsNot Nothing AndAlso DocketCase.CaseID <> newCase.CaseID Then
                DocketCase = newCase
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row heights depend on the text column's width, so they are refitted on every resize.
    ''' </summary>
    Private Sub ucDockets_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        FgDockets_ResizeRowsForDocketText()
    End Sub

#Region "ShowDocketImages"
    ''' <summary>
    ''' Raised with the docket and its case when the images column is clicked.
    ''' </summary>
    Public Event ShowDocketImages(ByVal cd As Business.cCaseDocket, ByVal pcase As Business.cCase)

    ''' <summary>
    ''' Ignored while the grid is being disposed, or when the row is outside the data rows. The
    ''' column 0 value is used as the key into CaseDockets, as in fgDockets_MouseClick.
    ''' </summary>
    Private Sub fgDockets_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.AfterEdit
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then
            Exit Sub
        End If
        If fgDockets.Row < fgDockets.Rows.Fixed OrElse Not fgDockets.Row < fgDockets.Rows.Count Then
            Exit Sub
        End If

        If e.Col = eColumnNameFGDockets.DocketText Then
            Dim docketNumber As Integer = FENRIZALib.Conversion.CIntFromObj(fgDockets.Rows(fgDockets.Row).Item(0))
            If DocketCase IsNot Nothing AndAlso DocketCase.CaseDockets.Contains(docketNumber) Then
                Dim docket As Business.cCaseDocket = DocketCase.CaseDockets(docketNumber)
                If docket IsNot Nothing Then
                    ' Edited text is stored upper-cased, then the row's height is refitted to it.
                    docket.DocketText = FENRIZALib.Conversion.CStrFromObj(fgDockets.Rows(e.Row).Item(eColumnNameFGDockets.DocketText)).ToUpper
                    docket.Save()
                    fgDockets.AutoSizeRows(e.Row, eColumnNameFGDockets.DocketText, e.Row, eColumnNameFGDockets.DocketText)
                End If
            End If
        End If
    End Sub

    Private Sub fgDockets_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fgDockets.MouseClick
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = fgDockets.HitTest(New Point(e.X, e.Y))

        If ht.Column = eColumnNameFGDockets.Images AndAlso ht.Row >= 0 Then
            Dim docketNumber As Integer = FENRIZALib.Conversion.CIntFromObj(fgDockets.Rows(ht.Row).Item(0))

            ' The value in column 0 is used as the key into CaseDockets.
            If docketNumber > 0 AndAlso DocketCase IsNot Nothing AndAlso DocketCase.CaseDockets.Contains(docketNumber) Then
                Dim docket As Business.cCaseDocket = DocketCase.CaseDockets(docketNumber)
                If docket IsNot Nothing Then
                    ' A sealed docket needs the ViewSealedCaseDocket right. Otherwise the event is
                    ' raised whether or not the docket has documents.
                    If (Not docket.IsSealed OrElse
                        (docket.IsSealed AndAlso
                         CourtGlobals.Globals.LoggedInParty.Rights.CanAccess("ViewSealedCaseDocket"))
                     ) Then
                        RaiseEvent ShowDocketImages(docket, DocketCase)
                    End If
                End If

            End If
        End If
    End Sub
#End Region

    Private Sub fgDockets_BeforeSort(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgDockets.BeforeSort
        ' Only the date and text columns are handled here; other columns fall through to the
        ' grid's own sort. Clicking the current column flips the order. A new column starts
        ' descending for date and ascending for text: from date descending, a date click gives
        ' ascending, then a text click gives text ascending.
        If e.Col = eColumnNameFGDockets.DocketDate OrElse e.Col = eColumnNameFGDockets.DocketText Then
            If e.Col = _SortColumn Then
                _SortOrder = IIf(_SortOrder = C1.Win.C1FlexGrid.SortFlags.Descending, C1.Win.C1FlexGrid.SortFlags.Ascending, C1.Win.C1FlexGrid.SortFlags.Descending)
            Else
                _SortColumn = e.Col
                _SortOrder = IIf(_SortColumn = eColumnNameFGDockets.DocketDate, C1.Win.C1FlexGrid.SortFlags.Descending, C1.Win.C1FlexGrid.SortFlags.Ascending)
            End If
            ' With the order set to None the grid does not sort itself, and SetupDisplay rebuilds
            ' the list so DocketNumber keeps its chronological value.
            e.Order = C1.Win.C1FlexGrid.SortFlags.None
            Call SetupDisplay()
        End If
    End Sub

End Class
