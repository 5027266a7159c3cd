Imports FENRIZA.Court.CourtControls
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtConstants
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports FENRIZA.Court.CourtControls.Touch

Public Class ucCompliances

    ''' <summary>
    ''' Values are compared directly with fgCompliance.Col, so the order here must match the column
    ''' order in the grid's ColumnInfo.
    ''' </summary>
    Private Enum eComplianceColumn
        Type
        Assessment
        Charge
        RequiredBy
        Hold
        Complete
        CompleteDate
        Action
        Ordered
        Issued
    End Enum

#Region "Class Level Variables"

    Private _case As cCase = Nothing
    Private _complianceList As List(Of ComplianceEntry) = Nothing
    Private _updateTab As Action
    ''' <summary>
    ''' True while code fills the editors, so the change events it raises do not run ValueChanged
    ''' and write half-loaded values back.
    ''' </summary>
    Private _updating As Boolean = False
    Private _complianceBinding As New BindingSource
    ''' <summary>
    ''' True only between a Completed On calendar pick and the next save, which then keeps the
    ''' picked date instead of defaulting to today.
    ''' </summary>
    Private _pastCompletedDate As Boolean = False

#End Region

    ''' <summary>
    ''' Creates no date converters, sets no _updateTab and binds no grid; editing, saving and
    ''' removing need New(UpdateTab). The Windows Forms designer requires a parameterless
    ''' constructor.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        ' Add any initialization after the InitializeComponent() call.
        Me.InitializeComponent()

    End Sub

    Public Sub New(ByVal UpdateTab As Action)
        MyBase.New()

        Me.InitializeComponent()

        Me._updateTab = UpdateTab

        'this is needed a little later so that the _updateTab can be seen---see below.
        Call CourtGlobals.SetGridColorsICP(Me.fgCompliance)

        'Create converters / data masks for time based entries
        CreateConverters()

        'Set unbound grid's datasource AFTER converters have been created.
        Me.fgCompliance.DataSource = _complianceBinding

    End Sub

#Region "Data/Date Masking Stuff"

    Private WithEvents OrderDateConverter As FENRIZA_Date_String_Converter
    Private WithEvents IssueDateConverter As FENRIZA_Date_String_Converter
    Private WithEvents RequiredByConverter As FENRIZA_Date_String_Converter
    Private WithEvents CompletedOnConverter As FENRIZA_Date_String_Converter

    ''' <summary>
    ''' When True, the MainCase setter reloads even if the new case has the same CaseID as the
    ''' current one.
    ''' </summary>
    Public Property ForceReload As Boolean = False
    Public Property MainCase As cCase
        Get
            Return _case
        End Get
        Set(value As cCase)
            ' Reloads only for a non-null case whose CaseID differs from the current one, or when
            ' ForceReload is set; assigning Nothing alone changes nothing.
            If Not (value Is Nothing OrElse _case IsNot Nothing AndAlso _case.CaseID = value.CaseID) OrElse Me.ForceReload Then 'Please keep Me.ForceReload.
                'if the forcereload was True, that meant somewhere the new case and the current case were ONE-AND-THE-SAME so there really is no reason to reload. Okay, but we need to!!
                'Set clear should anyone have been using the form to check on stuff.
                Me.ClearAddEdit()
                ' _case must be set before SetupEditors and SetupDisplay, which read it through
                ' _case and MainCase.
                _case = value
                Call SetupEditors()
                Call SetupDisplay()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Removes the item from the backing list before deleting it from the database, then redraws
    ''' without adding a second blank row, because the existing blank add row stays in the list.
    ''' </summary>
    Private Sub DeleteButton_Click(sender As System.Object, e As System.EventArgs) Handles RemoveButton.Click

        'Only allow remove on existing action row
        If fgCompliance.Row > 0 Then

            'Get selected item on grid
            Dim selectedListItem As ComplianceEntry = TryCast(fgCompliance.Rows(fgCompliance.Row).DataSource, ComplianceEntry)

            'Is there a row selected with data in it?
            If selectedListItem IsNot Nothing AndAlso selectedListItem.Compliance IsNot Nothing Then

                'Remove item from grid backing list
                Me._complianceList.Remove(selectedListItem)

                'delete from database
                Call selectedListItem.Compliance.Delete(True)

                ' Lets the owner refresh its tab after the change; this is only set by
                ' New(UpdateTab).
                Me._updateTab.Invoke()

                'redisplay all data, no need to select add row.
                Me.SetupDisplay(False, False)

                'Clear add edit form
                Me.ClearAddEdit()


            End If

        End If
    End Sub

#End Region

#Region "Grid Handling"

    Private Sub Grid_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles fgCompliance.AfterSelChange

        'Only edit existing actions
        If fgCompliance.Row > 0 Then

            'Get selected item on grid
            Dim selectedListItem As ComplianceEntry = TryCast(fgCompliance.Rows(fgCompliance.Row).DataSource, ComplianceEntry)

            ' Guards the editor assignments below so they load the row without triggering a save.
            _updating = True

            If selectedListItem IsNot Nothing Then

                'Is there a row selected with data in it?
                If selectedListItem.Compliance IsNot Nothing Then
                    With selectedListItem.Compliance
                        Me.TypeComboBox.SelectedValue = .ComplianceType
                        Me.ChargeComboBox.SelectedValue = .CaseChargeID
                        Me.CaseFeeComboBox.SelectedValue = .CaseFeeID
                        Me.ActionComboBox.SelectedValue = .ComplianceAction
                        Me.OrderDateConverter.DateValue = .DateActionOrdered
                        Me.IssueDateConverter.DateValue = .DateActionIssued
                        Me.RequiredByConverter.DateValue = .RequiredBy
                        Me.CompletedOnConverter.DateValue = .CompleteDate
                        Me.HoldButton.Selected = .Hold
                        Me.CompleteButton.Selected = .Complete
                        Me.CommentTextBox.Text = .Comment
                    End With
                Else
                    'new Charge was selected from grid change current charge info
                    ClearAddEdit()
                End If
            End If

            _updating = False

        End If

    End Sub

    Private Sub OrderDateConverter_PropertyChanged(sender As System.Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles OrderDateConverter.PropertyChanged, IssueDateConverter.PropertyChanged, CompletedOnConverter.PropertyChanged, RequiredByConverter.PropertyChanged

        ' After a Completed On calendar pick the date is not saved here; the item is marked
        ' complete instead, and ValueChanged handles CompleteButton selection and reads the picked
        ' date.
        If _pastCompletedDate Then

            Me.CompleteButton.Selected = True
        Else

            Call Me.ValueChanged(sender, System.EventArgs.Empty)
        End If

    End Sub

#End Region

    Private Sub ValueChanged(sender As System.Object, e As System.EventArgs) Handles _
           CaseFeeComboBox.SelectedValueChanged,
           ChargeComboBox.SelectedValueChanged,
           HoldButton.ItemSelected,
           HoldButton.ItemDeselected,
           CompleteButton.ItemSelected,
           CompleteButton.ItemDeselected,
           ActionComboBox.SelectedValueChanged,
           TypeComboBox.SelectedValueChanged,
           CommentTextBox.Validated

        Dim selectedID As Integer
        Dim ComplianceAdded As Boolean

        ' Row 0 is the grid's header row, so only data rows, including the blank add row, reach
        ' the save logic.
        If Not _updating AndAlso sender IsNot Nothing AndAlso fgCompliance.Row > 0 Then

            'Get selected compliance on grid
            Dim selectedListItem As ComplianceEntry = TryCast(fgCompliance.Rows(fgCompliance.Row).DataSource, ComplianceEntry)

            selectedID = 0
            ' Nothing assigned to a Boolean gives False.
            ComplianceAdded = Nothing
            If selectedListItem IsNot Nothing Then
                If selectedListItem.Compliance IsNot Nothing Then
                    Dim caseCompliance As cCaseCompliance
                    caseCompliance = selectedListItem.Compliance
                    With caseCompliance
                        .DateActionOrdered = Me.OrderDateConverter.DateValue
                        .DateActionIssued = Me.IssueDateConverter.DateValue
                        .RequiredBy = Me.RequiredByConverter.DateValue

                        .ComplianceType = System.Convert.ToString(Me.TypeComboBox.SelectedValue)
                        .CaseChargeID = CInt(Me.ChargeComboBox.SelectedValue)
                        .CaseFeeID = CInt(Me.CaseFeeComboBox.SelectedValue)
                        .ComplianceAction = System.Convert.ToString(Me.ActionComboBox.SelectedValue)

                        .Hold = Me.HoldButton.Selected
                        .Complete = Me.CompleteButton.Selected

                        'Take care of the complete date.
                        'If the user said that the compliance is now completed and the complete date is not set, then set the complete date to "today"
                        'If the user changed the complete date then use the supplied date.
                        'if the user unchecks the Completed flag, then clear out the complete date.

                        ' Default completed On date is current date 
                        If Me.CompleteButton.Selected AndAlso .CompleteDate <= DateTime.MinValue AndAlso _pastCompletedDate = False Then
                            .CompleteDate = CourtGlobals.Globals.Database.GetCurrentDateTime()

                            ' Keeps the date part up to the first space and pads a one-digit
                            ' month, for example "3/5/2024 10:15:00 AM" becomes "03/5/2024". This
                            ' depends on the current culture's DateTime.ToString format.
                            If .CompleteDate.ToString.IndexOf("/") = 1 Then
                                txtCompletedOn.Text = "0" + .CompleteDate.ToString.Substring(0, .CompleteDate.ToString.IndexOf(" "))
                            Else
                                txtCompletedOn.Text = .CompleteDate.ToString.Substring(0, .CompleteDate.ToString.IndexOf(" "))
                            End If

                        ElseIf Me.CompleteButton.Selected AndAlso _pastCompletedDate Then
                            .CompleteDate = Me.CompletedOnConverter.DateValue

                        ElseIf CompleteButton.Selected = False Then
                            ' Nothing assigned to a Date gives DateTime.MinValue, which the grid
                            ' shows as an empty Completed On cell.
                            .CompleteDate = Nothing
                            txtCompletedOn.Text = String.Empty
                        End If
                        ' Reset after every save, so using a past date again needs another
                        ' calendar pick.
                        _pastCompletedDate = False

                        .Comment = Me.CommentTextBox.Text
                        Call .Save()
                    End With
                    ' The ID is kept because SetupDisplay rebinds the rows; it is used below to
                    ' find and reselect the saved item.
                    selectedID = selectedListItem.Compliance.CaseComplianceID
                Else
                    'creates a new compliance 
                    Dim caseCompliance As cCaseCompliance = Me.MainCase.CaseCompliances.CreateNew()
                    ' A null Compliance marks the blank add row, so the first edit on that row
                    ' creates and saves a new compliance.
                    With caseCompliance
                        .DateActionOrdered = Me.OrderDateConverter.DateValue
                        .DateActionIssued = Me.IssueDateConverter.DateValue
                        .RequiredBy = Me.RequiredByConverter.DateValue

                        .ComplianceType = Me.TypeComboBox.SelectedValue
                        .CaseChargeID = CInt(Me.ChargeComboBox.SelectedValue)
                        .CaseFeeID = CInt(Me.CaseFeeComboBox.SelectedValue)

                        .Hold = Me.HoldButton.Selected
                        .Complete = Me.CompleteButton.Selected

                        'Take care of the complete date.
                        'If the user said that the compliance is now completed and the complete date is not set, then set the complete date to "today"
                        'If the user changed the complete date then use the supplied date.
                        'if the user unchecks the Completed flag, then clear out the complete date.
                        If Me.CompleteButton.Selected AndAlso .CompleteDate <= DateTime.MinValue AndAlso _pastCompletedDate = False Then

                            .CompleteDate = CourtGlobals.Globals.Database.GetCurrentDateTime()

                            ' Same date-part padding as in the edit branch above.
                            If .CompleteDate.ToString.IndexOf("/") = 1 Then
                                txtCompletedOn.Text = "0" + .CompleteDate.ToString.Substring(0, .CompleteDate.ToString.IndexOf(" "))
                            Else
                                txtCompletedOn.Text = .CompleteDate.ToString.Substring(0, .CompleteDate.ToString.IndexOf(" "))
                            End If
                        ElseIf Me.CompleteButton.Selected AndAlso _pastCompletedDate Then
                            .CompleteDate = Me.CompletedOnConverter.DateValue

                        ElseIf CompleteButton.Selected = False Then
                            .CompleteDate = Nothing
                            txtCompletedOn.Text = String.Empty
                        End If
                        _pastCompletedDate = False

                        .Comment = CommentTextBox.Text
                        .ComplianceAction = Me.ActionComboBox.SelectedValue
                        Call .Save()
                    End With

                    selectedID = caseCompliance.CaseComplianceID

                    'set selected action with new action
                    selectedListItem.Compliance = caseCompliance
                    ' The blank entry now holds the saved compliance, so SetupDisplay is told to
                    ' append a fresh blank add row after it.
                    ComplianceAdded = True
                End If

                'reload with forced refresh to reflect changes
                Call Me.SetupDisplay(False, ComplianceAdded)

                Me._updateTab.Invoke()

                ' Setting fgCompliance.Row raises AfterSelChange, which reloads the editors from
                ' the saved compliance.
                If selectedID > 0 Then
                    Dim tmpItem As ComplianceEntry = Nothing
                    For Each gridRow As Row In fgCompliance.Rows
                        'Don't need the first blank row
                        If gridRow.Index > 0 Then
                            tmpItem = TryCast(gridRow.DataSource, ComplianceEntry)
                            If tmpItem IsNot Nothing AndAlso _
                                    tmpItem.Compliance IsNot Nothing AndAlso _
                                    tmpItem.Compliance.CaseComplianceID = selectedID Then

                                fgCompliance.Row = gridRow.Index
                                Exit For
                            End If
                        End If
                    Next
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Ticking a Hold or Complete cell flips the matching button; the button's ItemSelected or
    ''' ItemDeselected event then runs ValueChanged, which saves.
    ''' </summary>
    Private Sub CheckBoxValue_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles fgCompliance.CellChecked
        If fgCompliance.Col.Equals(eComplianceColumn.Hold) Then
            Me.HoldButton.Selected = Not Me.HoldButton.Selected
        ElseIf fgCompliance.Col.Equals(eComplianceColumn.Complete) Then
            Me.CompleteButton.Selected = Not Me.CompleteButton.Selected
        End If
    End Sub

    ''' <summary>
    ''' Delete in the Completed On column clears the Complete flag only when a date is set;
    ''' ValueChanged then clears the date.
    ''' </summary>
    Private Sub KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgCompliance.KeyDown
        If ((e.KeyCode = Keys.Delete) AndAlso (Me.fgCompliance.Col.Equals(eComplianceColumn.CompleteDate))) Then
            Dim selectedListItem As ComplianceEntry = TryCast(Me.fgCompliance.Rows.Item(Me.fgCompliance.Row).DataSource, ComplianceEntry)
            If selectedListItem IsNot Nothing AndAlso selectedListItem.Compliance IsNot Nothing Then
                With selectedListItem.Compliance
                    If (.CompleteDate > DateTime.MinValue) Then
                        Me.CompleteButton.Selected = False
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each converter ties a text box to the "MM/dd/yyyy" format. DateTime.MinValue is the unset
    ''' value that the rest of this control tests against.
    ''' </summary>
    Private Sub CreateConverters()
        OrderDateConverter = New FENRIZA_Date_String_Converter(txtDateActionOrdered, "MM/dd/yyyy")
        OrderDateConverter.DateValue = DateTime.MinValue
        IssueDateConverter = New FENRIZA_Date_String_Converter(txtDateActionIssued, "MM/dd/yyyy")
        IssueDateConverter.DateValue = DateTime.MinValue
        RequiredByConverter = New FENRIZA_Date_String_Converter(txtRequiredBy, "MM/dd/yyyy")
        RequiredByConverter.DateValue = DateTime.MinValue
        CompletedOnConverter = New FENRIZA_Date_String_Converter(txtCompletedOn, "MM/dd/yyyy")
        CompletedOnConverter.DateValue = DateTime.MinValue
    End Sub

    Private Sub DeconstructConverters()
        If Not OrderDateConverter Is Nothing Then OrderDateConverter.Dispose() : OrderDateConverter = Nothing
        If Not IssueDateConverter Is Nothing Then IssueDateConverter.Dispose() : IssueDateConverter = Nothing
        If Not RequiredByConverter Is Nothing Then RequiredByConverter.Dispose() : RequiredByConverter = Nothing
        If Not CompletedOnConverter Is Nothing Then CompletedOnConverter.Dispose() : CompletedOnConverter = Nothing
    End Sub

    Private Sub HandleDateChosen(sender As System.Object, e As System.EventArgs) _
        Handles btnDateActionIssued.Click,
                btnDateActionOrdered.Click,
                btnRequiredBy.Click,
                btnCompletedOn.Click

        Dim Converter As FENRIZA_Date_String_Converter = Nothing
        Dim btn As GlassButton = TryCast(sender, GlassButton)

        If btn IsNot Nothing Then
            Select Case btn.Name
                Case btnDateActionIssued.Name
                    Converter = IssueDateConverter
                Case btnDateActionOrdered.Name
                    Converter = OrderDateConverter
                Case btnRequiredBy.Name
                    Converter = RequiredByConverter
                Case btnCompletedOn.Name
                    Converter = CompletedOnConverter
            End Select
            If Converter IsNot Nothing Then
                ' A Nothing date equals DateTime.MinValue, so an unset field opens the calendar on
                ' today.
                Dim ShowDate As DateTime = FENRIZALib.Conversion.CDateFromObj(Converter.DateValue)
                If ShowDate = Nothing Then ShowDate = Date.Now
                Using calendarForm As New frmShowCalendar(ShowDate, "Select Date")
                    calendarForm.StartPosition = FormStartPosition.CenterScreen
                    calendarForm.BackColor = Color.Gainsboro
                    ' Only OK applies the date; Cancel leaves both the date and _pastCompletedDate
                    ' unchanged.
                    If calendarForm.ShowDialog = DialogResult.OK Then
                        ' The flag is set before DateValue so that a PropertyChanged raised by the
                        ' assignment already sees it.
                        If btn.Name = btnCompletedOn.Name Then _pastCompletedDate = True
                        Converter.DateValue = calendarForm.SelectedDate
                    End If
                End Using
            End If
        End If

    End Sub

    Private Sub ucCompliances_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        DeconstructConverters()
    End Sub

#Region "Data Classes for Binding"

    ''' <summary>
    ''' Item for ChargeComboBox, bound through ValueMember "ID" and DisplayMember "Text"; a null
    ''' Charge is the blank first choice, with ID 0.
    ''' </summary>
    Public Class ChargeEntry

        Public Property Charge As cCaseCharge

        Public ReadOnly Property ID As Integer
            Get
                If Charge IsNot Nothing Then Return Charge.CaseChargeID

                'default values that causees no compliance to be created or updated.
                Return 0
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                If Charge IsNot Nothing Then Return Charge.SummaryTextWithCount

                'default values that causees no compliance to be created or updated.
                Return String.Empty
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Item for CaseFeeComboBox, bound the same way as ChargeEntry; a null Fee is the blank first
    ''' choice, with ID 0.
    ''' </summary>
    Public Class FeeEntry

        Public Property Fee As cCaseFee

        Public ReadOnly Property ID As Integer
            Get
                If Fee IsNot Nothing Then Return Fee.CaseFeeID

                'default values that causees no compliance to be created or updated.
                Return 0
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                If Fee IsNot Nothing Then Return Fee.SummaryText

                'default values that causees no compliance to be created or updated.
                Return String.Empty
            End Get
        End Property

    End Class


    ''' <summary>
    ''' One grid row. A null Compliance is the blank add row at the end of the list, and every
    ''' property then returns an empty or False value.
    ''' </summary>
    Public Class ComplianceEntry

        Public Property Compliance As cCaseCompliance

        Private _charge As String = String.Empty
        ''' <summary>
        ''' Loads a new cCaseCharge on every read, so each grid refresh repeats this load for each
        ''' row.
        ''' </summary>
        Private ReadOnly Property ChargeString As String
            Get
                Dim Charge As New cCaseCharge(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                If Charge.Load(Me.Compliance.CaseChargeID) > 0 Then
                    _charge = String.Format("{0}. {1}", Charge.ChargeCount.ToString(), Charge.CurrentPhaseStatuteDescription)
                Else
                    _charge = ""
                End If
                Return _charge
            End Get
        End Property

        Private _fee As String = String.Empty
        ''' <summary>
        ''' Loads a new cCaseFee on every read, just as ChargeString does.
        ''' </summary>
        Private ReadOnly Property FeeString As String
            Get
                Dim Fee As New cCaseFee(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                If Fee.Load(Me.Compliance.CaseFeeID) > 0 Then
                    _fee = Fee.Fee.FeeShortDescription
                Else
                    _fee = ""
                End If
                Return _fee
            End Get
        End Property

        Private _type As String = String.Empty
        Private ReadOnly Property TypeString As String
            Get
                Dim SearchType As cLookup = CourtGlobals.Globals.Lookups.Items.FirstOrDefault(Function(x As cLookup) x.Code = Me.Compliance.ComplianceType _
                                                                                        AndAlso x.LookupGroup = "ComplianceType" _
                                                                                        AndAlso x.Active)
                If SearchType IsNot Nothing Then _type = SearchType.Description
                Return _type
            End Get
        End Property

        Private _action As String = String.Empty
        Private ReadOnly Property ActionString As String
            Get
                ' Only active lookups in the ComplianceAction group match; the description found
                ' is kept in _action.
                Dim SearchType As cLookup = CourtGlobals.Globals.Lookups.Items.FirstOrDefault(Function(x As cLookup) x.Code = Me.Compliance.ComplianceAction _
                                                                                        AndAlso x.LookupGroup = "ComplianceAction" _
                                                                                        AndAlso x.Active)
                If SearchType IsNot Nothing Then _action = SearchType.Description
                Return _action
            End Get
        End Property

        Public ReadOnly Property Type As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then Return Me.Compliance.ComplianceType

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property Charge As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then Return ChargeString

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property Assessment As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then Return FeeString

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property Action As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then Return ActionString

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' DateTime.MinValue or earlier means unset and shows as an empty cell; set dates use the
        ''' current culture's short date format.
        ''' </summary>
        Public ReadOnly Property Ordered As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then
                    If Me.Compliance.DateActionOrdered > Date.MinValue Then
                        Return Me.Compliance.DateActionOrdered.ToShortDateString()
                    Else
                        Return String.Empty
                    End If
                End If

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property Issued As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then
                    If Me.Compliance.DateActionIssued > Date.MinValue Then
                        Return Me.Compliance.DateActionIssued.ToShortDateString()
                    Else
                        Return String.Empty
                    End If
                End If

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Nothing returned as a Boolean gives False.
        ''' </summary>
        Public ReadOnly Property Hold As Boolean
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then Return Me.Compliance.Hold

                'default values that cause no compliance to be displayed in the grid.
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Complete As Boolean
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then Return Me.Compliance.Complete

                'default values that cause no compliance to be displayed in the grid.
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Comment As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then Return Me.Compliance.Comment

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property CompleteDate As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Compliance IsNot Nothing Then
                    If Me.Compliance.CompleteDate > Date.MinValue Then
                        Return Me.Compliance.CompleteDate.ToShortDateString()
                    Else
                        Return String.Empty
                    End If
                End If

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property RequiredBy As String
            Get
                'Place code to return actual data to be displayed in foreach below
                If Me.Compliance IsNot Nothing Then
                    If Me.Compliance.RequiredBy > Date.MinValue Then
                        Return Me.Compliance.RequiredBy.ToShortDateString()
                    Else
                        Return String.Empty
                    End If
                End If

                'default values that cause no compliance to be displayed in the grid.
                Return String.Empty
            End Get
        End Property

    End Class

#End Region

    ''' <summary>
    ''' Resets the combos and buttons with _updating set so the selected row is not saved. The date
    ''' text boxes are left as they are.
    ''' </summary>
    Public Sub ClearAddEdit()
        'Turn off event firing temporarily
        Me._updating = True

        Me.TypeComboBox.SelectedIndex = -1
        Me.ChargeComboBox.SelectedIndex = -1
        Me.CaseFeeComboBox.SelectedIndex = -1
        Me.ActionComboBox.SelectedIndex = -1
        Me.HoldButton.Selected = False
        Me.CompleteButton.Selected = False
        Me.CommentTextBox.Text = String.Empty

        Me._updating = False

    End Sub

    ''' <summary>
    ''' selectAddRow rebuilds the list from MainCase, rebinds it and moves to the last row; newRow
    ''' appends a blank add row. Called with selectAddRow False, it reuses _complianceList, so it
    ''' must have run once with True first.
    ''' </summary>
    Private Sub SetupDisplay(Optional ByVal selectAddRow As Boolean = True, Optional ByVal newRow As Boolean = True)

        'Don't try this in design mode, you'll hork the designer. Also, the VS designer is very flaky,
        'So don't inspect your code there unless you have to!
        If DesignMode Then Exit Sub

        Me._updating = True

        If selectAddRow Then
            'Create list
            Me._complianceList = (From x In MainCase.CaseCompliances
                                  Select New ComplianceEntry With {.Compliance = x}).ToList

        End If

        If newRow Then
            'Add new row to the list for data entry
            Me._complianceList.Add(New ComplianceEntry With {.Compliance = Nothing})
        End If

        If selectAddRow Then
            Me._complianceBinding.DataSource = Me._complianceList
        End If

        If selectAddRow Then
            ' With newRow also True, the last row is the blank add row.
            fgCompliance.Row = fgCompliance.Rows.Count - 1
        End If

        ' _complianceList is a plain List(Of T), which raises no change notifications, so in-place
        ' adds and removes only show up after this reset.
        Me._complianceBinding.ResetBindings(False)

        Me.fgCompliance.Refresh()

        Me._updating = False
    End Sub

    ''' <summary>
    ''' Rebinds the charge and fee combos from _case while keeping their selected IDs; _updating
    ''' stops the restored selection from saving.
    ''' </summary>
    Public Sub SetupEditors()
        Me._updating = True

        'Save the ID.
        Dim OldChargeID As Object = ChargeComboBox.SelectedValue

        'Reload the charges combo box.
        Dim Data As List(Of ChargeEntry) = (From x In _case.CaseCharges Select New ChargeEntry With {.Charge = x}).ToList()
        ' The blank entry at index 0 has ID 0, so a compliance can be saved with no charge.
        Data.Insert(0, New ChargeEntry With {.Charge = Nothing})
        Me.ChargeComboBox.DataSource = Data
        If OldChargeID IsNot Nothing Then Me.ChargeComboBox.SelectedValue = OldChargeID
        Me.ChargeComboBox.Refresh()

        'Bind the actions / allowed actions
        If MainCase IsNot Nothing Then
            ' The first court-type lookup for ComplianceType supplies the group name, which
            ' replaces the group set in the designer.
            Dim FilteredList As cLookup = CourtGlobals.Globals.GetCourtTypeLookupGroupLookups("ComplianceType", MainCase.CourtTypeCode).FirstOrDefault()
            If FilteredList IsNot Nothing Then
                TypeComboBox.LookupGroup = FilteredList.LookupGroup
            Else
                TypeComboBox.LookupGroup = "ComplianceType"
            End If
        Else
            TypeComboBox.LookupGroup = "ComplianceType"
        End If


        'Save the ID.
        OldChargeID = CaseFeeComboBox.SelectedValue

        'Reload the fees combo box.
        Dim feeData As List(Of FeeEntry) = (From x In _case.CaseFees Select New FeeEntry With {.Fee = x}).ToList()
        feeData.Insert(0, New FeeEntry With {.Fee = Nothing})
        Me.CaseFeeComboBox.DataSource = feeData
        Me.CaseFeeComboBox.Refresh()
        If OldChargeID IsNot Nothing Then Me.CaseFeeComboBox.SelectedValue = OldChargeID

        Me._updating = False
    End Sub

End Class
