' Shows a case's events in a C1FlexGrid and lets the user edit some cells, add, delete and print
' events, and run the court-result workflow when a result is picked. BindData adds one row per
' event that has a parent event, newest first. Each row keeps its cCaseEvent in UserData and its
' ID in a hidden CaseEventID column, which lets handlers get back to the model. Field defaults can
' move columns, so the eCol index fields are read again after every move. Edits go from StartEdit
' through InitializeEditors to AfterEdit, which writes to the model, saves and rebinds, while case
' events keep cells current or force a full refresh.
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

Partial Public Class ucCaseEventsGrid
    Inherits FENRIZABaseCollectionUC

    ''' <summary>
    ''' Shared by every instance of this control, so only one recorder window can be open in the
    ''' whole application at a time; OpenRecorder sets it and the recorder form's FormClosed handler
    ''' clears it.
    ''' </summary>
    Public Shared RecorderOpen As Boolean = False

    ''' <summary>
    ''' Format applied to the StartDateTime column of the event lookup grid in
    ''' LookupLoadCompleteHandler.
    ''' </summary>
    Protected _DateFormat As String = "M/d/yyyy HH:mm:ss"
    ''' <summary>
    ''' Declared WithEvents so the Handles _Case.NewChildSaved, ChildRemoved and ChildChanged
    ''' methods follow whichever case is assigned; setting it to Nothing also detaches them.
    ''' </summary>
    Private WithEvents _Case As cCase = Nothing
    ''' <summary>
    ''' True while BindData runs from Load or RefreshControl; FindRow returns 0 while it is set, so
    ''' change handlers skip rows during a rebind.
    ''' </summary>
    Private mbLoading As Boolean = False
    ''' <summary>
    ''' Lookup editor for the event type cell, bound in InitializeEditors to _CaseEvent and the
    ''' court type's event types.
    ''' </summary>
    Private WithEvents ttbCaseEventTypeEditor As CourtControls.FENRIZAIndTranslatedTextBox = New CourtControls.FENRIZAIndTranslatedTextBox
    ''' <summary>
    ''' Editor for the primary clerk cell; it is bound to the parent event, not the case event, so
    ''' AfterEdit saves the parent event.
    ''' </summary>
    Private WithEvents ttbPrimaryClerkEditor As CourtControls.FENRIZAIndTranslatedTextBox = New CourtControls.FENRIZAIndTranslatedTextBox
    Private WithEvents ttbSecondaryClerkEditor As CourtControls.FENRIZAIndTranslatedTextBox = New CourtControls.FENRIZAIndTranslatedTextBox
    ''' <summary>
    ''' Set only while InitializeEditors configures the editors, and reset in its Finally even when
    ''' setup throws.
    ''' </summary>
    Private mbInitializingTTBs As Boolean = False
    Private _CaseEventType As cEventType = Nothing
    ''' <summary>
    ''' The case event on the row being entered or edited, set by BeforeRowColChange and StartEdit
    ''' and read by InitializeEditors.
    ''' </summary>
    Private _CaseEvent As cCaseEvent = Nothing
    Private _showAppearanceReason As Boolean = False
    Private _dialog As Boolean = False

    Public Property ShowAppearanceReason() As Boolean
        Get
            Return (_showAppearanceReason)
        End Get
        Set(ByVal value As Boolean)
            ' Uses the current index field, so it still targets the right column after BindData
            ' has moved columns.
            _showAppearanceReason = value
            fgCaseEvents.Cols(eColAppearanceReason).Visible = _showAppearanceReason
        End Set
    End Property


#Region "Column definitions"
    ''' <summary>
    ''' These are column positions in the ColumnInfo layout loaded from resources; column 0 is the
    ''' fixed column. They are fields, not constants, because BindData moves columns and updates
    ''' them to the columns' new positions. Lookups by name ("CaseEventID",
    ''' "ActualEventType", "Remarks", ...) depend on the column names in that layout.
    ''' </summary>
    Dim eColFixed As Integer = 0
    Dim eColJudge As Integer = 1
    Dim eColEventType As Integer = 2    'Removed from DB
    Dim eColActualEventType As Integer = 3
    Dim eColEventDate As Integer = 4
    Dim eColEventTime As Integer = 5
    Dim eColEventEndTime As Integer = 6
    Dim eColRoom As Integer = 7
    Dim eColAppearanceReason As Integer = 8
    Dim eColPrimaryClerkID As Integer = 9
    Dim eColSecondaryClerkID As Integer = 10
    Dim eColCourtResult As Integer = 11
    Dim eColCourtResultDate As Integer = 12
    Dim eColRemarks As Integer = 13
    Dim eColCancelReason As Integer = 14
    Dim eColJACSMotionDescription As Integer = 15
    ''' <summary>
    ''' Hidden column holding each row's CaseEventID; FindRow, AfterEdit, OwnerDrawCell and the
    ''' row-change handlers read it by name to find the model object.
    ''' </summary>
    Dim eColCaseEventID As Integer = 16
#End Region

#Region "ParentClass stuff"

#Region "Constructor"
    ''' <summary>
    ''' Passes the case's events to the base as its ClassObject, so CaseEvents is usable before any
    ''' data is bound.
    ''' </summary>
    Public Sub New(ByVal pcCase As cCase)
        MyBase.New(pcCase.CaseEvents)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it writes the appearance reason combo list into
        ' grid columns that must already exist.
        SetStyles()

        ' Add any initialization after the InitializeComponent() call.
        _Case = pcCase
        ' Attached by hand, unlike the WithEvents handlers, so Disposed, RefreshControl and
        ' ClearData each remove it explicitly to avoid double or stale subscriptions.
        AddHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
        _toolstripHandler = AddressOf utmMain_ToolClick
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Event types for the case's court type, cached by EventsForCourtType and disposed when the
    ''' case changes or the control is disposed.
    ''' </summary>
    Private _EventTypes As cEventTypes = Nothing

    Public ReadOnly Property CaseEvents() As cCaseEvents
        Get
            ' Always reflects the current ClassObject, which RefreshControl replaces with the new
            ' case's events.
            Return CType(Me.ClassObject, cCaseEvents)
        End Get
    End Property

    Public ReadOnly Property ParentCase() As cCase
        Get
            Return _Case
        End Get
    End Property


    ''' <summary>
    ''' The event that BindData stored in the current row's UserData.
    ''' Returns Nothing with no events or with the cursor on the header or at -1.
    ''' </summary>
    Public ReadOnly Property SelectedEvent() As cCaseEvent
        Get
            If CaseEvents IsNot Nothing AndAlso CaseEvents.Count() > 0 _
            AndAlso fgCaseEvents.Row >= fgCaseEvents.Rows.Fixed Then
                Return TryCast(fgCaseEvents.Rows(fgCaseEvents.Row).UserData, cCaseEvent)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' When True the control works as a picker: the toolbar is hidden and a double-click closes the
    ''' parent form with OK.
    ''' </summary>
    Public Property Dialog() As Boolean
        Get
            Return _dialog
        End Get
        Set(ByVal value As Boolean)
            _dialog = value
            utmMain.Visible = Not _dialog
        End Set
    End Property

    ''' <summary>
    ''' Keeps single cells in step with property changes of a case event without rebinding the whole
    ''' grid; it has the same body as _case_ChildChanged.
    ''' </summary>
    Private Sub HandleChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        Try
            If TypeOf e.Item Is cCaseEvent Then
                Dim eventChanged As cCaseEvent = CType(e.Item, cCaseEvent)
                ' FindRow returns 0 when the event has no row or the grid is loading, and 0 is
                ' also the header row, so only real data rows are updated.
                Dim iRow As Integer = Me.FindRow(eventChanged.CaseEventID)
                If iRow > 0 Then
                    Select Case e.PropertyName
                        Case "CourtResult"
                            Me.fgCaseEvents.Rows(iRow)(eColCourtResult) = eventChanged.CourtResult
                            Me.fgCaseEvents.Invalidate(iRow, eColCourtResult)
                        Case "CaseEventType"
                            Me.fgCaseEvents.Rows(iRow)(eColActualEventType) = eventChanged.CaseEventTypeID
                            Me.fgCaseEvents.Invalidate(iRow, eColActualEventType)
                        Case "CourtResultDate"
                            ' An unset Date equals Nothing (DateTime.MinValue), so any real result
                            ' date compares greater and is shown; otherwise the cell is cleared.
                            If eventChanged.CourtResultDate > Nothing Then
                                Me.fgCaseEvents.Rows(iRow)(eColCourtResultDate) = eventChanged.CourtResultDate.ToShortDateString()
                            Else
                                Me.fgCaseEvents.Rows(iRow)(eColCourtResultDate) = Nothing
                            End If
                            Me.fgCaseEvents.Invalidate(iRow, eColCourtResultDate)
                    End Select
                    ' Forces the invalidated cells to repaint at once rather than on the next
                    ' paint cycle.
                    Me.fgCaseEvents.Update()
                End If
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub Case_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If TypeOf sender Is cCase Then
            ' Only this property name triggers a reload, and it reloads the case that raised the
            ' event, events and toolbar included.
            If e.PropertyName = "frmAddEditWarrant_Refresh" Then
                Me.RefreshControl(DirectCast(sender, cCase))
            End If
        End If
    End Sub

    Private Sub ucCaseEventsGrid_ReadOnlyChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ReadOnlyChanged
        SetToolPermissions()
    End Sub

    Private Sub fgCaseEvents_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseEvents.BeforeEdit
        ' Blocks every cell edit in read-only mode before an editor is created.
        If [ReadOnly] Then
            e.Cancel = True
        End If
    End Sub

    Private Sub fgCaseEvents_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles fgCaseEvents.DoubleClick
        ' In picker mode the selected row stays current, so the caller can read SelectedEvent
        ' after the form closes with OK.
        If _dialog Then
            ParentForm.DialogResult = DialogResult.OK
            ParentForm.Close()
        End If
    End Sub

    ''' <summary>
    ''' This method and fgCaseEvents_KeyDown both handle the grid's KeyDown, so each key press
    ''' reaches both of them.
    ''' </summary>
    Private Sub ucCaseEventsGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCaseEvents.KeyDown
        Try
            Dim row As Integer = fgCaseEvents.Row
            Dim col As Integer = fgCaseEvents.Col
            Select Case e.KeyData
                Case CourtKeys.ViewAudit
                    ShowEventAudit()
                Case CourtKeys.DoLookup
                    ' The lookup edits the current row's event, so it opens only when the cursor
                    ' is on a data row; the key is marked handled either way.
                    If row >= fgCaseEvents.Rows.Fixed Then
                        ShowCaseTypeLookup()
                    End If
                    e.Handled = True
            End Select
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub ucCaseEventsGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Drops the by-hand PropertyChanged subscription so the case no longer holds a reference
        ' to this disposed control.
        If Not _Case Is Nothing Then RemoveHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
        If Not Me.ttbCaseEventTypeEditor Is Nothing Then
            Me.ttbCaseEventTypeEditor.FENRIZADisplayClassObject = Nothing
            Me.ttbCaseEventTypeEditor.Dispose()
            Me.ttbCaseEventTypeEditor = Nothing
        End If
        ' The cached event type list is owned by this control, so it is disposed here rather than
        ' just released.
        If Not Me._EventTypes Is Nothing Then
            Me._EventTypes.Dispose()
            Me._EventTypes = Nothing
        End If
        Me._CaseEvent = Nothing
        Me._CaseEventType = Nothing
        Me._Case = Nothing
    End Sub

    Private Sub ucCaseEventsGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Keeps FindRow inactive during the first bind; reset in Finally so a failed bind does
            ' not leave the grid ignoring changes.
            mbLoading = True
            BindData()
            ' Hidden after binding because BindData may have moved the column; the index field
            ' holds its current position.
            Me.fgCaseEvents.Cols(eColCaseEventID).Visible = False
            btnAddSpecialEvent.Enabled = Rights.CanAccess("AddSpecialEvent")

            ' Enable or Disable Event Recorder button.
            Dim setting As cSetting = Globals.Settings.GetBySettingKey("CaseEventRecorderEnabled")
            Dim enabled As Boolean = False
            ' The recorder button shows only when the setting exists and parses as a Boolean True;
            ' a missing setting or a value such as "yes" hides it.
            If setting IsNot Nothing AndAlso Boolean.TryParse(setting.SettingValue, enabled) Then
                btnRecorder.Visible = enabled
            Else
                btnRecorder.Visible = False
            End If

        Catch ex As Exception
            ShowError(ex)
        Finally
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds the appearance reason drop-down from lookups in the appearancereason group, compared
    ''' in lower case and sorted by description.
    ''' </summary>
    Private Sub SetStyles()
        Dim aAppearanceReasons As String() = (From x In Globals.Lookups Where x.LookupGroup.ToLower = "appearancereason" Select x.Description Order By Description Ascending).ToArray()

        ' The leading " |" adds a blank first choice, so the user can clear the reason; for
        ' example, descriptions A and B give " |A|B".
        Me.fgCaseEvents.Cols(eColAppearanceReason).ComboList = " |" & String.Join("|", aAppearanceReasons)
        Array.Resize(aAppearanceReasons, 0)
        aAppearanceReasons = Nothing
    End Sub

    ''' <summary>
    ''' Switches the control to another case: Nothing clears everything, and a cCase moves the
    ''' PropertyChanged handler, drops cached event types, reloads events, rebinds and rebuilds the
    ''' toolbar; any other item type changes nothing.
    ''' </summary>
    Public Overrides Sub RefreshControl(ByVal pCase As SharedRemoting.FENRIZABaseClassItem)
        If pCase Is Nothing Then
            Me.ClearData()
        ElseIf TypeOf pCase Is cCase Then
            If Not _Case Is Nothing Then
                RemoveHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
            End If
            _Case = CType(pCase, cCase)
            AddHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
            ' The cached event types belong to the previous case's court type, so they are
            ' disposed and EventsForCourtType loads them again for the new case.
            If Not _EventTypes Is Nothing Then
                _EventTypes.Dispose()
                _EventTypes = Nothing
            End If
            ' Only a saved case (CaseID > 0) is reloaded from the database; a new case keeps the
            ' events already in memory.
            If _Case.CaseID > 0 Then
                _Case.CaseEvents.LoadByCaseID(_Case.CaseID)
            End If
            ClassObject = _Case.CaseEvents

            mbLoading = True
            BindData()

            Dim toolstrips As New List(Of String)

            ' Keeps the standard buttons and separators listed here and collects the names of
            ' every other toolbar item for removal.
            For Each s As ToolStripItem In utmMain.Items
                Select Case s.Name
                    Case "btnAdd"
                    Case "btnDelete"
                    Case "Print"
                    Case "btnAddSpecialEvent"
                    Case "ToolStripSeparator1"
                    Case "ToolStripSeparator2"
                    Case "ToolStripSeparator3"
                    Case "btnEditParticipants"
                    Case "btnRecorder"
                    Case Else
                        toolstrips.Add(s.Name)
                End Select
            Next

            ' Removes the collected items in a second pass, because changing utmMain.Items while
            ' the For Each above walks it would break that loop.
            For Each s As String In toolstrips
                Dim tool As ToolStripItem = utmMain.Items(s)
                If tool IsNot Nothing Then
                    utmMain.Items.Remove(tool)
                End If

            Next

            Dim ct As ToolStripDropDownButton = CType(utmMain.Items("Print"), ToolStripDropDownButton)

            ' Walks the Print drop-down from the end, so the remaining indexes stay valid if
            ' disposing an item takes it out of the collection.
            For iCt As Integer = ct.DropDownItems.Count - 1 To 0 Step -1
                ct.DropDownItems(iCt).Dispose()
            Next

            ct.DropDownItems.Clear()

            ' Fills the Print drop-down with the forms set up for case events and the new case's
            ' court type; clicks go to utmMain_ToolClick.
            PopulateFormsOnToolbar(utmMain, "CaseEvents", ct, AddressOf utmMain_ToolClick, AddressOf frmMain.HandleToolStripMenuItemDropDownOpened, _Case.CourtTypeID)


            ' Hidden again because BindData may have moved the ID column to a new index.
            Me.fgCaseEvents.Cols(eColCaseEventID).Visible = False

            mbLoading = False

        End If
    End Sub

    Public ReadOnly Property EventsForCourtType() As cEventTypes
        Get
            ' Added join to ensure only "case" event types
            Dim sSQL As String = "SELECT et.* " _
                              & "FROM tblCourtTypeEventType ctet WITH(NOLOCK) " _
                              & "INNER JOIN tblEventType et WITH(NOLOCK) ON ctet.EventTypeID = et.EventTypeID " _
                              & "WHERE ctet.CourtTypeID = " & _Case.CourtTypeID

            ' Loaded once on first read and kept until RefreshControl assigns a case or the control
            ' is disposed, so a court type change on the same case does not change this list.
            If _EventTypes Is Nothing Then
                _EventTypes = New cEventTypes(Globals.Database, Globals)
                _EventTypes.Load(sSQL)
            End If

            Return _EventTypes
        End Get
    End Property

    ''' <summary>
    ''' Sets up the custom cell editor for the given column index before StartEdit hands it to the
    ''' grid; the Case values are the current index fields, so they match columns after any move.
    ''' </summary>
    Private Sub InitializeEditors(ByVal peColumnName As Integer)
        Try
            mbInitializingTTBs = True
            Select Case peColumnName
                ' Court result editing uses the combo list set in BindData, so no custom editor is
                ' configured.
                Case eColCourtResult
                Case eColActualEventType
                    Me.ttbCaseEventTypeEditor.Name = "ttbCaseEventTypeEditor"
                    ' Bound to the case event stored by StartEdit; the editor's value is read back
                    ' in AfterEdit and written to CaseEventTypeID.
                    Me.ttbCaseEventTypeEditor.FENRIZASelectedObject = _CaseEvent
                    Me.ttbCaseEventTypeEditor.FENRIZAValueFieldName = "CaseEventTypeID"
                    Me.ttbCaseEventTypeEditor.FENRIZADisplayClassObject = Me.EventsForCourtType
                    Me.ttbCaseEventTypeEditor.FENRIZALookupDisplayField = "EventTypeDescription"
                    Me.ttbCaseEventTypeEditor.FENRIZALookupValueField = "EventTypeID"
                    Me.ttbCaseEventTypeEditor.UseTextOnFlexGrid = False
                    Me.ttbCaseEventTypeEditor.Init()
                Case eColPrimaryClerkID
                    Me.ttbPrimaryClerkEditor.Name = "ttbPrimaryClerkEditor"
                    ' Clerk IDs live on the parent event, so the editor writes there and AfterEdit
                    ' saves the parent event for these columns.
                    Me.ttbPrimaryClerkEditor.FENRIZASelectedObject = Me._CaseEvent.ParentEvent
                    Me.ttbPrimaryClerkEditor.FENRIZAValueFieldName = "PrimaryClerkID"
                    Me.ttbPrimaryClerkEditor.UseTextOnFlexGrid = False
                    Me.ttbPrimaryClerkEditor.SetTranslationFromFieldDefaults()
                    Me.ttbPrimaryClerkEditor.Init()
                Case eColSecondaryClerkID
                    Me.ttbSecondaryClerkEditor.Name = "ttbSecondaryClerkEditor"
                    Me.ttbSecondaryClerkEditor.FENRIZASelectedObject = Me._CaseEvent.ParentEvent
                    Me.ttbSecondaryClerkEditor.FENRIZAValueFieldName = "SecondaryClerkID"
                    Me.ttbSecondaryClerkEditor.UseTextOnFlexGrid = False
                    Me.ttbSecondaryClerkEditor.SetTranslationFromFieldDefaults()
                    Me.ttbSecondaryClerkEditor.Init()
            End Select
            mbInitializingTTBs = False
        Catch ex As Exception
            ShowError(ex)
        Finally
            mbInitializingTTBs = False
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from CaseEvents: clears rows, adds one row per event with a parent event,
    ''' fills cells through RefreshRow, then applies field defaults that can hide, rename and move
    ''' columns.
    ''' </summary>
    Private Sub BindData()
        Try
            ClearFG()
            ' Sort the CaseEvents data in descending order
            CaseEvents.Sort("CaseStartDateTime DESC")

            Dim oRow As C1.Win.C1FlexGrid.Row = Nothing
            For Each oEvent As cCaseEvent In CaseEvents
                ' Case events without a parent event (EventID 0 or below) get no row.
                If oEvent.EventID > 0 Then
                    oRow = fgCaseEvents.Rows.Add
                    ' The row keeps the model object so SelectedEvent, RefreshRow and
                    ' DeleteCaseEvent can reach it without a lookup.
                    oRow.UserData = oEvent
                    ' created function to eliminate duplicate code
                    RefreshRow(oRow.Index)
                End If
            Next
            fgCaseEvents.Cols(0).Style = fgCaseEvents.Styles.Fixed

            ' The court result choices come from the case, so they are set on each bind rather
            ' than once.
            fgCaseEvents.Cols("CourtResult").ComboList = GetComboList(ParentCase)

            If fgCaseEvents.Rows.Count > fgCaseEvents.Rows.Fixed Then
                ' Resets the cursor and then puts it on the first data row, which holds the newest
                ' event after the sort.
                fgCaseEvents.Row = -1
                fgCaseEvents.Row = fgCaseEvents.Rows.Fixed
            End If

            ' For each configured column, the field default sets visibility and caption. A
            ' DisplayOrder > 0 moves the column, and every column index is taken again after it.
            Dim field As cFieldDefault
            ' Column objects are captured before any Move, in the order SyncColumnIndexes reads
            ' them; each Move shifts the index of other columns, so the objects are the only
            ' stable way to find them again.
            Dim colsByField() As C1.Win.C1FlexGrid.Column = {fgCaseEvents.Cols(eColJudge), fgCaseEvents.Cols(eColEventType), _
                fgCaseEvents.Cols(eColActualEventType), fgCaseEvents.Cols(eColEventDate), fgCaseEvents.Cols(eColEventTime), _
                fgCaseEvents.Cols(eColEventEndTime), fgCaseEvents.Cols(eColRoom), fgCaseEvents.Cols(eColAppearanceReason), _
                fgCaseEvents.Cols(eColPrimaryClerkID), fgCaseEvents.Cols(eColSecondaryClerkID), fgCaseEvents.Cols(eColCourtResult), _
                fgCaseEvents.Cols(eColCourtResultDate), fgCaseEvents.Cols(eColRemarks), fgCaseEvents.Cols(eColCancelReason), _
                fgCaseEvents.Cols(eColJACSMotionDescription), fgCaseEvents.Cols(eColCaseEventID)}
            field = Globals.FieldDefaults_GetByTableNameFieldName("tblEvent", "PrimaryClerkID")
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColPrimaryClerkID).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColPrimaryClerkID).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColPrimaryClerkID).Move(field.DisplayOrder)
                    ' Example of why: with the primary clerk column at 9 and a DisplayOrder of 1,
                    ' it moves to 1, Judge shifts from 1 to 2 and the columns after it also shift
                    ' by one, so every index field is read again.
                    SyncColumnIndexes(colsByField)
                End If
            End If
            field = Globals.FieldDefaults_GetByTableNameFieldName("tblEvent", "SecondaryClerkID")
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColSecondaryClerkID).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColSecondaryClerkID).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColSecondaryClerkID).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If
            field = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseEvent", "JACSMotionDescription")
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColJACSMotionDescription).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColJACSMotionDescription).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColJACSMotionDescription).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If

            ' The judge column takes its settings from the JudgeName default and uses the JudgeID
            ' default only when no JudgeName default exists.
            field = Globals.FieldDefaults_GetByTableNameFieldName("tblEvent", "JudgeName")
            If field Is Nothing Then
                field = Globals.FieldDefaults_GetByTableNameFieldName("tblEvent", "JudgeID")
            End If
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColJudge).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColJudge).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColJudge).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If
            field = Globals.FieldDefaults_GetByTableNameFieldName("tblEvent", "CourtRoomCode")
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColRoom).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColRoom).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColRoom).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If
            field = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseEvent", "AppearanceReason")

            If Not field Is Nothing Then
                ' Appearance reason shows only when the field default allows it and the case's
                ' court type presentation turns it on; a missing case, court type or presentation
                ' hides it.
                fgCaseEvents.Cols(eColAppearanceReason).Visible = _
                    field.FieldVisible AndAlso
                    Not ParentCase Is Nothing AndAlso
                    Not ParentCase.CourtType Is Nothing AndAlso
                    Not ParentCase.CourtType.CourtTypePresentation Is Nothing AndAlso
                    ParentCase.CourtType.CourtTypePresentation.General_Events_AppearanceReason

                fgCaseEvents.Cols(eColAppearanceReason).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColAppearanceReason).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If


            field = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseEvent", "CancelReason")
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColCancelReason).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColCancelReason).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColCancelReason).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If
            field = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseEvent", "CourtResult")
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColCourtResult).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColCourtResult).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColCourtResult).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If
            field = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseEvent", "CourtResultDate")
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColCourtResultDate).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColCourtResultDate).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColCourtResultDate).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If

            field = Globals.FieldDefaults_GetByTableNameFieldName("tblEvent", "EndDateTime")
            If Not field Is Nothing Then
                fgCaseEvents.Cols(eColEventEndTime).Visible = field.FieldVisible
                fgCaseEvents.Cols(eColEventEndTime).Caption = field.FieldQuestion
                If field.DisplayOrder > 0 Then
                    fgCaseEvents.Cols(eColEventEndTime).Move(field.DisplayOrder)
                    SyncColumnIndexes(colsByField)
                End If
            End If
            ' Restores saved column widths last, after all columns have been moved and hidden.
            PersistUI.SetCaseInformationGridColumnsWidth(fgCaseEvents)
        Catch ex As Exception
            ShowError(ex)
        End Try

        ' Outside the Try so button states are updated even when binding failed partway.
        SetToolPermissions()
    End Sub

    Private Function Bugoff() As Boolean
        ' True when the grid is gone or being disposed; RefreshRow and ClearFG check it so they do
        ' nothing during teardown.
        Return (fgCaseEvents Is Nothing OrElse fgCaseEvents.Disposing OrElse fgCaseEvents.IsDisposed)
    End Function

    ''' <summary>
    ''' Reads each captured column's current Index into its field; the array order must match the
    ''' one built in BindData, or the fields will point at the wrong columns.
    ''' </summary>
    Private Sub SyncColumnIndexes(ByVal cols As C1.Win.C1FlexGrid.Column())
        eColJudge = cols(0).Index
        eColEventType = cols(1).Index
        eColActualEventType = cols(2).Index
        eColEventDate = cols(3).Index
        eColEventTime = cols(4).Index
        eColEventEndTime = cols(5).Index
        eColRoom = cols(6).Index
        eColAppearanceReason = cols(7).Index
        eColPrimaryClerkID = cols(8).Index
        eColSecondaryClerkID = cols(9).Index
        eColCourtResult = cols(10).Index
        eColCourtResultDate = cols(11).Index
        eColRemarks = cols(12).Index
        eColCancelReason = cols(13).Index
        eColJACSMotionDescription = cols(14).Index
        eColCaseEventID = cols(15).Index
    End Sub

    ''' <summary>
    ''' Example: with one fixed row and four rows in all, only indexes 1 to 3 are in range.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Return True if we should bug off, or if the index < Grid.Rows.Fixed
        ' OR index >= Grid.Rows.Count
        Return Me.Bugoff() OrElse _
            index < fgCaseEvents.Rows.Fixed OrElse index >= fgCaseEvents.Rows.Count
    End Function

    ''' <summary>
    ''' Writes every visible cell of one row from the cCaseEvent in its UserData; rows without an
    ''' event are left as they are.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If Not Me.IndexOutOfRange(index) Then
            Dim oRow As C1.Win.C1FlexGrid.Row = fgCaseEvents.Rows(index)
            If Not oRow Is Nothing Then
                Dim oEvent As cCaseEvent = TryCast(oRow.UserData, cCaseEvent)
                If Not oEvent Is Nothing Then
                    oRow(eColJudge) = oEvent.ParentEvent.JudgeName
                    oRow(eColEventType) = oEvent.CaseEventTypeDescription
                    ' The cell keeps the event type ID; OwnerDrawCell turns it into the
                    ' description when it paints the cell.
                    oRow(eColActualEventType) = oEvent.CaseEventTypeID
                    oRow(eColEventDate) = oEvent.CaseStartDateTime.ToShortDateString
                    oRow(eColEventTime) = oEvent.CaseStartDateTime.ToShortTimeString
                    oRow(eColEventEndTime) = oEvent.ParentEvent.EndDateTime.ToShortTimeString
                    oRow(eColRoom) = oEvent.ParentEvent.CourtRoomCode
                    ' The event stores an appearance reason code, and the cell shows its lookup
                    ' description; a blank code or one with no lookup shows an empty cell.
                    If oEvent.AppearanceReason.Trim.Length > 0 Then
                        Dim lookup As cLookup = Globals.Lookups.GetByCodeLookupGroup(oEvent.AppearanceReason, "AppearanceReason")
                        If lookup IsNot Nothing Then
                            oRow(eColAppearanceReason) = lookup.Description
                        Else
                            oRow(eColAppearanceReason) = ""
                        End If
                    Else
                        oRow(eColAppearanceReason) = ""
                    End If
                    oRow(eColCourtResult) = oEvent.CourtResult
                    ' An unset date (Nothing) is written as DBNull so the cell is blank rather
                    ' than showing DateTime.MinValue.
                    If oEvent.CourtResultDate > Nothing Then
                        oRow(eColCourtResultDate) = oEvent.CourtResultDate
                    Else
                        oRow(eColCourtResultDate) = DBNull.Value
                    End If
                    oRow(eColCaseEventID) = oEvent.CaseEventID
                    ' Clerk cells also keep IDs, and OwnerDrawCell paints their display names.
                    oRow(eColPrimaryClerkID) = oEvent.ParentEvent.PrimaryClerkID
                    oRow(eColSecondaryClerkID) = oEvent.ParentEvent.SecondaryClerkID
                    oRow(eColRemarks) = oEvent.Remark
                    oRow(eColCancelReason) = oEvent.CancelReason
                    oRow(eColJACSMotionDescription) = oEvent.JACSMotionDescription
                End If
                oEvent = Nothing
            End If
            oRow = Nothing
        End If
    End Sub

    Public Sub ClearFG()
        If Not Me.Bugoff Then


            ' UserData is released for every row, the fixed ones included, before the data rows
            ' are dropped by cutting the count back to the fixed rows.
            For Each r As C1.Win.C1FlexGrid.Row In fgCaseEvents.Rows
                r.UserData = Nothing
            Next
            fgCaseEvents.Rows.Count = fgCaseEvents.Rows.Fixed

        End If
    End Sub

    ''' <summary>
    ''' Builds an empty table with a string, date or integer column for each grid field; if that
    ''' fails, the error is shown and Nothing is returned.
    ''' </summary>
    Private Shared Function CreateDataTable() As DataTable
        Dim dt As DataTable = New DataTable()

        Try
            With dt
                .Columns.Add("Judge", GetType(String))
                .Columns.Add("EventType", GetType(String))
                .Columns.Add("ActualEventType", GetType(String))
                .Columns.Add("Date", GetType(String))
                .Columns.Add("Time", GetType(String))
                .Columns.Add("Room", GetType(String))
                .Columns.Add("AppearanceReason", GetType(String))
                .Columns.Add("CourtResult", GetType(String))
                .Columns.Add("CourtResultDate", GetType(DateTime))
                .Columns.Add("PrimaryClerkID", GetType(Integer))
                .Columns.Add("SecondaryClerkID", GetType(Integer))
                .Columns.Add("CaseEventID", GetType(Integer))
                .Columns.Add("Remarks", GetType(String))
                .Columns.Add("CancelReason", GetType(String))
                .Columns.Add("JACSMotionDescription", GetType(String))
            End With
        Catch ex As Exception
            ShowError(ex)
            dt = Nothing
        End Try

        Return dt
    End Function


    ''' <summary>
    ''' Rebinds from the model, lets the base control refresh, then puts the cursor on the first
    ''' data row when there is one.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            Me.BindData()
            MyBase.Refresh()
            If fgCaseEvents.Rows.Count > fgCaseEvents.Rows.Fixed Then
                fgCaseEvents.Row = fgCaseEvents.Rows.Fixed
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the special event dialog, preset with the case's judge and court type; on OK the new
    ''' event is activated, saved, scheduled on the case, and the case's events are saved and
    ''' rebound.
    ''' </summary>
    Public Sub AddSpecialEvent()
        Using oForm As New frmAddSpecialEvent
            oForm.EventObject.JudgeID = Me.ParentCase.JudgeID ' Judge Live
            oForm.SpecialEventsControl.DisplayForCourtTypeID = Me.CaseEvents.ParentCase.CourtTypeID
            If oForm.ShowDialog() = DialogResult.OK Then
                Dim oEvent As cEvent = oForm.EventObject
                oEvent.Active = True
                oEvent.Save()
                Me._Case.ScheduleCaseEvent(oEvent)
                ' The cEvent is disposed once it has been scheduled; later work goes through the
                ' case's event collection.
                oEvent.Dispose()
                Me.CaseEvents.Save()
                Me.BindData()
            End If
        End Using

    End Sub

    Public Sub LookupLoadCompleteHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' Expects sender to be a frmLookup whose grid is an UltraGridBase with a StartDateTime
        ' column in band 0; any other sender makes a cast throw.
        CType(CType(sender, frmLookup).LookupControl.GridObject, Infragistics.Win.UltraWinGrid.UltraGridBase).DisplayLayout.Bands(0).Columns("StartDateTime").Format = Me._DateFormat
    End Sub

    ''' <summary>
    ''' Lets the user pick events in frmNextEvent2 and schedules each one on the case; does nothing
    ''' in read-only mode.
    ''' </summary>
    Public Sub AddCaseEvent()
        Try
            If [ReadOnly] Then
                Return
            End If
            Dim judge As cPartyJudge = Nothing

            ' The dialog gets the case's judge when the case has one, and Nothing otherwise.
            If Me._Case.JudgeID > 0 Then
                judge = CType(Globals.PartyJudges(Me._Case.JudgeID), cPartyJudge)
            End If
            Dim iOffPartyID = 0
            Dim bFilterByOfficer As Boolean = Globals.Settings.EnableOfficerFilteringInSelectEvent
            If (bFilterByOfficer) Then
                ' With officer filtering on, the first case party whose party type equals "off"
                ' (in any case) supplies the officer ID; with none found, it stays 0.
                Dim casePartyOfficer = _Case.CaseParties.FirstOrDefault(Function(x) Not (x.Party Is Nothing) AndAlso String.Compare(x.Party.PrimaryPartyType, "off", True) = 0)
                If Not casePartyOfficer Is Nothing Then iOffPartyID = casePartyOfficer.PartyID
            End If


            Dim pEvent As cCaseEvent = Nothing
            Dim NewEvent As Business.cEvent = Nothing
            Using frm As frmNextEvent2 = New frmNextEvent2(judge, NewEvent, _Case.CourtTypeID, iOffPartyID, bFilterByOfficer)
                frm.DisplayMode = frmNextEvent2.eDisplayMode.SelectEvents
                frm.CaseToScheduleEventFor = _Case
                If DialogResult.OK = frm.ShowDialog() Then
                    For Each oEvent As Business.cEvent In frm.SelectedEvents
                        _Case.ScheduleCaseEvent(oEvent)
                    Next
                End If
            End Using
            ' Only a saved case has its events saved here; a new case keeps the scheduled events
            ' in memory until the case is saved.
            If _Case.CaseID > 0 Then
                CaseEvents.Save()
            End If
            BindData()
            If Not pEvent Is Nothing Then
                fgCaseEvents.Row = FindRow(pEvent.CaseEventID)
            Else
                ' With at least one event row the cursor goes to the first (newest) row; an empty
                ' grid gets -1, which means no current row.
                If fgCaseEvents.Rows.Count > fgCaseEvents.Rows.Fixed Then
                    fgCaseEvents.Row = fgCaseEvents.Rows.Fixed
                Else
                    fgCaseEvents.Row = -1
                End If
            End If

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Public Sub DeleteCaseEvent()
        ' Deletes the case event on the selected row.
        If Not [ReadOnly] Then
            Try
                ' Row 0 is the header, so only data rows can be deleted.
                If fgCaseEvents.Row > 0 Then
                    ' Takes the event that BindData stored in the row's UserData.
                    Dim cevent As cCaseEvent = TryCast(fgCaseEvents.Rows(fgCaseEvents.Row).UserData, cCaseEvent)
                    If Not cevent Is Nothing Then
                        ' The default button is No (Button2), so pressing Enter does not delete.
                        If MessageBox.Show("Are you sure you wish to delete the Case Event """ & cevent.CaseStartDateTime.ToString & ": " & cevent.CaseEventTypeDescription _
                                & """?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                            ' The parent event's scheduled count goes down by one and never below
                            ' zero, and it is saved before the case event is deleted.
                            If Not cevent.ParentEvent Is Nothing AndAlso cevent.ParentEvent.EventCountScheduled > 0 Then
                                cevent.ParentEvent.EventCountScheduled -= 1
                                cevent.ParentEvent.Save()
                            End If
                            ' Delete only marks the event; the Save that follows writes the
                            ' deletion.
                            cevent.Delete()
                            cevent.Save()
                        End If
                    End If
                End If
            Catch ex As Exception
                ShowError(New ApplicationException("Attempting to Delete a Case Event on Row#" & _
                 fgCaseEvents.Row.ToString & " - " & ex.Message, ex))
            End Try
        End If
    End Sub

    Private Sub OpenRecorder()
        ' Only one recorder window at a time, across all instances, through the shared flag.
        If RecorderOpen Then
            MessageBox.Show("Recorder Window is still open, please close existing window to open a new one.", "Recorder Open", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If SelectedEvent IsNot Nothing Then
                Dim frm As New frmAudioRecorder(SelectedEvent)

                ' The flag is cleared when the window closes, however it closes, so a new recorder
                ' can be opened.
                AddHandler frm.FormClosed, Sub() RecorderOpen = False

                frm.Show()
                RecorderOpen = True
            Else
                MessageBox.Show("Please select a Case Event before attempting to open recorder window.", "No Case Event Selected!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub EditParticipants()
        If SelectedEvent IsNot Nothing Then
            ' The dialog edits which of the case's parties take part in the selected event; the
            ' result is not checked here.
            Using frm As New frmEditCaseEventCaseParties(SelectedEvent, ParentCase.CaseParties)
                frm.ShowDialog()
            End Using
        Else
            MessageBox.Show("Please select a Case Event before attempting to edit participants.", "No Case Event Selected!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the data row whose CaseEventID column equals pID, or 0 when there is
    ''' none, while loading or when the grid is disposed; callers treat 0 as not found because it is
    ''' the header row.
    ''' </summary>
    Private Function FindRow(ByVal pID As Integer) As Integer
        'find the row that contains this value in column eColCaseEventID
        Dim iReturn As Integer = 0

        Try
            ' Exit Try jumps to the final Return, so the result stays 0.
            If mbLoading OrElse Me.fgCaseEvents.IsDisposed Then Exit Try
            Try
                If fgCaseEvents.Rows Is Nothing Then Return iReturn
            Catch
                Return iReturn
            End Try
            For Each oRow As C1.Win.C1FlexGrid.Row In fgCaseEvents.Rows
                ' Row 0 is skipped; the ID is read from the column by name, so moved columns do
                ' not matter.
                If oRow.Index > 0 AndAlso CIntFromObj(oRow("CaseEventID")) = pID Then
                    iReturn = oRow.Index
                    Exit For
                End If
            Next
        Catch ex As Exception
            ShowError(ex)
        End Try

        Return iReturn
    End Function

    ''' <summary>
    ''' Writes the edited cell back to the current row's case event, saves it and rebinds the grid;
    ''' the model object is found by the row's CaseEventID.
    ''' </summary>
    Private Sub fgCaseEvents_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseEvents.AfterEdit
        Try
            Dim oEvent As cCaseEvent = CaseEvents.Item(CIntFromObj(fgCaseEvents.Rows(fgCaseEvents.Row)("CaseEventID")))
            If Not oEvent Is Nothing Then
                Select Case e.Col
                    Case eColRemarks
                        ' Remarks, cancel reasons and motion descriptions are stored in upper
                        ' case.
                        oEvent.Remark = fgCaseEvents.Rows(e.Row)("Remarks").ToString.ToUpper
                    Case eColActualEventType
                        ' The event type cell uses the custom editor, so the value comes from the
                        ' editor, not from the cell text.
                        oEvent.CaseEventTypeID = CIntFromObj(Me.ttbCaseEventTypeEditor.Value)
                    Case eColAppearanceReason
                        Dim appearance As String = CStrFromObj(fgCaseEvents.Rows(e.Row)(eColAppearanceReason)).Trim

                        If appearance.Trim.Length > 0 Then
                            ' The drop-down shows descriptions, so the code is found by an exact
                            ' description match; with no match, the stored code is left as it was.
                            Dim lookup As cLookup = Globals.Lookups.Where(Function(x) x.LookupGroup.ToLower = "appearancereason" AndAlso x.Description = appearance).FirstOrDefault

                            If Not lookup Is Nothing Then
                                oEvent.AppearanceReason = lookup.Code
                            End If

                            lookup = Nothing

                        Else
                            oEvent.AppearanceReason = String.Empty
                        End If
                    Case eColCourtResult
                        oEvent.CourtResult = fgCaseEvents.Rows(e.Row)(e.Col).ToString.Trim
                        ' Added to prevent court results dates being bad when a court result is selected
                        If oEvent.CourtResult.Trim.Length > 0 Then
                            If oEvent.CourtResultDate = Nothing Then
                                oEvent.CourtResultDate = Database.GetCurrentDateTime.Date
                            End If
                        Else
                            oEvent.CourtResultDate = Nothing
                        End If

                        Me.fgCaseEvents.Invalidate(Me.fgCaseEvents.Row, eColActualEventType)
                        Me.fgCaseEvents.Update()
                        ' Runs the court-result workflow (reports, next events, process actions)
                        ' for the current row before the row and collection are refreshed.
                        Me.CourtResultChanged()

                        RefreshRow(e.Row)
                        Me.CaseEvents.Refresh()
                    Case eColEventTime
                        ' Added to prompt the user before changing the event time
                        If MessageBox.Show("Change Case Event Date/Time to: " & CDateFromObj( _
                                oEvent.CaseStartDateTime.ToShortDateString & " " & CDate(Me.fgCaseEvents(e.Row, e.Col)).ToShortTimeString), _
                                "Confirm Time Change", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                            oEvent.CaseStartDateTime = CDateFromObj( _
                                oEvent.CaseStartDateTime.ToShortDateString & " " & CDate(Me.fgCaseEvents(e.Row, e.Col)).ToShortTimeString)
                            Me.fgCaseEvents(e.Row, e.Col) = oEvent.CaseStartDateTime.ToShortTimeString
                        End If
                    Case eColCourtResultDate
                        ' Nullable Date datatypes do not work on BindingSources!
                        ' We could use a textbox in the cCaseEvent class and provide
                        ' properties as DBNull there, but as a workaround, let's just
                        ' allow them to enter a blank value.
                        If StringFromObject(Me.fgCaseEvents.Rows(e.Row)(e.Col)).Trim.Length = 0 Then
                            oEvent.CourtResultDate = Nothing
                        Else
                            oEvent.CourtResultDate = CDateFromObj(Me.fgCaseEvents.Rows(e.Row)(e.Col))
                        End If
                    ' The clerk editors write to the parent event, so that object is saved here as
                    ' well as the case event below.
                    Case eColPrimaryClerkID, eColSecondaryClerkID
                        If oEvent.ParentEvent IsNot Nothing Then
                            oEvent.ParentEvent.Save()
                        End If
                    Case eColCancelReason
                        oEvent.CancelReason = fgCaseEvents.Rows(e.Row)("CancelReason").ToString.ToUpper
                    Case eColJACSMotionDescription
                        oEvent.JACSMotionDescription = fgCaseEvents.Rows(e.Row)("JACSMotionDescription").ToString.ToUpper
                    Case Else
                        e.Cancel = True
                End Select
                oEvent.Save()
                ' A full rebind after every edit, so moved or recomputed values show at once.
                Refresh()
            End If
        Catch ex As Exception
            ShowError(New ApplicationException("On AfterEdit Selecting Row/Col (" & e.Row.ToString & "," _
                & e.Col.ToString & "): " & ex.Message, ex))
        End Try
    End Sub

    ''' <summary>
    ''' Events chosen during the court-result workflow; cleared at the end of every
    ''' CourtResultChanged run.
    ''' </summary>
    Private _chosenEvents As New System.Collections.Generic.List(Of cEvent)
    Private Sub NextCalendarEventFormCanceled(ByVal sender As Object, ByVal e As EventArgs)
        ' Set when the calendar form is canceled during the workflow, so CourtResultChanged then
        ' skips report printing.
        _calendarEventFormCanceled = True
    End Sub

    Private _calendarEventFormCanceled As Boolean = False
    ''' <summary>
    ''' Runs the court-result workflow for the current row's event: it looks up the result's
    ''' settings for the court type, stamps the result date, lets the result pick next events and
    ''' process actions, prints the reports set up for the result and copies an auto docket to cases
    ''' sent to another court.
    ''' </summary>
    Private Sub CourtResultChanged()
        Dim bPrimaryDefendantCPARequiresSignature As Boolean = True
        Dim CurrentCase As cCase = Nothing
        Try
            Dim iCaseEventIDChanged As Integer = CIntFromObj(Me.fgCaseEvents.Rows(Me.fgCaseEvents.Row)("CaseEventID"))
            Dim CaseEvent As cCaseEvent = Me.CaseEvents.Item(iCaseEventIDChanged)
            If CaseEvent Is Nothing Then Exit Try
            ' Remove before Add keeps exactly one subscription even if an earlier run left one
            ' attached.
            RemoveHandler InCourt.OnCalendarFormCanceled, AddressOf NextCalendarEventFormCanceled
            AddHandler InCourt.OnCalendarFormCanceled, AddressOf NextCalendarEventFormCanceled
            Dim EventCase As cCase = CaseEvent.ParentCase
            Dim pCPA As cCaseProcessAction = Nothing
            Dim CasesSentToOtherCourt As New System.Collections.Generic.List(Of cCase)
            Dim iSequence As Integer = 1
            ' The result's settings come from the event's own case's court type; when there are
            ' none, the Else at the end clears the event's court result.
            Dim courtresult As cCourtTypeCourtResult = CType(Globals.CourtTypes(EventCase.CourtTypeID).CourtTypeCourtResults.GetByCourtResult(CaseEvent.CourtResult), cCourtTypeCourtResult)
            If Not courtresult Is Nothing Then
                Dim courtResultForSend As cCourtTypeCourtResult = courtresult
                ' Stores the configured spelling of the result over the text typed or picked in
                ' the grid.
                CaseEvent.CourtResult = courtresult.CourtResult
                If courtresult.CourtResult.Trim.Length > 0 AndAlso CaseEvent.CourtResultDate = Nothing Then
                    CaseEvent.CourtResultDate = Database.GetCurrentDateTime
                ElseIf courtresult.CourtResult.Trim.Length = 0 Then
                    CaseEvent.CourtResultDate = Nothing
                End If
                CaseEvent.Save()
                ' The result object calls back into this control to show process action details
                ' and into InCourt to pick next events while it processes.
                courtResultForSend.SetDelegatePresentCPA(AddressOf ShowCaseProcessActionDetails)
                courtResultForSend.SetDelegateSelectNextEvent(AddressOf InCourt.SelectAndAddNextEvent)
                Dim iBalanceOf As Integer = 0 'default to N of N
                Dim iHighestNofM As Integer = 0 ' default to in other judges courtroom
                CaseEvent.Save()
                InCourt.PromptForOtherCases = True
                ' InCourt.PromptForOtherCases is True only around this call; afterwards
                ' CurrentCase falls back to the event's case when the call leaves it Nothing.
                courtResultForSend.ProcessSelectedCourtResult(EventCase, CaseEvent.ParentEvent, Me._chosenEvents, CasesSentToOtherCourt, pCPA, CurrentCase, iBalanceOf, iHighestNofM)

                InCourt.PromptForOtherCases = False
                If CurrentCase Is Nothing Then
                    CurrentCase = EventCase
                End If
                If Not _calendarEventFormCanceled Then
                    ' support multiple reports to be printed when user selects court result in events window
                    If courtresult.CourtTypeCourtResultReports.Count() > 0 Then
                        Dim pQuery As cQuery = Nothing
                        Dim pReport As cReport = Nothing
                        Dim pWordReport As cWordReport = Nothing
                        Dim iReport As IReport = Nothing
                        Dim AutoDocket As cCaseDocket = Nothing
                        Dim RecordingEntity As New cParty(Database, Globals)
                        ' The current user's party is loaded as the recording entity for the clerk
                        ' slot of each report.
                        RecordingEntity.Load(Database.CurrentUser.PartyID)
                        Dim casePartyAttorney1 As cCaseParty = Nothing
                        casePartyAttorney1 = CurrentCase.CaseParties.GetByPartyIDCasePartyType(CurrentCase.DefendantAttorneyID, "ATT")
                        Dim casePartyAttorney2 As cCaseParty = Nothing
                        casePartyAttorney2 = CurrentCase.CaseParties.GetByPartyIDCasePartyType(CurrentCase.PlaintiffAttorneyID, "ATT")
                        Try
                            ' support multiple reports to be printed
                            For Each ocurtResultReport In courtresult.CourtTypeCourtResultReports

                                ' A report tied to a process action runs only when a process
                                ' action exists and is not deleted; other reports always run.
                                If (ocurtResultReport.IsProcessAction = False) OrElse Not pCPA Is Nothing AndAlso Not pCPA.IsDeleted Then

                                    pQuery = Globals.Queries(ocurtResultReport.QueryID)

                                    If Not pQuery Is Nothing Then
                                        ' A query with a document template goes to the case
                                        ' information form; otherwise a Word or regular report is
                                        ' built, with the process action's auto docket when the
                                        ' report belongs to a process action.
                                        If pQuery.DocumentTemplateID > 0 Then
                                            frmCaseInformation.HandleCourtResultDocumentTemplate(CaseEvent, CurrentCase, pQuery, ocurtResultReport, Me._chosenEvents)
                                        Else
                                            If pQuery.WordForm Then
                                                If ocurtResultReport.IsProcessAction Then
                                                    pWordReport = New cWordReport(pQuery, CurrentCase.CaseDockets.FindAutoDocket(pCPA, pCPA.ProcessActionType.ProcessActionTypeCode), CType(Nothing, cCaseProcessAction), CType(Nothing, cGlobal))
                                                Else
                                                    pWordReport = New cWordReport(pQuery, CType(Nothing, cGlobal))
                                                End If
                                                iReport = pWordReport
                                            Else
                                                If ocurtResultReport.IsProcessAction Then
                                                    pReport = New cReport(pQuery, CurrentCase.CaseDockets.FindAutoDocket(pCPA, pCPA.ProcessActionType.ProcessActionTypeCode), CType(Nothing, cGlobal))
                                                Else
                                                    pReport = New cReport(pQuery, CType(Nothing, cGlobal))
                                                End If
                                                iReport = pReport
                                            End If
                                            With iReport
                                                .AddBaseItem(CurrentCase.ToBaseItem, False)
                                                If ocurtResultReport.IsProcessAction Then
                                                    ' Judge signature default: False for court type code
                                                    ' CF (in any case), True otherwise; the court type's
                                                    ' process action setting replaces it when that
                                                    ' lookup succeeds, and a failed lookup keeps the
                                                    ' default.
                                                    bPrimaryDefendantCPARequiresSignature = Not String.Compare(CurrentCase.CourtTypeCode, "CF", True) = 0
                                                    Try
                                                        bPrimaryDefendantCPARequiresSignature = Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID( _
                                                            CurrentCase.CourtTypeID, pCPA.ProcessActionType.ProcessActionTypeID).RequiredSignature
                                                    Catch ex As Exception
                                                    End Try
                                                    If CurrentCase.Judge IsNot Nothing Then .AddBaseItem(CurrentCase.Judge.ToBaseItem, "JDGPartyID", False, bPrimaryDefendantCPARequiresSignature)
                                                Else
                                                    If CurrentCase.Judge IsNot Nothing Then .AddBaseItem(CurrentCase.Judge.ToBaseItem, "JDGPartyID", False, True)
                                                End If
                                                If CurrentCase.FirstDefendant IsNot Nothing Then .AddBaseItem(CurrentCase.FirstDefendant.ToBaseItem, "DEFCasePartyID", False, True)
                                                If CurrentCase.FirstPlaintiff IsNot Nothing Then .AddBaseItem(CurrentCase.FirstPlaintiff.ToBaseItem, "PLTFCasePartyID", False, True)
                                                If RecordingEntity IsNot Nothing Then .AddBaseItem(RecordingEntity.ToBaseItem, "CLKPartyID", False, True)
                                                If casePartyAttorney1 IsNot Nothing Then .AddBaseItem(casePartyAttorney1.ToBaseItem, "DEFATTCasePartyID", False, True)
                                                If casePartyAttorney2 IsNot Nothing Then .AddBaseItem(casePartyAttorney2.ToBaseItem, "PLTFATTCasePartyID", False, True)
                                                If pCPA IsNot Nothing Then .AddBaseItem(pCPA.ToBaseItem, False)
                                                ' CaseEventUse 0 prints with this event and its
                                                ' parent event, 1 with the first chosen event only,
                                                ' and 2 once for each chosen event; with no chosen
                                                ' events, 1 and 2 print nothing.
                                                Select Case ocurtResultReport.CaseEventUse
                                                    Case 0 ' Send with "primary" event
                                                        .AddBaseItem(CaseEvent.ToBaseItem, False)
                                                        .AddBaseItem(CaseEvent.ParentEvent.ToBaseItem, False)
                                                        ' iSequence stays 1 in this method, so the flag
                                                        ' passed to Print is True.
                                                        Printing.Print(iReport, CurrentCase, CaseEvent.ParentEvent, (iSequence <= 1))
                                                        If Not iReport.Query Is Nothing Then
                                                            AutoDocket = iReport.Query.QueryAutoDocket
                                                        End If
                                                        Globals.PreserveUserEnteredValues = False
                                                        Exit Select
                                                    Case 1  ' send with chosen events
                                                        'for now send with first chosen event
                                                        If _chosenEvents.Count > 0 Then
                                                            .AddBaseItem(CurrentCase.CaseEvents.GetByEventID(_chosenEvents.Item(0).EventID), False)
                                                            .AddBaseItem(_chosenEvents.Item(0), False)
                                                            Printing.Print(iReport, CurrentCase, _chosenEvents.Item(0), (iSequence <= 1))
                                                            If Not iReport.Query Is Nothing Then
                                                                AutoDocket = iReport.Query.QueryAutoDocket
                                                            End If
                                                            Globals.PreserveUserEnteredValues = False
                                                        End If
                                                        Exit Select
                                                    Case 2  ' send with all chosen events
                                                        For Each oevent As cEvent In _chosenEvents
                                                            ' The save header and destination are cleared before
                                                            ' each print so every chosen event produces its own
                                                            ' output.
                                                            iReport.QuerySaveHeader = Nothing
                                                            iReport.DestinationObject = Nothing
                                                            .AddBaseItem(CurrentCase.CaseEvents.GetByEventID(oevent.EventID), False)
                                                            .AddBaseItem(oevent, False)
                                                            Printing.Print(iReport, CurrentCase, oevent, (iSequence <= 1))
                                                            If Not iReport.Query Is Nothing Then
                                                                AutoDocket = iReport.Query.QueryAutoDocket
                                                            End If
                                                            Globals.PreserveUserEnteredValues = False
                                                        Next
                                                        Exit Select
                                                End Select
                                            End With
                                            ' The last auto docket found is copied into a new
                                            ' docket on each case that the result sent to another
                                            ' court.
                                            If Not AutoDocket Is Nothing Then
                                                Dim oCaseDocket As cCaseDocket = Nothing
                                                For Each OtherCase As cCase In CasesSentToOtherCourt
                                                    If Not AutoDocket Is Nothing Then
                                                        oCaseDocket = OtherCase.CaseDockets.CreateNew
                                                        cCaseDocket.Copy(AutoDocket, oCaseDocket, True)
                                                    End If
                                                Next
                                            End If

                                        End If

                                    End If

                                End If

                            Next


                        Finally
                            pQuery = Nothing
                            iReport = Nothing
                            pReport = Nothing
                            pWordReport = Nothing
                            If Not RecordingEntity Is Nothing Then
                                RecordingEntity.Dispose()
                            End If
                            casePartyAttorney1 = Nothing
                            casePartyAttorney2 = Nothing
                            pCPA = Nothing
                            ' Detached here and again in the outer Finally; removing a handler
                            ' that is not attached has no effect.
                            RemoveHandler InCourt.OnCalendarFormCanceled, AddressOf NextCalendarEventFormCanceled
                        End Try
                    End If
                    ' The location text takes the case ID and the ID of the case's first charge, so a
                    ' case with no charges has none to build.
                    If iSequence <= 1 AndAlso courtresult.SwitchToLocation.Trim.Length > 0 AndAlso CurrentCase.CaseCharges.Count > 0 Then
                        ' Use case and casecharge ids to update case
                        courtresult.SwitchToLocation.Trim().Replace("@CaseID", CurrentCase.CaseID.ToString()).Replace("@CaseChargeID", CurrentCase.CaseCharges.Items(0).CaseChargeID.ToString())
                    End If
                End If
            Else
                CaseEvent.CourtResult = String.Empty
            End If
        Finally
            ' Cleanup runs on every path, so the next court result starts with no chosen events,
            ' the canceled flag off and no handler attached.
            Me.fgCaseEvents.Update()
            RemoveHandler InCourt.OnCalendarFormCanceled, AddressOf NextCalendarEventFormCanceled
            _chosenEvents.Clear()
            _calendarEventFormCanceled = False
        End Try
    End Sub

    ''' <summary>
    ''' Passed as a delegate to the court result; OK saves the process action, and cancel undoes it
    ''' completely.
    ''' </summary>
    Private Sub ShowCaseProcessActionDetails(ByVal pCPA As cCaseProcessAction)
        If Not pCPA Is Nothing Then
            Using frm As New frmAddEditWarrant(pCPA)
                frm.[ReadOnly] = Me.[ReadOnly]
                If frm.ShowDialog = DialogResult.OK Then
                    pCPA.Save()
                Else
                    ' On cancel, the charges of this process action are unlinked
                    ' (CaseProcessActionID = 0). This happens before the process action is
                    ' deleted and removed.
                    For Each oCharge As cCaseCharge In pCPA.ParentCase.CaseCharges
                        If oCharge.CaseProcessActionID <> pCPA.CaseProcessActionID Then Continue For
                        oCharge.CaseProcessActionID = 0
                        oCharge.Save()
                    Next

                    ' The process action is deleted, taken out of the case's collection and the
                    ' collection saved, so it disappears from the case before it is disposed.
                    pCPA.Delete()
                    pCPA.ParentCase.CaseProcessActions.Remove(pCPA)
                    pCPA.ParentCase.CaseProcessActions.Save()
                    ' on cancel of Warrant make sure to clean up
                    pCPA.Dispose()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Saves the event of the row being left and stores the event of the row being entered in
    ''' _CaseEvent for the editors.
    ''' </summary>
    Private Sub fgCaseEvents_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCaseEvents.BeforeRowColChange
        Try
            'Raised before the current cell changes. Canceling this event 
            'eliminates the cell change, selection change
            'use the row/col passed into this event rather than GridObject.Row
            Dim iCaseEventID As Integer = 0
            ' Row indexes are checked against both the event count and the grid rows, so a header
            ' or stale index never reads a missing row.
            If e.OldRange.r1 > 0 AndAlso e.OldRange.r1 <= CaseEvents.Count() AndAlso fgCaseEvents.Rows.Count - 1 >= e.OldRange.r1 Then
                iCaseEventID = CIntFromObj(fgCaseEvents.Rows(e.OldRange.r1)("CaseEventID"))
                If iCaseEventID > 0 AndAlso CaseEvents.Contains(iCaseEventID) Then
                    CaseEvents.Item(iCaseEventID).Save()
                End If

                iCaseEventID = 0
                If e.NewRange.r1 > 0 AndAlso e.NewRange.r1 - 1 <= CaseEvents.Count() Then
                    iCaseEventID = CIntFromObj(fgCaseEvents.Rows(e.NewRange.r1)("CaseEventID"))
                    If iCaseEventID > 0 AndAlso CaseEvents.Contains(iCaseEventID) Then
                        _CaseEvent = CaseEvents.Item(iCaseEventID)
                    End If
                End If
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub fgCaseEvents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCaseEvents.KeyDown
        Try
            'Added add case event 
            'Added delete case event
            ' using the CourtKeys enum to remove duplicated or hard-coded keycodes
            Select Case e.KeyData
                ' Add and delete keys go to the same methods as the toolbar buttons.
                Case CourtKeys.AddRow
                    'Ctrl + A cannot work due to Select All behavior in grid
                    Me.AddCaseEvent()
                Case CourtKeys.DeleteRow
                    'Ctrl + D works correctly :)
                    Me.DeleteCaseEvent()
                Case Else
            End Select
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Paints readable text for cells that store IDs: event types and clerks; header rows and rows
    ''' past the event count are left alone.
    ''' </summary>
    Private Sub fgCaseEvents_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fgCaseEvents.OwnerDrawCell
        ' Added to prevent cascade updating when posting errors occur during caching
        SuppressBGUIUpdates = True
        Try
            If e.Row <= 0 _
            OrElse e.Row > CaseEvents.Count() Then Exit Try
            Select Case e.Col
                Case eColActualEventType
                    ' An event type ID not found in the global list shows "(N/A)" instead of a
                    ' number.
                    If Globals.EventTypes.Contains(CIntFromObj(fgCaseEvents.Rows(e.Row)("ActualEventType"))) Then
                        Dim event1 As cEventType = Globals.EventTypes(CIntFromObj(fgCaseEvents.Rows(e.Row)("ActualEventType")))
                        e.Text = event1.EventTypeDescription
                    Else
                        e.Text = "(N/A)"
                    End If
                Case eColPrimaryClerkID
                    Dim caseEvent As cCaseEvent = CaseEvents.Item(CIntFromObj(fgCaseEvents.Rows(e.Row)("CaseEventID")))
                    If Not caseEvent Is Nothing Then e.Text = caseEvent.ParentEvent.PrimaryClerkDisplayName
                Case eColSecondaryClerkID
                    Dim caseEvent As cCaseEvent = CaseEvents.Item(CIntFromObj(fgCaseEvents.Rows(e.Row)("CaseEventID")))
                    If Not caseEvent Is Nothing Then e.Text = caseEvent.ParentEvent.SecondaryClerkDisplayName
            End Select
        Catch ex As Exception
            ' Changed to log the message and exception instead of showing the error
            LogMessage("Error In OwnerDraw for Case Events Grid:" & ex.Message, ex)
        Finally
            SuppressBGUIUpdates = False
        End Try
    End Sub

    'used instead of Editing grid cell to make into a combobox, etc.
    Private Sub fgCaseEvents_StartEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseEvents.StartEdit
        Try
            Dim oEvent As cCaseEvent = CaseEvents.Item(CIntFromObj(fgCaseEvents.Rows(fgCaseEvents.Row)("CaseEventID")))
            ' Stored before InitializeEditors, which binds the editors to this object.
            Me._CaseEvent = oEvent
            Dim editRange As C1.Win.C1FlexGrid.CellRange = fgCaseEvents.GetCellRange(e.Row, e.Col)
            Select Case e.Col
                Case eColCourtResult
                    InitializeEditors(eColCourtResult)
                Case eColActualEventType
                    InitializeEditors(eColActualEventType)
                    fgCaseEvents.Editor = Me.ttbCaseEventTypeEditor
                    ' Added to restore edit functionality of clerks.
                Case eColPrimaryClerkID
                    InitializeEditors(eColPrimaryClerkID)
                    fgCaseEvents.Editor = Me.ttbPrimaryClerkEditor
                Case eColSecondaryClerkID
                    InitializeEditors(eColSecondaryClerkID)
                    fgCaseEvents.Editor = Me.ttbSecondaryClerkEditor
                Case eColEventTime
                Case eColRemarks
                Case eColCourtResultDate
                Case eColCancelReason
                Case eColAppearanceReason
                Case Else
                    e.Cancel = True
            End Select
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Report items are recognized by AccessibleName "report"; other items are routed by name, and
    ''' nothing runs in read-only mode.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, Print.DropDownItemClicked
        Try
            If [ReadOnly] Then Exit Try
            Select Case CStrFromObj(e.ClickedItem.AccessibleName).ToLower
                Case "report"
                    ' The query ID is the third underscore-separated part of the item name; for
                    ' example "a_b_42" prints query 42.
                    Dim sSplit() As String = e.ClickedItem.Name.Split(New Char() {CChar("_")})
                    Printing.ClearPrintVariables()
                    Globals.PreserveUserEnteredValues = True
                    Try
                        PrintReport(CInt(sSplit(2)))
                    Finally
                        ' The flag is reset even when printing fails.
                        Globals.PreserveUserEnteredValues = False
                    End Try
                Case Else
                    Select Case e.ClickedItem.Name.ToLower
                        Case "btnadd"
                            Me.AddCaseEvent()
                        Case "btnaddspecialevent"
                            Me.AddSpecialEvent()
                        Case "btndelete"
                            Me.DeleteCaseEvent()
                        Case "btneditparticipants"
                            Me.EditParticipants()
                        Case "btnrecorder"
                            Me.OpenRecorder()
                    End Select
            End Select
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Public Sub ShowEventAudit()
        ' An open edit is finished first so the row's values are current before the audit is
        ' shown.
        If Not fgCaseEvents.Editor Is Nothing Then fgCaseEvents.FinishEditing()
        Dim oCaseEvent As cCaseEvent = Me.CaseEvents.Item(CIntFromObj(fgCaseEvents.Rows(fgCaseEvents.Row)("CaseEventID")))
        If oCaseEvent IsNot Nothing Then ShowAuditTree(oCaseEvent.ParentEvent)

    End Sub

    ''' <summary>
    ''' Prints a query for the selected event and its case; for notice-to-appear queries with a
    ''' docket code it also records who the notice was mailed to and rebuilds the matching docket
    ''' text.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)
        If SelectedEvent Is Nothing Then
            MessageBox.Show("Please select an event before printing.", "No Event Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Using oQuery As cQuery = Globals.Queries(piQueryID)
            Dim oItems As New List(Of FENRIZABaseClassItem)
            oItems.Add(SelectedEvent.ToBaseItem)
            oItems.Add(SelectedEvent.ParentCase.ToBaseItem)

            ' A Word query is fully handled by the Word form, and the regular print path is
            ' skipped.
            If frmWordForm.HandleWordQuery(oQuery, oItems.ToArray, SelectedEvent.ParentCase, SelectedEvent.ParentEvent) Then Exit Sub

            Printing.Print(oQuery, oItems.ToArray(), _
                SelectedEvent.ParentCase, SelectedEvent.ParentEvent)

            If oQuery.QueryKey.ToLower().Contains("noticetoappearcaseevent") Then
                If oQuery.DocketCodeID > 0 AndAlso SelectedEvent.ParentCase.CaseDockets.Count() > 0 Then
                    Using qsh As New cQuerySaveHeaders(Database, Globals)
                        qsh.LoadByQueryIDCaseIDEventID(piQueryID, SelectedEvent.CaseID, SelectedEvent.EventID)

                        If qsh.Count() >= 1 Then
                            Dim nl As New StringBuilder

                            ' Newest save header first, so Items(0) holds the values entered for
                            ' this print.
                            qsh.Sort("QuerySaveHeaderID DESC")

                            Using h As cQuerySaveHeader = qsh.Items(0)

                                For Each oField As cQuerySave In h.QuerySaves
                                    Dim qf As cQueryField = oQuery.QueryFields.GetByQueryFieldID(oField.QueryFieldID)

                                    ' Fields not bound to an object field act as checkboxes: each
                                    ' checked one adds its question without the word "Print"; for
                                    ' example "Print Defendant" and "Print Attorney" give ",
                                    ' Defendant, Attorney".
                                    If qf.ObjectFieldName = String.Empty Then
                                        If CBoolFromObj(oField.EnteredValue) Then nl.Append(", " & qf.FieldQuestion.Replace("Print", String.Empty).Trim)
                                    End If
                                Next

                            End Using

                            If nl.Length > 0 Then
                                ' Substring(2) drops the leading ", ", giving "Defendant,
                                ' Attorney" in the example above.
                                SelectedEvent.NoticeMailedTo = nl.ToString().Substring(2)

                                SelectedEvent.ParentCase.CaseDockets.Sort("CaseDocketID DESC")
                                Dim cdk As cCaseDocket = SelectedEvent.ParentCase.CaseDockets.Items(0)
                                ' Only the newest docket is updated, and only when its code,
                                ' source table and source ID all match this query and event.
                                If cdk.DocketCodeID = oQuery.DocketCodeID And _
                                   cdk.SourceTableName = SelectedEvent.GetTableName And _
                                   cdk.SourceTableID = SelectedEvent.CaseEventID Then
                                    cdk.DocketText = cdk.DocketCodeObject.Parse(SelectedEvent)
                                    cdk.Save()
                                End If
                            End If
                        End If
                    End Using

                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Lets the user pick the current row's event type from a searchable list of the court type's
    ''' event types and writes it to the model and the cell.
    ''' </summary>
    Private Sub ShowCaseTypeLookup()
        Try
            If Not Me.fgCaseEvents.Editor Is Nothing Then
                ' Any open editor is emptied and closed so its value does not overwrite the value
                ' picked here.
                Me.fgCaseEvents.Editor.Text = String.Empty
                Me.fgCaseEvents.FinishEditing()
            End If
            Using frm As New frmLookup("")
                frm.DataSource = Me.EventsForCourtType
                Dim colCode As New FENRIZAColumnInfo("EventTypeCode")
                Dim colDesc As New FENRIZAColumnInfo("EventTypeDescription")
                Dim colID As New FENRIZAColumnInfo("EventTypeID")
                ' Search covers the description first and the code second; the ID is the hidden
                ' value returned as SelectedValue.
                colCode.SearchPosition = 2
                colDesc.SearchPosition = 1
                colID.Hidden = True
                colID.ShowOnSearch = False
                frm.LookupControl.GridColumns.Add(colCode)
                frm.LookupControl.GridColumns.Add(colDesc)
                frm.LookupControl.GridColumns.Add(colID)
                frm.LookupControl.ValueFieldName = "EventTypeID"
                frm.LookupControl.ShowSearch = True

                If Not [ReadOnly] Then
                    If frm.ShowDialog() = DialogResult.OK Then
                        Dim oEvent As cCaseEvent = Me.CaseEvents.Item(CIntFromObj( _
                            Me.fgCaseEvents.Rows(Me.fgCaseEvents.Row)("CaseEventID")))
                        oEvent.CaseEventTypeID = CIntFromObj(frm.SelectedValue)
                        Me.fgCaseEvents.Rows(Me.fgCaseEvents.Row)("ActualEventType") = oEvent.CaseEventTypeID
                        ' The cell keeps the ID; repainting it lets OwnerDrawCell show the new
                        ' description.
                        Me.fgCaseEvents.Invalidate(Me.fgCaseEvents.Row, eColActualEventType)

                    End If
                End If
            End Using
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Public Sub SetToolPermissions()
        Me.btnAdd.Enabled = Not [ReadOnly]
        ' Delete needs at least one data row as well as write access.
        Me.btnDelete.Enabled = Not [ReadOnly] AndAlso Me.fgCaseEvents.Rows.Count > Me.fgCaseEvents.Rows.Fixed
        Me.btnAddSpecialEvent.Enabled = Rights.CanAccess("AddSpecialEvent") AndAlso Not [ReadOnly]
    End Sub

    Private Shared Function GetComboList(ByVal pcase As cCase) As String
        Return frmCaseInformation.GetComboList(pcase)
    End Function

    ''' <summary>
    ''' Clears rows the same way as ClearFG, checking the grid's disposal state directly.
    ''' </summary>
    Private Sub ClearFGCaseEvents()
        If fgCaseEvents.IsDisposed OrElse fgCaseEvents.Disposing Then Exit Sub
        For i As Integer = 0 To fgCaseEvents.Rows.Count - 1
            fgCaseEvents.Rows(i).UserData = Nothing
        Next
        fgCaseEvents.Rows.Count = fgCaseEvents.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Detaches the control from its case and empties the grid; setting the WithEvents field to
    ''' Nothing also stops its Handles methods.
    ''' </summary>
    Public Sub ClearData()
        If Not _Case Is Nothing Then RemoveHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
        _Case = Nothing
        ClearFG()
        _CaseEventType = Nothing
        _CaseEvent = Nothing
        ClearFGCaseEvents()
    End Sub

    Private Sub _Case_NewChildSaved(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _Case.NewChildSaved

        ' A full refresh when a case event is added or removed, because the rows and their order
        ' change.
        If TypeOf e.ItemAdded Is cCaseEvent Then Me.Refresh()
    End Sub
    Private Sub _Case_ChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _Case.ChildRemoved
        If TypeOf e.ItemRemoved Is cCaseEvent Then Me.Refresh()
    End Sub
    ''' <summary>
    ''' Updates only the affected cell when a case event's court result, event type or result date
    ''' changes, without rebinding.
    ''' </summary>
    Private Sub _case_ChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _Case.ChildChanged
        If TypeOf e.Item Is cCaseEvent Then
            Dim eventChanged As cCaseEvent = CType(e.Item, cCaseEvent)
            Dim iRow As Integer = Me.FindRow(eventChanged.CaseEventID)
            If iRow > 0 Then
                Select Case e.PropertyName
                    Case "CourtResult"
                        Me.fgCaseEvents.Rows(iRow)(eColCourtResult) = eventChanged.CourtResult
                        Me.fgCaseEvents.Invalidate(iRow, eColCourtResult)
                    Case "CaseEventType"
                        Me.fgCaseEvents.Rows(iRow)(eColActualEventType) = eventChanged.CaseEventTypeID
                        Me.fgCaseEvents.Invalidate(iRow, eColActualEventType)
                    Case "CourtResultDate"
                        If eventChanged.CourtResultDate > Nothing Then
                            Me.fgCaseEvents.Rows(iRow)(eColCourtResultDate) = eventChanged.CourtResultDate.ToShortDateString()
                        Else
                            Me.fgCaseEvents.Rows(iRow)(eColCourtResultDate) = Nothing
                        End If
                        Me.fgCaseEvents.Invalidate(iRow, eColCourtResultDate)
                End Select
                Me.fgCaseEvents.Update()
            End If
        End If
    End Sub

    Private Sub fgCaseEvents_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseEvents.AfterResizeColumn
        ' Each column resize is saved so BindData can restore the width through PersistUI.
        PersistUI.SaveCaseInformationGridColumnWidth(fgCaseEvents, e.Col)
    End Sub
End Class
