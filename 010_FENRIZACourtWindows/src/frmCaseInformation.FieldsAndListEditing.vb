' Manages the case list grid (fgList) on the case information form: it builds and trims a custom
' list of case IDs, decides which grid cells may be edited, and writes cell edits back to the open
' case or its case events. Cases picked in the search dialog go into _selectedCaseIds, which
' GetCustomListOfCaseIDs turns into a comma-separated string, and DisplayLists then refreshes the
' grid. In court docket mode, attorney cells are seeded from _case, and a validated translation
' saves the new attorney ID and reloads the case. Remarks entered through the remark cell button
' are appended to the case events of the selected rows, found through mCurrentListCases. Changing
' the warrant execute status rebuilds the warrant query text and then redisplays the lists.
Imports System
Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports BMDTOs
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.InCourt
Imports CourtConstants.CourtConstantsLib
Imports System.Text
Imports System.Threading
Imports System.ServiceProcess
Imports CitationScanTransmitterInternal
Imports System.ComponentModel.DesignerCategoryAttribute
Imports CourtGlobal.Globals
Imports Court.CivilTraffic.CaseTask
Imports System.Runtime
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls

Partial Public Class frmCaseInformation : Inherits FENRIZA.DradaNo.FENRIZAForm


    Private _ucGeneral As Dictionary(Of String, ucGeneralScreen) = New Dictionary(Of String, ucGeneralScreen)

    'Value used to store a ucCitationVerificaiton screen


    Private _query As cQuery = New cQuery

    'Print Reports Properties
    Private _listCancelled As Boolean = False
    Private _casesHandled As Integer = 0
    Private _reportsToPrint As List(Of cQuerySaveHeader) = New List(Of cQuerySaveHeader)
    Private _batchPrintOptions As ValidReportsPerSelectedCaseForBatchPrintButton = New ValidReportsPerSelectedCaseForBatchPrintButton()
    ''' <summary>
    ''' Set by BuildNewSqlQueryText whenever _newWarrantQueryText is rebuilt, marking the warrant
    ''' list query as changed.
    ''' </summary>
    Private _changedWarrantListQuery As Boolean = False
    ''' <summary>
    ''' Cleared the first time the execute status combo changes.
    ''' </summary>
    Private _isInitialLoading As Boolean = True
    Private mCasesToSkip As List(Of cCase) = New List(Of cCase)
    Private _cancelDisplay As Boolean = False

    Private WithEvents ttbCourtAttorneyEditor As FENRIZAIndTranslatedTextBox = New FENRIZAIndTranslatedTextBox

    Private bInitComboBox As Boolean = False
    Private _currentCourtTypeComboCourtTypeID As Integer = 0

    Private _timeColName As String = String.Empty

    Private _chosenEvents As List(Of cEvent) = New List(Of cEvent)()
    Private _handlingChildChanged As Boolean = False

    Private Property CourtFinalPleaEditEnabled As Boolean = False
    Private Property CaseChargeIDColumnNameForFinalPlea As String = String.Empty
    Private Property CourtFinalPleaColumnName As String = String.Empty
    Private Const CourtFinalPleaCaseIDColumn As String = "CaseID"

    Private c1_filterXML As String = String.Empty

    Private _disableMultiEditForCourtDocket As Boolean = False

    Private _calendarEventFormCanceled As Boolean = False

    Private _isCustom As Boolean = False
    ''' <summary>
    ''' Case IDs that make up the custom list, in the order they were added; AddCasesToList keeps
    ''' each ID at most once.
    ''' </summary>
    Private _selectedCaseIds As List(Of Integer) = New List(Of Integer)()

    ''' <summary>
    ''' Columns fgList_BeforeEdit lets the user edit, matched without regard to case; every other
    ''' column has its edit cancelled.
    ''' </summary>
    Private ReadOnly _fgListEditableColNames As List(Of String) = New List(Of String)(New String() {"CourtResult", "Present", "DefPresent", "DefAttyPresent", "PltfAttyPresent", "Plea", "CourtFinalPlea", "DefendingAttorney", "ProsecutingAttorney", "Routing", "Remark", "Complete", "tblCaseTask.Complete"})

    Private _beforeGridColAction As Boolean = False


    Private _AutoPost As Boolean = False

    Private _LoadingList As Boolean = False
    Private _CanPasteImages As Boolean = False

    Private _ListOfSelectedCases As List(Of cCase) = New List(Of cCase)
    Private WithEvents _ucHoldingAccounts As ucCaseHoldingAccounts = Nothing
    Private WithEvents _ucCaseExports As ucCaseExports = Nothing
    Private WithEvents _ucSupremeCourtReport As ucSupremeCourtReport = Nothing
    Private WithEvents _ucUniformCaseReporting As ucUniformCaseReporting = Nothing

    Private WithEvents _ucProbationOfficerMaintenance As ucProbationOfficerMaintenance = Nothing
    Private WithEvents _ucProbationPartyManagement As ucProbationPartyManagement = Nothing
    Private WithEvents _ucProbationParentCaseInfo As ucProbationParentCaseInfo = Nothing
    Private WithEvents _ucProbationPSI As ucProbationPSI = Nothing
    Private WithEvents _ucCasePartiesHistory As ucCasePartiesHistory = Nothing

    Private _loadingCase As Boolean = False
    Private _doRefresh As Boolean = False
    Private _autoResetEvent As AutoResetEvent = New AutoResetEvent(False)
    Private _currWarrantStatusID As Integer = 0

    Private _redactionneeded As Boolean = False
    Private _formClosing As Boolean = False

    Private heightadded As Boolean = False

    ''' <summary>
    ''' Bounds of the warrant list filter; BuildNewSqlQueryText compares them to ExecuteDate by
    ''' whole day only.
    ''' </summary>
    Private _warrantListFromDate As DateTime = DateTime.Now
    Private _warrantListToDate As DateTime = DateTime.Now

    Private _confidentialaddress As Boolean = False
    Private _partyalert As Boolean = False
    Private _interpreter As Boolean = False

    Public _bClearingcase As Boolean = False
    Private _draggin As Boolean = False
    Private _shiftClick As Boolean = False
    Private Property SkipAffadavit As Boolean = False
    Private _casesecurity As Boolean = False

#Region "   Properties"
    Private splitterPositionBeforeFlyout As Integer = 0
    Private splitterPositionAfterFlyout As Integer = 0

    ''' <summary>
    ''' Cases currently shown in the list, keyed by the case ID as a string; ShowAddRemark looks up
    ''' each row's case here.
    ''' </summary>
    Private mCurrentListCases As ListDictionary = New ListDictionary
    Private _ListQueryID As Integer = 0
    Private _TCATSError As String = String.Empty, _OBTSError As String = String.Empty
    Private _ActiveProcess As Boolean = False
    Private _otherActiveProcessCasesText As String = String.Empty
    Private _bJuvenile As Boolean = False
    Private _LastImageControl As New List(Of FENRIZABaseCollectionUC)
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Walks the incoming IDs from last to first and appends each new one, so a batch ends up
    ''' reversed; e.g. incoming [5, 7] on an empty list gives [7, 5], and a later [7, 9] adds only
    ''' 9. The lists are then redisplayed.
    ''' </summary>
    Private Sub AddCasesToList(ByVal sender As Object, ByVal e As CaseSearchEventArgs)
        For i As Integer = e.CaseIDs.Count - 1 To 0 Step -1
            Dim newCaseId As Integer = e.CaseIDs(i)
            If Not _selectedCaseIds.Contains(newCaseId) Then
                _selectedCaseIds.Capacity = _selectedCaseIds.Count + 1
                _selectedCaseIds.Insert(_selectedCaseIds.Count, newCaseId)
            End If
        Next
        DisplayLists(False, False)
    End Sub

    ''' <summary>
    ''' Builds the comma-separated ID string for the custom list, e.g. [7, 5] gives "7,5"; an empty
    ''' list yields "0", so the result always holds at least one ID.
    ''' </summary>
    Public Function GetCustomListOfCaseIDs() As String
        Dim caseIdList As New StringBuilder()
        Dim listCaseId As Integer = 0
        If _selectedCaseIds.Count = 0 Then
            caseIdList.Append("0")
        Else
            For i As Integer = 0 To _selectedCaseIds.Count - 1
                listCaseId = _selectedCaseIds(i)
                ' A comma goes before every ID except the first.
                If caseIdList.Length > 0 Then
                    caseIdList.Append(",")
                End If
                caseIdList.Append(listCaseId.ToString())
            Next
        End If
        Return caseIdList.ToString()
    End Function

    ''' <summary>
    ''' The handler is attached only while the modal search dialog is open and removed once
    ''' ShowDialog returns, before the form is disposed.
    ''' </summary>
    Private Sub ShowCaseSearchForm()
        Using searchForm As New frmSearchCase(Nothing)
            AddHandler searchForm.ShowCases, AddressOf AddCasesToList
            searchForm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
            searchForm.ListMode = True
            searchForm.ShowDialog()
            RemoveHandler searchForm.ShowCases, AddressOf AddCasesToList
        End Using
    End Sub

    ''' <summary>
    ''' Row 0 is skipped as the header row. For each selected row, the globally opened case is
    ''' closed and its ID is dropped from the custom list, then the lists are redisplayed.
    ''' </summary>
    Private Sub RemoveSelectedCase()
        For i As Integer = 1 To fgList.Rows.Count - 1
            Dim gridRow As Row = fgList.Rows(i)
            If gridRow.Selected Then
                Dim removedCaseId As Integer = Convert.ToInt32(gridRow("CaseID"))
                Dim globalCase As cCase = CourtGlobal.Globals.GetGlobalCase(removedCaseId)
                If globalCase IsNot Nothing Then
                    CourtGlobal.Globals.CloseGlobalCase(globalCase, False)
                End If
                If _selectedCaseIds.IndexOf(removedCaseId) > -1 Then
                    _selectedCaseIds.Remove(removedCaseId)
                End If
            End If
        Next
        DisplayLists(False, False)
    End Sub

    ''' <summary>
    ''' Moves the binding source to the row with this case ID; nothing happens if the grid has no
    ''' CaseID column or the ID is not found.
    ''' </summary>
    Public Sub SelectCaseInList(ByVal CaseID As Integer)
        If fgList.Cols.Contains("CaseID") Then
            Dim position As Integer = bsList.Find("CaseID", CaseID)
            If position >= 0 Then
                bsList.Position = position
            End If
        End If
    End Sub

    ''' <summary>
    ''' If selectedId is 0 on entry, the first selected row's case ID is written into it and left
    ''' out of the result, and all other rows are returned; e.g. rows 3, 4, 5 with 4 selected give
    ''' selectedId = 4 and [3, 5]. If selectedId is nonzero on entry, every row's ID is returned.
    ''' </summary>
    Public Function GetAllCaseIdsFromList(ByRef selectedId As Integer) As List(Of Integer)
        Dim caseIds As New List(Of Integer)
        For i As Integer = 1 To fgList.Rows.Count - 1
            Dim gridRow As Row = fgList.Rows(i)
            If gridRow.Selected AndAlso selectedId = 0 Then
                selectedId = Convert.ToInt32(gridRow("CaseID"))
            Else
                caseIds.Add(Convert.ToInt32(gridRow("CaseID")))
            End If
        Next
        Return caseIds
    End Function

    ''' <summary>
    ''' Runs when a cell edit begins. If no case is open, the case of the first selected row is
    ''' opened as _case, so the attorney branches below can read it.
    ''' </summary>
    Private Sub fgList_StartEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgList.StartEdit
        If _case Is Nothing Then
            _case = CourtGlobal.Globals.OpenGlobalCase(CInt(fgList.Rows(fgList.Selection.r1)("CaseID")))
        End If
        If OpenMode = eOpenMode.CourtDocket Then
            Dim caption As String = fgList.Cols(e.Col).Caption.ToLower()
            ' Court docket captions may be display names; the mapped field name takes precedence
            ' and the raw caption is the fallback when no mapping exists.
            Dim mappedName As String = CourtDocketManager.MappedFieldName(fgList.Cols(e.Col).Caption).ToLower()
            Dim fieldName As String = If(mappedName.Length > 0, mappedName, caption)
            Select Case fieldName
                Case "prosecutingattorney"
                    ' The attorney cell is seeded with the party code of the case's current
                    ' attorney, or cleared when the case has none or the ID no longer resolves to
                    ' an attorney.
                    If _case.PlaintiffAttorneyID > 0 AndAlso cParty.PartyAttorneys.GetByID(_case.PlaintiffAttorneyID) IsNot Nothing Then
                        Dim partyCode As String = cParty.PartyAttorneys.GetByID(_case.PlaintiffAttorneyID).PartyCode
                        fgList.Editor.Text = partyCode
                        fgList.Rows(e.Row)("ProsecutingAttorney") = partyCode
                    Else
                        fgList.Editor.Text = String.Empty
                        fgList.Rows(e.Row)("ProsecutingAttorney") = String.Empty
                    End If
                Case "defendingattorney"
                    If _case.DefendantAttorneyID > 0 AndAlso cParty.PartyAttorneys.GetByID(_case.DefendantAttorneyID) IsNot Nothing Then
                        Dim partyCode As String = cParty.PartyAttorneys.GetByID(_case.DefendantAttorneyID).PartyCode
                        fgList.Editor.Text = partyCode
                        fgList.Rows(e.Row)("DefendingAttorney") = partyCode
                    Else
                        fgList.Editor.Text = String.Empty
                        fgList.Rows(e.Row)("DefendingAttorney") = String.Empty
                    End If
                ' These docket columns are display-only, so the edit is cancelled.
                Case "casenumber", "eventtypedescription", "defendant", "pin", "nextevent", "custodyloc", "plea"
                    e.Cancel = True
            End Select
        ElseIf OpenMode = eOpenMode.List Then
            ' In list mode only the case task Complete column may be edited; in every other mode
            ' no edit is allowed.
            Dim colName As String = fgList.Cols(e.Col).Name.ToLower()
            If colName <> "tblcasetask.complete" Then
                e.Cancel = True
            End If
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Binds the shared attorney textbox to _case and points it at the attorney ID field that
    ''' matches the selected column's caption; for any other column it returns before initialising
    ''' or wiring the validation handler.
    ''' </summary>
    Private Sub InitializeAttorneyEditor(ByVal col As Integer)
        ttbCourtAttorneyEditor.Name = "ttbCourtAttorneyEditor"
        ttbCourtAttorneyEditor.FENRIZASelectedObject = _case
        Select Case fgList.Cols(fgList.Selection.c1).Caption.ToLower()
            Case "prosecutingattorney"
                ttbCourtAttorneyEditor.FENRIZAValueFieldName = "PlaintiffAttorneyID"
            Case "defendingattorney"
                ttbCourtAttorneyEditor.FENRIZAValueFieldName = "DefendantAttorneyID"
            Case Else
                Return
        End Select
        ttbCourtAttorneyEditor.UseTextOnFlexGrid = False
        ttbCourtAttorneyEditor.SetTranslationFromFieldDefaults()
        ttbCourtAttorneyEditor.Init()
        ' UpdateAttorneyValue receives the translated value once the textbox validates it.
        AddHandler ttbCourtAttorneyEditor.ValidateTranslation, AddressOf UpdateAttorneyValue
    End Sub

    Private Sub ttbCourtAttorneyEditor_LookupRequested(ByVal sender As Object, ByVal e As FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbCourtAttorneyEditor.LookupRequested
        ' The textbox's own lookup is suppressed and the request is routed to the grid's F12 key
        ' handling instead.
        e.ShowLookup = False
        fgList_KeyDown(sender, New KeyEventArgs(Keys.F12))
    End Sub

    ''' <summary>
    ''' The recorder button is shown only when the CaseEventRecorderEnabled setting exists and
    ''' parses as True; a missing or unparsable value hides it.
    ''' </summary>
    Private Sub ShowRecorder()
        Dim recorderSetting As cSetting = CourtGlobal.Globals.Settings.GetBySettingKey("CaseEventRecorderEnabled")
        Dim recorderEnabled As Boolean = False
        btnRecorder.Visible = If(recorderSetting IsNot Nothing AndAlso Boolean.TryParse(recorderSetting.SettingValue, recorderEnabled), recorderEnabled, False)
    End Sub

    Private Sub OpenRecorder()
        ' Only one recorder window may be open; RecorderOpen is set when one is shown and reset by
        ' its FormClosed handler.
        If ucCaseEventsGrid.RecorderOpen Then
            MessageBox.Show("Recorder Window is still open, please close existing window to open a new one.", "Recorder Open", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If CourtDocketManager.SelectedCaseEventID > 0 Then
            ' The recorder is opened non-modally for the case event currently selected in the
            ' docket manager.
            Dim recorder As New frmAudioRecorder(CourtDocketManager.SelectedCase.CaseEvents.GetByID(CourtDocketManager.SelectedCaseEventID))
            AddHandler recorder.FormClosed, Sub() ucCaseEventsGrid.RecorderOpen = False
            recorder.Show()
            ucCaseEventsGrid.RecorderOpen = True
            Return
        End If
        MessageBox.Show("Please select a Case Event before attempting to open recorder window.", "No Case Event Selected!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Writes the validated attorney ID into the field matching the selected column, then saves and
    ''' reloads the case only when it exists in the database (CaseID &gt; 0) and has unsaved
    ''' changes, so the grid reads fresh values.
    ''' </summary>
    Private Sub UpdateAttorneyValue(ByVal sender As Object, ByVal e As ValidateTranslationEventArgs)
        Select Case fgList.Cols(fgList.Selection.c1).Caption.ToLower()
            Case "prosecutingattorney"
                _case.PlaintiffAttorneyID = Convert.ToInt32(e.Value)
            Case "defendingattorney"
                _case.DefendantAttorneyID = Convert.ToInt32(e.Value)
        End Select
        If _case IsNot Nothing AndAlso _case.CaseID > 0 AndAlso _case.IsDirty Then
            _case.Save()
            _case.Load(_case.CaseID)
        End If
    End Sub

    Private Sub cboExecuteStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboExecuteStatus.SelectedIndexChanged
        ' The event can fire while controls are being torn down, so the rebuild and refresh are
        ' skipped then.
        If Not (utbList.Disposing Or cboExecuteStatus.IsDisposed) Then
            BuildNewSqlQueryText()
            If _isInitialLoading Then
                _isInitialLoading = False
            End If
            DisplayLists(True, False)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the warrant list query from the stored WarrantsMaster query. The stored WHERE
    ''' clause is replaced with an optional execute status filter and an inclusive date range.
    ''' </summary>
    Private Sub BuildNewSqlQueryText()
        Dim queryText As String = CourtGlobal.Globals.Queries.GetQueryByKey("WarrantsMaster").QueryText
        Dim separators As String() = New String() {"WHERE"}
        ' The split is case-sensitive on the upper-case word WHERE, and only the text before the
        ' first occurrence is kept.
        Dim queryParts As String() = queryText.Split(separators, StringSplitOptions.RemoveEmptyEntries)
        Dim executeStatuses As cLookups = CourtGlobal.Globals.Lookups.GetLookups("ExecuteStatus", "", "")
        Dim statusCode As String = Nothing
        queryText = queryParts(0) & " WHERE"
        ' "ALL" (any case) adds no status filter; otherwise the chosen description is matched,
        ' ignoring case, to an ExecuteStatus lookup to get its code.
        If String.Compare(FENRIZALib.Conversion.StringFromObject(cboExecuteStatus.SelectedItem), "ALL", True) <> 0 Then
            For Each statusLookup As cLookup In executeStatuses
                If String.Compare(FENRIZALib.Conversion.StringFromObject(cboExecuteStatus.SelectedItem), statusLookup.Description, True) = 0 Then
                    statusCode = statusLookup.Code
                    Exit For
                End If
            Next
            ' If no lookup description matches, the filter compares against an empty code; single
            ' quotes are doubled before the code is embedded in the SQL text.
            queryText = queryText & " cpa.ExecuteStatusCode = '" & If(statusCode, String.Empty).Replace("'", "''") & "' AND"
        End If
        ' Both dates are formatted as yyyyMMdd with the invariant culture. The DATEADD/DATEDIFF
        ' pairs drop the time of day on both sides, so both end days are included in full.
        queryText = queryText & " DATEADD(dd,0,DATEDIFF(dd,0,cpa.ExecuteDate)) >= DATEADD(dd,0,DATEDIFF(dd,0,'" & _warrantListFromDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "')) AND DATEADD(dd,0,DATEDIFF(dd,0,cpa.ExecuteDate)) <= DATEADD(dd,0,DATEDIFF(dd,0,'" & _warrantListToDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "')) ORDER BY cpa.ExecuteDate ASC"
        _newWarrantQueryText = queryText
        ' _newWarrantQueryText and the change flag are set together for later use.
        _changedWarrantListQuery = True
    End Sub

    Private Sub ShowInvalidWarrantListDateMsg()
        MessageBox.Show("Please ensure that the ""To Date"" is greater than or equal to the ""From Date"".", "Invalid Date Range!", MessageBoxButtons.OK)
    End Sub

    Private Function fgListColumnIsEditable(ByVal colName As String) As Boolean
        ' Compares without regard to case, so "remark" and "Remark" both match.
        Return _fgListEditableColNames.Any(Function(editableName) String.Equals(editableName, colName, StringComparison.CurrentCultureIgnoreCase))
    End Function

    Private Sub fgList_BeforeEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgList.BeforeEdit
        ' Applies only to data rows; fixed rows and out-of-range indexes, or a disposing grid, are
        ' left alone.
        If Not fgList.IsDisposed AndAlso Not fgList.Disposing AndAlso e.Row >= fgList.Rows.Fixed AndAlso e.Row < fgList.Rows.Count Then
            Dim colName As String = fgList.Cols(e.Col).Name
            If fgListColumnIsEditable(colName) Then
                ' Only the remark column shows the add button; the image is cleared for other
                ' editable columns because CellButtonImage is a single grid-wide setting.
                If String.Equals(colName, "remark", StringComparison.CurrentCultureIgnoreCase) Then
                    fgList.CellButtonImage = My.Resources.Add_16
                Else
                    fgList.CellButtonImage = Nothing
                End If
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub fgList_CellButtonClick(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgList.CellButtonClick
        ' Opens the remark dialog only for a data row in the remark column.
        If Not fgList.IsDisposed AndAlso Not fgList.Disposing AndAlso e.Row >= fgList.Rows.Fixed AndAlso e.Row < fgList.Rows.Count AndAlso String.Equals(fgList.Cols(e.Col).Name, "remark", StringComparison.CurrentCultureIgnoreCase) Then
            ShowAddRemark()
        End If
    End Sub

    ''' <summary>
    ''' A cancelled or empty dialog changes nothing. The remark is upper-cased and added to each
    ''' selected visible row's case event, and each event is saved.
    ''' </summary>
    Private Sub ShowAddRemark()
        Dim remark As String = Nothing
        Using commentsForm As New frmComments("Add Remark", "Remark:")
            commentsForm.ShowDialog()
            remark = commentsForm.Comments
        End Using
        If Not String.IsNullOrEmpty(remark) Then
            remark = remark.ToUpper()
            Dim listCase As cCase = Nothing
            Dim caseEvent As cCaseEvent = Nothing
            Dim handledEventIds As New List(Of Integer)
            For Each gridRow As Row In fgList.Rows.Selected
                If gridRow.IsVisible Then
                    Dim rowCaseId As Integer = FENRIZALib.Conversion.CIntFromObj(gridRow("CaseID"))
                    Dim rowCaseEventId As Integer = FENRIZALib.Conversion.CIntFromObj(gridRow("CaseEventID"))
                    ' Rows without a case or case event ID are skipped, and each case event is
                    ' handled once even if several selected rows point to it.
                    If rowCaseId > 0 AndAlso rowCaseEventId > 0 AndAlso Not handledEventIds.Contains(rowCaseEventId) Then
                        handledEventIds.Add(rowCaseEventId)
                        listCase = CType(mCurrentListCases(rowCaseId.ToString()), cCase)
                        If listCase IsNot Nothing Then
                            caseEvent = listCase.CaseEvents(rowCaseEventId)
                            If caseEvent IsNot Nothing Then
                                If String.IsNullOrEmpty(caseEvent.Remark) Then
                                    caseEvent.Remark = remark
                                Else
                                    ' Existing text is kept and the new remark is appended after
                                    ' "; ", e.g. "LATE" plus "ok" becomes "LATE; OK".
                                    caseEvent.Remark = String.Format("{0}{1}{2}", caseEvent.Remark, "; ", remark)
                                End If
                                caseEvent.Save()
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Creates the search grid on first access, docks it to fill pnlGridSearch and centres it;
    ''' later calls return the same instance.
    ''' </summary>
    Private ReadOnly Property SearchGridControl As ucSearchGrid
        Get
            If _searchGrid Is Nothing Then
                _searchGrid = New ucSearchGrid()
                _searchGrid.Dock = DockStyle.Fill
                pnlGridSearch.Controls.Add(_searchGrid)
                _searchGrid.BackColor = Color.AliceBlue
                _searchGrid.Center()
            End If
            Return _searchGrid
        End Get
    End Property
End Class
