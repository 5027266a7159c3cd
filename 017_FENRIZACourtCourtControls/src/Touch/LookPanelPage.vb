' A touch-screen picker page that turns one data source (counties, fees, fee groups, months,
' years, sentence templates, court queries, a supplied lookup set or a named lookup group) into a
' grid of LookupButton controls. Each parameterised constructor stores its inputs and then calls
' SetupDisplay, which builds cLookup items, sorts them, lays out buttons six to a column and
' widens a panel that is scrolled one page at a time. Button clicks go to ItemSelected, which
' keeps SelectedItems in step with the buttons and, in single-select mode, raises Done at once.
' Callers can preselect with SelectLookups or UpdateSelectedButtons and read SelectedItems after
' Done.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Namespace Touch
Public Class LookPanelPage


    ''' <summary>
    ''' Chooses the loader in SetupDisplay when the lookup group is not one of the named built-in
    ''' groups; the default "LOOKUP" falls through to LoadByLookupGroup.
    ''' </summary>
    Private _mode As String = "LOOKUP"
    ''' <summary>
    ''' Only read in "CourtForms" mode, where CreateLookupsFromQueries iterates it.
    ''' </summary>
    Private _queries As cCourtTypeQueries = Nothing
    ''' <summary>
    ''' Zero means no court type filter; CreateLookupsFromSentenceTemplates and the fee loaders
    ''' depend on it.
    ''' </summary>
    Private _courttypeid As Integer = 0
    Private _statuteid As Integer = 0
    ''' <summary>
    ''' A positive value makes the judge match the only test for sentence templates.
    ''' </summary>
    Private _judgeId As Integer = 0
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Sets the court type and statute used to filter sentence templates; the mode stays "LOOKUP".
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal lookupGroup As String, ByVal allowMultiple As Boolean, ByVal courttypeid As Integer, ByVal statuteid As Integer)
        Me.New()

        _courttypeid = courttypeid
        _statuteid = statuteid
        lblTitle.Text = title
        _multiSelect = allowMultiple
        _lookupGroup = lookupGroup
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Court type and statute stay zero here, so sentence templates are filtered by judge alone.
    ''' Selection is always single.
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal lookupGroup As String, ByVal judgeId As Integer)
        Me.New()
        lblTitle.Text = title
        _multiSelect = False
        _lookupGroup = lookupGroup
        _judgeId = judgeId
        SetupDisplay()
    End Sub

    ''' <summary>
    ''' Shows a caller-supplied lookup set. Double-width buttons are 2.5 times as wide and cut the
    ''' page capacity from 30 to 12.
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal lookups As cLookups, ByVal allowMultiple As Boolean, Optional pdoubleWidthButtons As Boolean = False)
        Me.New()
        lblTitle.Text = title
        _multiSelect = allowMultiple
        _mode = "LOOKUPS"
        _lookups = lookups
        DoubleWidthButtons = pdoubleWidthButtons
        SetupDisplay()
    End Sub

    Public Sub New(ByVal title As String, ByVal courtTypeId As Integer, ByVal allowMultiple As Boolean)
        Me.New()
        lblTitle.Text = title
        _multiSelect = allowMultiple
        _courttypeid = courtTypeId
        ' The title decides the fee source: any title containing "group" in any letter case lists
        ' fee groups, and every other title lists individual fees.
        If title.ToLower.Contains("group") Then
            _mode = "FEE GROUP"
        Else
            _mode = "FEES"
        End If

        SetupDisplay()
    End Sub


    ''' <summary>
    ''' The group name is matched first against the built-in groups in SetupDisplay; other names are
    ''' loaded through LoadByLookupGroup.
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal lookupGroup As String, ByVal allowMultiple As Boolean)
        Me.New()
        lblTitle.Text = title
        _multiSelect = allowMultiple
        _lookupGroup = lookupGroup
        SetupDisplay()
    End Sub



    ''' <summary>
    ''' Lists court queries; the group name is stored but still checked against the built-in groups
    ''' first.
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal lookupGroup As String, ByVal allowMultiple As Boolean, ByVal queries As cCourtTypeQueries)
        Me.New()
        _queries = queries
        lblTitle.Text = title
        _multiSelect = allowMultiple
        _lookupGroup = lookupGroup
        _mode = "CourtForms"
        SetupDisplay()
    End Sub


    Private Property DoubleWidthButtons As Boolean = False

    ''' <summary>
    ''' One page holds six rows by five columns (30), or six rows by two double-width columns (12);
    ''' SetupDisplay resets this from DoubleWidthButtons.
    ''' </summary>
    Private Property MaxItems As Integer = 30

    Private _multiSelect As Boolean = False
    Private _lookupGroup As String = String.Empty
    ''' <summary>
    ''' Filled only by ItemSelected, GetSelectedItems and the clear button. SelectLookups and
    ''' UpdateSelectedButtons change the buttons but not this list.
    ''' </summary>
    Private _selectedItems As New List(Of cLookup)
    Public ReadOnly Property SelectedItems As List(Of cLookup)
        Get
            Return _selectedItems
        End Get
    End Property

    ''' <summary>
    ''' Read when a button is clicked, so changing it after construction changes click behaviour
    ''' without rebuilding the buttons.
    ''' </summary>
    Property MultiSelect() As Boolean
        Get
            Return _multiSelect
        End Get
        Set(ByVal value As Boolean)
            _multiSelect = value
        End Set
    End Property

    ''' <summary>
    ''' Every button built by SetupDisplay is collected here and then added to the panel in one
    ''' AddRange call.
    ''' </summary>
    Private _buttons As New List(Of LookupButton)
    Private _lookups As cLookups

    ''' <summary>
    ''' Builds the button grid: collect cLookup items from one source, sort them, skip inactive
    ''' ones, place the buttons column by column, then work out the page count from the panel width.
    ''' </summary>
    Private Sub SetupDisplay()
        Dim x As Integer = 3
        Dim y As Integer = 3
        ' Decimal arithmetic with Convert.ToInt32 rounds halves to even, so a double-width column
        ' step is 131 * 2.5 = 327.5, which rounds to 328.
        Dim multiplier As Decimal = If(Me.DoubleWidthButtons, 2.5, 1)
        MaxItems = If(Me.DoubleWidthButtons, 12, 30)

        Dim lookup As cLookup = Nothing

        ' Any error while loading or laying out is caught below and not rethrown. If it happens
        ' before AddRange, the panel gets none of the new buttons.
        Try

            Using lookups As New cLookups(Nothing, Nothing)
                Dim sortedList As List(Of cLookup)

                ' The named lookup groups are checked before the mode, case-insensitively, so a
                ' constructor that sets a mode but passes one of these names still loads the named
                ' group.
                Select Case True
                    Case String.Compare(_lookupGroup, "Counties", True) = 0
                        'Get counties.
                        For Each county In CourtControlsGlobals.Globals.Counties
                            lookup = New cLookup(Nothing, Nothing)
                            lookup.SuppressDirty = True
                            With lookup
                                .ID = county.CountyID
                                .Code = county.CountyID.ToString
                                .Description = county.CountyName.ToUpper
                                .LookupGroup = "Counties"
                                .Active = True
                                .ICPEnabled = True
                                .DisplayOrder = county.DisplayOrder
                            End With
                            lookups.Add(lookup)
                        Next
                    Case String.Compare(_lookupGroup, "FeesToAdd", True) = 0
                        Using Fees As New cFees(CourtControlsGlobals.Globals.Database, CourtControlsGlobals.Globals)
                            ' Only ICP-enabled fees are read. No DisplayOrder is set on these
                            ' items, so the final sort orders them by the default DisplayOrder and
                            ' then by description.
                            Fees.Load("SELECT * FROM tblFee WITH (NOLOCK) WHERE ICPEnabled = 1 ORDER BY FeeCode")

                            For Each fee In Fees
                                lookup = New cLookup(Nothing, Nothing)
                                lookup.SuppressDirty = True
                                With lookup
                                    .ID = fee.ID
                                    .Active = fee.ICPEnabled
                                    .ICPEnabled = fee.ICPEnabled
                                    .Code = fee.FeeCode
                                    .Description = fee.FeeShortDescription
                                    .LookupGroup = "FeesToAdd"
                                    ' The fee's own FeeID is kept as the key, while ID holds the
                                    ' record ID.
                                    .LookupKey = fee.FeeID.ToString
                                End With
                                lookups.Add(lookup)
                            Next
                        End Using
                    Case String.Compare(_lookupGroup, "Months", True) = 0
                        For i = 1 To 12
                            lookup = New cLookup(Nothing, Nothing)
                            lookup.SuppressDirty = True
                            With lookup
                                .ID = i
                                .Code = (i).ToString
                                ' Month names come from the current culture, and IDs run from 1 to
                                ' 12.
                                .Description = Globalization.DateTimeFormatInfo.CurrentInfo.GetMonthName(i)
                                .Active = True
                                .ICPEnabled = True
                                .LookupGroup = "Months"
                                .DisplayOrder = i
                            End With
                            lookups.Add(lookup)
                        Next
                    Case String.Compare(_lookupGroup, "Years", True) = 0

                        ' The year range is centred on the database's current date, not the local
                        ' clock.
                        Dim currentDate = CourtControlsGlobals.Globals.Database.GetCurrentDateTime()
                        Dim currentYear = currentDate.Year

                        'Start 14 years in the past
                        Dim beginDate = currentYear - 14

                        ' With 14 years on each side, the list holds 29 years, and each year is
                        ' also its own ID and display order.
                        Dim endDate = currentYear + 14

                        For i = beginDate To endDate
                            lookup = New cLookup(Nothing, Nothing)
                            lookup.SuppressDirty = True
                            With lookup
                                .ID = i
                                .Code = (i).ToString
                                .Description = (i).ToString
                                .Active = True
                                .ICPEnabled = True
                                .LookupGroup = "Years"
                                .DisplayOrder = i
                            End With
                            lookups.Add(lookup)
                        Next
                    Case String.Compare(_lookupGroup, "SentenceTemplates", True) = 0
                        CreateLookupsFromSentenceTemplates(lookups)
                    Case Else
                        Select Case _mode
                            Case "FEES"
                                CreateLookupsFromFeesForCourtType(lookups)
                            Case "FEE GROUP"
                                CreateLookupsFromFeeGroupForCourtType(lookups)
                            Case "LOOKUPS"
                                LoadLookupsFromModular(lookups, _lookups)
                            Case "CourtForms"
                                CreateLookupsFromQueries(lookups)
                            Case Else
                                lookups.LoadByLookupGroup(_lookupGroup)
                        End Select
                End Select

                ' This sort, by DisplayOrder and then Description, decides the final button order
                ' whatever order each loader used.
                sortedList = (From item In lookups Order By item.DisplayOrder, item.Description).ToList

                Dim bt As LookupButton = Nothing
                Dim currentcol As Integer = 0
                Dim currentItem As Integer = 1

                For i = 0 To sortedList.Count - 1
                    lookup = sortedList(i)
                    ' Hidden items take no grid slot, so the layout counters advance only for
                    ' shown buttons.
                    If Not lookup.Active OrElse Not lookup.ICPEnabled Then
                        Continue For
                    End If
                    currentcol += 1
                    lookup.SuppressDirty = True
                    bt = New LookupButton(lookup)
                    With bt
                        .ICP = True
                        .Location = New Point(x, y)
                        ' During construction SelectedItems is still empty, so buttons start
                        ' unselected; preselection comes later through SelectLookups or
                        ' UpdateSelectedButtons.
                        .Selected = Me.IsLookupSelected(lookup)
                        .Width = Convert.ToInt32(.Width * multiplier)
                    End With
                    AddHandler bt.ItemSelected, AddressOf ItemSelected
                    _buttons.Add(bt)
                    ' Buttons fill a column top to bottom in six rows 61 pixels apart (y = 3, 64,
                    ' 125, 186, 247, 308); the sixth button moves placement to the top of the next
                    ' column.
                    If currentcol = 6 Then
                        x += Convert.ToInt32(131 * multiplier)
                        y = 3
                        currentcol = 0
                        currentItem += 1

                        ' currentItem counts columns. In normal mode, finishing the fifth column
                        ' and each later one widens the panel by 131; in double-width mode this
                        ' starts after the second column and adds 328 each time.
                        If multiplier = 1 Then
                            If currentItem > 5 Then
                                pnlButtons.Width += 131
                            End If
                        Else
                            If currentItem > 2 Then
                                pnlButtons.Width += Convert.ToInt32(131 * multiplier)
                            End If
                        End If
                    Else
                        y = (y + 61)
                    End If

                    ' The next-page arrow shows once the shown buttons exceed one page's capacity.
                    If _buttons.Count > MaxItems Then
                        picNext.Visible = True
                    End If
                Next
                sortedList.Clear()
                pnlButtons.Controls.AddRange(_buttons.ToArray)
                ' A page is 655 pixels (five 131-pixel columns). Example: a width of 786 gives 786
                ' / 655 = 1.2, which rounds up to 2 pages.
                _pages = CInt(Math.Ceiling(pnlButtons.Width / 655))


            End Using
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' In single-select mode the clicked item replaces the selection, the other buttons are
    ''' unselected and Done is raised at once. In multi-select mode the list is rebuilt from every
    ''' selected button and Done waits for the done button.
    ''' </summary>
    Private Sub ItemSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not Me.MultiSelect Then
            Me.SelectedItems.Clear()
            Me.SelectedItems.Add(CType(sender, LookupButton).Lookup)

            Dim bt As LookupButton
            For Each con As Control In Me.pnlButtons.Controls
                If TypeOf con Is LookupButton Then
                    bt = CType(con, LookupButton)
                    If Not bt.Equals(CType(sender, LookupButton)) Then
                        bt.Selected = False
                    End If
                End If
            Next

            RaiseEvent Done(Me, System.EventArgs.Empty)
        Else
            Me.SelectedItems.Clear()
            Dim bt As LookupButton
            For Each con As Control In Me.pnlButtons.Controls
                If TypeOf con Is LookupButton Then
                    bt = CType(con, LookupButton)
                    If bt.Selected Then
                        Me.SelectedItems.Add(bt.Lookup)
                    End If

                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds SelectedItems from the buttons' current state, for use after SelectLookups or other
    ''' changes made directly on the buttons.
    ''' </summary>
    Public Sub GetSelectedItems()
        Me.SelectedItems.Clear()
        Dim bt As LookupButton
        For Each con As Control In Me.pnlButtons.Controls
            If TypeOf con Is LookupButton Then
                bt = CType(con, LookupButton)
                If bt.Selected Then
                    Me.SelectedItems.Add(bt.Lookup)
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Bound to the done button. It raises Done without touching the selection.
    ''' </summary>
    Private Sub cmdClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        RaiseEvent Done(Me, e)
    End Sub

    Public Event Done(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Dim bt As LookupButton
        For Each con As Control In Me.pnlButtons.Controls
            If TypeOf con Is LookupButton Then
                bt = CType(con, LookupButton)
                bt.Selected = False
                ' Refresh redraws each button at once so the cleared state shows before the list
                ' is emptied.
                bt.Refresh()
            End If
        Next
        SelectedItems.Clear()
    End Sub

    ''' <summary>
    ''' Matches by ID only, so a different cLookup instance with the same ID counts as selected.
    ''' Null entries are skipped.
    ''' </summary>
    Private Function IsLookupSelected(ByVal lkp As cLookup) As Boolean
        Dim isSelected As Boolean = False
        For Each selectedItm In SelectedItems
            If Not selectedItm Is Nothing Then
                If selectedItm.ID = lkp.ID Then
                    isSelected = True
                    Exit For
                End If
            End If
        Next
        Return isSelected
    End Function

    ''' <summary>
    ''' Only selects buttons whose IDs are in SelectedItems; buttons already selected but not in the
    ''' list keep their state.
    ''' </summary>
    Public Sub UpdateSelectedButtons()
        Dim bt As LookupButton
        For Each con As Control In Me.pnlButtons.Controls
            If TypeOf con Is LookupButton Then
                bt = CType(con, LookupButton)
                If Me.IsLookupSelected(bt.Lookup) Then
                    bt.SelectMe()
                End If
                bt.Refresh()
            End If
        Next
    End Sub


    ''' <summary>
    ''' Matches buttons to the given lookups by ID. The silent flag sets Selected_Silent instead of
    ''' Selected, and SelectedItems is left unchanged in both cases.
    ''' </summary>
    Public Sub SelectLookups(lookups As IEnumerable(Of cLookup), Optional silent As Boolean = False)

        If lookups.Count > 0 Then
            ' With single select and exactly one lookup, only the first matching button is
            ' selected before returning; other cases select every match.
            If Not Me.MultiSelect AndAlso lookups.Count = 1 Then

                Dim bt As LookupButton
                For Each con As Control In pnlButtons.Controls
                    If TypeOf con Is LookupButton Then
                        bt = CType(con, LookupButton)
                        If bt IsNot Nothing AndAlso bt.Lookup IsNot Nothing AndAlso lookups.Any(Function(x) x.ID = bt.Lookup.ID) Then
                            If Not silent Then
                                bt.Selected = True
                            Else
                                bt.Selected_Silent = True
                            End If

                            Exit Sub
                        End If
                    End If
                Next
            Else
                Dim bt As LookupButton
                For Each con As Control In pnlButtons.Controls
                    If TypeOf con Is LookupButton Then
                        bt = CType(con, LookupButton)
                        If bt IsNot Nothing AndAlso bt.Lookup IsNot Nothing AndAlso lookups.Any(Function(x) x.ID = bt.Lookup.ID) Then
                            If Not silent Then
                                bt.Selected = True
                            Else
                                bt.Selected_Silent = True
                            End If
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    Public Sub DeselectAll()
        For Each bt As LookupButton In Me.pnlButtons.Controls
            bt.Selected = False
        Next
    End Sub

    Private Sub picPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrevious.Click
        ' Moving the panel right by one page width shows the previous five columns.
        Dim x As Integer = Me.pnlButtons.Location.X + 655
        Dim y As Integer = Me.pnlButtons.Location.Y
        Me.pnlButtons.Location = New Point(x, y)
        _currentPage -= 1
        UpdatePagingButtons()
    End Sub

    Private Sub picNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNext.Click
        ' Moving the panel left by 655 pixels brings the next page of columns into view.
        Dim x As Integer = Me.pnlButtons.Location.X - 655
        Dim y As Integer = Me.pnlButtons.Location.Y
        Me.pnlButtons.Location = New Point(x, y)
        _currentPage += 1
        UpdatePagingButtons()
    End Sub

    Private _pages As Integer = 1
    Private _currentPage As Integer = 1
    ''' <summary>
    ''' The previous arrow is hidden on the first page and the next arrow on the last page computed
    ''' by SetupDisplay.
    ''' </summary>
    Private Sub UpdatePagingButtons()
        If _currentPage = 1 Then
            picPrevious.Visible = False
        Else
            picPrevious.Visible = True
        End If
        If _currentPage = _pages Then
            picNext.Visible = False
        Else
            picNext.Visible = True
        End If
    End Sub

    Private Sub CreateLookupsFromQueries(ByRef lookups As cLookups)
        Dim lookup As cLookup
        For Each query In From t In _queries Order By t.DisplayOrder
            ' A query is kept only if it is flagged for court and the logged-in party holds the
            ' access right named on the matching entry in the global query list.
            If query.ShowInCourt AndAlso CourtControlsGlobals.Globals.LoggedInParty.Rights.HasRight((CourtControlsGlobals.Globals.Queries.GetByQueryID(query.QueryID).AccessRightName)) Then
                Dim curQuery As New cQuery(Nothing, Nothing)
                curQuery.Load(query.QueryID)
                ' Only queries whose ProgramControl is "Case" or "CaseEvents" become buttons; all
                ' others are skipped.
                Select Case curQuery.ProgramControl
                    Case "Case", "CaseEvents"

                    Case Else
                        Continue For
                End Select


                lookup = New cLookup(Nothing, Nothing)
                lookup.SuppressDirty = True
                With lookup
                    .ID = curQuery.ID
                    .Active = True
                    .ICPEnabled = True
                    .Code = curQuery.QueryKey
                    .Description = curQuery.Description
                    .LookupGroup = "CourtForms"
                    .DisplayOrder = curQuery.DisplayOrder
                End With
                lookups.Add(lookup)
            End If
        Next
    End Sub

    Private Sub CreateLookupsFromSentenceTemplates(ByRef lookups As cLookups)
        Dim lookup As cLookup
        Dim includeInList = False

        ' Templates are ordered by display order, then name, though the final sort in SetupDisplay
        ' decides the button order.
        For Each sentenceTemplate In From t In CourtControlsGlobals.Globals.SentenceTemplates.OrderBy(Function(t) t.DisplayOrder).ThenBy(Function(t) t.TemplateName)

            'Both court and statute are unspecified, include the sentence template
            If _courttypeid = 0 AndAlso _statuteid = 0 Then
                includeInList = True
            Else
                'Both court and statute are specified, both values must match
                If _courttypeid <> 0 AndAlso _statuteid <> 0 Then
                    'include the sentence template when both statute and court are unspecified in the template
                    'or do the values in the template match the parameters
                    includeInList = (sentenceTemplate.CourtTypeID = 0 AndAlso sentenceTemplate.StatuteID = 0) OrElse (sentenceTemplate.CourtTypeID = _courttypeid AndAlso sentenceTemplate.StatuteID = _statuteId)
                Else
                    'Either court or statute is unspecified
                    If _courttypeid <> 0 Then
                        ' With only the court type given, the template's statute is ignored, and
                        ' the reverse holds in the branch below.
                        includeInList = sentenceTemplate.CourtTypeID = _courttypeid
                    Else
                        includeInList = sentenceTemplate.StatuteID = _statuteId
                    End If
                End If
            End If

            ' Overrides every court and statute decision above. Example: judge 5 keeps only
            ' templates for judge 5, whatever their court or statute.
            If _judgeId > 0 Then
                includeInList = _judgeId = sentenceTemplate.JudgeID
            End If

            If includeInList Then

                lookup = New cLookup(Nothing, Nothing)
                lookup.SuppressDirty = True
                With lookup
                    .ID = sentenceTemplate.ID
                    .Active = True
                    .ICPEnabled = True
                    ' Code is capped at 50 characters, while Description keeps the full name.
                    If sentenceTemplate.TemplateName.Length > 50 Then
                        .Code = sentenceTemplate.TemplateName.Substring(0, 50)
                    Else
                        .Code = sentenceTemplate.TemplateName
                    End If

                    .Description = sentenceTemplate.TemplateName
                    .LookupGroup = "SentenceTemplates"
                    .DisplayOrder = sentenceTemplate.DisplayOrder
                End With
                lookups.Add(lookup)

            End If
        Next

    End Sub

    Private Sub CreateLookupsFromFeesForCourtType(ByRef lookups As cLookups)
        ' The court type ID indexes the global court types directly; this is reached through the
        ' "FEES" mode set by the fee constructor.
        Dim fees = CourtControlsGlobals.Globals.CourtTypes(_courttypeid).Fees
        Dim lookup As cLookup

        For Each fee In From t In fees.OrderBy(Function(t) t.DisplayOrder)
            lookup = New cLookup(Nothing, Nothing)
            lookup.SuppressDirty = True
            With lookup
                .ID = fee.ID
                .Active = fee.ICPEnabled
                .ICPEnabled = fee.ICPEnabled
                .Code = fee.FeeCode
                .Description = fee.FeeShortDescription
                .LookupGroup = "Fees"
                .DisplayOrder = fee.DisplayOrder
            End With
            lookups.Add(lookup)
        Next
    End Sub

    ''' <summary>
    ''' Stops at the first ICP-enabled fee; a group with no fees returns False.
    ''' </summary>
    Private Function DoesFeeGroupContainAnICPFee(ByRef group As cFeeGroup) As Boolean
        For Each fee In group.Fees
            If fee.ICPEnabled Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub CreateLookupsFromFeeGroupForCourtType(ByRef lookups As cLookups)
        Dim groups = CourtControlsGlobals.Globals.FeeGroups.GetByCourtType(CourtControlsGlobals.Globals.CourtTypes(_courttypeid))
        Dim lookup As cLookup

        For Each fee In From t In groups.OrderBy(Function(t) t.DisplayOrder)
            lookup = New cLookup(Nothing, Nothing)
            lookup.SuppressDirty = True
            With lookup
                .ID = fee.ID
                ' Groups without an ICP-enabled fee are marked inactive, so SetupDisplay makes no
                ' button for them.
                .Active = DoesFeeGroupContainAnICPFee(fee)
                .ICPEnabled = .Active
                .Code = fee.FeeGroupID.ToString
                .Description = fee.FeeGroupDescription
                .LookupGroup = "FeeGroups"
                .DisplayOrder = fee.DisplayOrder
            End With
            lookups.Add(lookup)
        Next
    End Sub

    ''' <summary>
    ''' Copies the active, ICP-enabled items from the supplied set into the working collection,
    ''' adding the same objects rather than new ones.
    ''' </summary>
    Private Sub LoadLookupsFromModular(ByRef lookups As cLookups, ByRef modular As cLookups)
        For Each tblLook In modular
            If tblLook.Active AndAlso tblLook.ICPEnabled Then
                lookups.Add(tblLook)
            End If
        Next
        ' Since the caller passes the _lookups field ByRef, this clears the field, so the supplied
        ' set is no longer held after setup.
        modular = Nothing
    End Sub

End Class
End Namespace
