' Shows a court docket as an editable C1FlexGrid. The rows come from running CDM.ICPQuery, and
' each row is tied back to cCase and cCaseCharge objects kept in _cases. SetupDisplay fills the
' grid and records each column's position by its own name or by the name CDM.MappedFieldName maps
' it to. The fg index fields it sets stay -1 (fgIcon stays 0) until a matching column is found,
' and nearly every handler checks them first. User edits are written to the business objects and
' saved, and the docket manager's change events write new values back into the matching cells. Row
' visibility combines a court-result filter with the grid's own column filters, and the control
' raises its own events so a host can follow selection, sorting and detail requests.
Imports System.Data.SqlClient
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion

Public Class ucCaseInfo
    ''' <summary>
    ''' Holds one merged range of rows in one grid column. The constructor first sets all three
    ''' values to -1 and then overwrites ColumnIndex and StartRow, so EndRow stays -1 until a caller
    ''' sets it.
    ''' </summary>
    Private Class MergeRows
        Public Sub New(ByVal col As Integer, ByVal start As Integer)
            ColumnIndex = -1
            StartRow = -1
            EndRow = -1
            ColumnIndex = col
            StartRow = start
        End Sub
        Public Property ColumnIndex() As Integer
        Public Property StartRow() As Integer
        Public Property EndRow() As Integer
    End Class
#Region "Delegate mergeCells"
    Private _delMergeCell As SetMergeCellsDelegate = Nothing
#End Region
#Region "Grid Column Fields"

    ''' <summary>
    ''' Unlike the other column indexes, this one starts at 0, so icon styling goes to column 0
    ''' until SetupDisplay finds a column named "Icon" or one whose name is blank.
    ''' </summary>
    Private fgIcon As Integer = 0
    ''' <summary>
    ''' Each index below is the ordinal of a docket column that SetupDisplay found by its own name
    ''' or its mapped field name. A value of -1 means the query returned no such column, and
    ''' handlers test for &gt;= 0 before reading or writing that column.
    ''' </summary>
    Private fgCaseNumberIndex As Integer = -1
    Private fgRoutingIndex As Integer = -1
    Private fgPresentIndex As Integer = -1
    Private fgDefendantNameIndex As Integer = -1
    Private fgPlaintiffNameIndex As Integer = -1
    Private fgCheckInIndex As Integer = -1
    Private fgDefAttyPresentIndex As Integer = -1
    Private fgPltfAttyPresentIndex As Integer = -1
    Private fgCaseIDIndex As Integer = -1
    Private fgCaseEventIDIndex As Integer = -1
    Private fgDefendantAttorney As Integer = -1
    Private fgPltfAttorney As Integer = -1
    Private fgCnt As Integer = -1
    Private fgPlea As Integer = -1
    Private fgDisposition As Integer = -1
    Private fgCharge As Integer = -1
    Private fgActiveProcess As Integer = -1
    Private fgDefendantID As Integer = -1
    Private fgPlaintiffID As Integer = -1
    Private fgCourtResultIndex As Integer = -1
    Private fgCaseEventRemarkIndex As Integer = -1
    Private fgCaseChargeIDIndex As Integer = -1
    ''' <summary>
    ''' Held true while the grid is reloaded or its selection is changed in code, so AfterEdit and
    ''' the RowColChange handler exit instead of saving or raising SelectedChargesChanged. Every
    ''' place that sets it resets it in a Finally block.
    ''' </summary>
    Private _dontTriggerRowChange As Boolean = False
    ''' <summary>
    ''' True only while SetSort applies a sort passed in by a caller, so AfterSort does not report
    ''' that same sort back through SortChanged.
    ''' </summary>
    Private _settingSort As Boolean = False
    ''' <summary>
    ''' Set true only while fgCaseInfoToNextVisibleRow or fgCaseInfoToPreviousVisibleRow moves the
    ''' current row, and reset in their Finally blocks. No code in this class reads it.
    ''' </summary>
    Public ForceCasesRefresh As Boolean = False
#End Region
    ''' <summary>
    ''' Emptied on every BeforeSelChange of the grid.
    ''' </summary>
    Private _listcharges As New List(Of cCaseCharge)
    ''' <summary>
    ''' The cases behind the grid rows, matched by CaseID. SetupDisplay adds any case a docket row
    ''' names that is not yet in the list. The Disposed handler sets every ICPEventID back to 0 and
    ''' drops the list. It must be set before SetupDisplay runs.
    ''' </summary>
    Private _cases As List(Of cCase)
    Private _firstEvent As cEvent
    Private _csBoldText As CellStyle
    ''' <summary>
    ''' Created on the first plea edit and then reused as the plea column's editor.
    ''' InitializePleaCombo replaces its item list before each use.
    ''' </summary>
    Private _pleaCombo As System.Windows.Forms.ComboBox = Nothing
    ''' <summary>
    ''' One lookup editor shared by both attorney columns. BeforeEdit reinitialises it for the
    ''' current case's first defendant or first plaintiff, and AfterEdit reads its Value (a PartyID)
    ''' and its Text (a party code).
    ''' </summary>
    Private WithEvents ttbCourtAttorneyAndJudgeEditor As New FENRIZAIndTranslatedTextBox
    ''' <summary>
    ''' Handed to frmCourtAppearance when the check-in cell is double-clicked. It first receives the
    ''' selected cases and the full case list.
    ''' </summary>
    Private _courtAppearanceControl As ucCourtAppearance

    ''' <summary>
    ''' SelectedChargesChanged is raised on each RowColChange unless a reload or a merge is in
    ''' progress.
    ''' </summary>
    Public Event SelectedChargesChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event BeforeSelectedChargeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Carries the CaseEventID read from the new current row, and is raised even while SetupDisplay
    ''' is moving the current row.
    ''' </summary>
    Public Event SelectedCaseEventIDChanged(ByVal caseeventid As Integer)
    Public Event SelectRow(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event SortChanged(ByVal sender As Object, ByVal e As SortColEventArgs)
    Public Event ShowDetails(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised each time the SelectedCases property is read. It reports whether any selected case
    ''' has an active process, plus the case numbers found for the current row's first defendant.
    ''' </summary>
    Public Event SetActiveProcess(ByVal active As Boolean, ByVal activeProcessText As String, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Declared WithEvents so the four handlers marked Handles _cdm follow whichever manager is
    ''' assigned. Assigning through CDM or SetCaseEventIDOnfgCaseInfo rewires them, and setting
    ''' Nothing on dispose unhooks them.
    ''' </summary>
    Private WithEvents _cdm As cCourtDocketManager = Nothing

    ''' <summary>
    ''' The constructor sets this before SetupDisplay runs, because the reload reads CDM.ICPQuery
    ''' and CDM.MappedFieldName.
    ''' </summary>
    Public Property CDM() As cCourtDocketManager
        Get
            Return _cdm
        End Get
        Set(ByVal value As cCourtDocketManager)
            _cdm = value
        End Set
    End Property
    ''' <summary>
    ''' Refreshes a specific event in the grid with a new value for CourResult.
    ''' </summary>
    ''' <param name="pcaseEvent">The case Event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub _cdm_CourtResultChanged(ByVal pcaseEvent As FENRIZA.Court.Business.cCaseEvent, ByVal e As EventArgs) Handles _cdm.CourtResultChanged
        ' Matches rows by CaseEventID, so every charge row under the changed event gets the new
        ' court result description. The loop also visits the fixed header rows. Any exception is
        ' caught and ignored, so nothing is thrown back to the manager that raised the event.
        Try
            If fgCourtResultIndex >= 0 _
                AndAlso fgCaseEventIDIndex >= 0 AndAlso Not fgCaseInfo.Rows Is Nothing Then
                For RowIndex As Integer = 0 To fgCaseInfo.Rows.Count - 1
                    If CIntFromObj(fgCaseInfo.Rows(RowIndex).Item(fgCaseEventIDIndex)) = pcaseEvent.ID Then
                        fgCaseInfo.Rows(RowIndex).Item(fgCourtResultIndex) = pcaseEvent.CourtResultDescription
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Refreshes a specific event's remark in the grid with a new remark.
    ''' </summary>
    ''' <param name="pcaseEvent">The case event</param>
    ''' <param name="e">Event arguments</param>
    Private Sub _cdm_RemarkChanged(ByVal pcaseEvent As FENRIZA.Court.Business.cCaseEvent, ByVal e As EventArgs) Handles _cdm.RemarkChanged
        ' Uses the same scan as the court result handler, keyed on CaseEventID, so all charge rows
        ' of the event show the new remark. Errors are ignored in the same way.
        Try
            If fgCaseEventRemarkIndex >= 0 _
                AndAlso fgCaseEventIDIndex >= 0 AndAlso Not fgCaseInfo.Rows Is Nothing Then
                For RowIndex As Integer = 0 To fgCaseInfo.Rows.Count - 1
                    If CIntFromObj(fgCaseInfo.Rows(RowIndex).Item(fgCaseEventIDIndex)) = pcaseEvent.ID Then
                        fgCaseInfo.Rows(RowIndex).Item(fgCaseEventRemarkIndex) = pcaseEvent.Remark
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Exits first if the grid is disposed or disposing. It then rewrites the disposition text of
    ''' every row whose CaseChargeID matches the charge. Unlike CaseChargePropertyChanged, it leaves
    ''' the icon cell style unchanged.
    ''' </summary>
    Private Sub _cdm_CourtActionTakenChanged(ByVal pCaseCharge As FENRIZA.Court.Business.cCaseCharge, ByVal e As EventArgs) Handles _cdm.CourtActionTakenChanged
        If fgCaseInfo.IsDisposed OrElse fgCaseInfo.Disposing OrElse fgCaseInfo.Rows Is Nothing Then Exit Sub
        If fgDisposition >= 0 AndAlso fgCaseChargeIDIndex >= 0 _
            AndAlso Not fgCaseInfo.Rows Is Nothing Then
            For Each r As Row In fgCaseInfo.Rows
                If CIntFromObj(r.Item(fgCaseChargeIDIndex)) = pCaseCharge.ID Then
                    r.Item(fgDisposition) = pCaseCharge.CourtActionTakenDescription
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Follows the same rules as the action-taken handler, but writes the charge's final plea
    ''' description into the plea column of every matching charge row.
    ''' </summary>
    Private Sub _cdm_CourtFinalPleaChanged(ByVal pCaseCharge As FENRIZA.Court.Business.cCaseCharge, ByVal e As EventArgs) Handles _cdm.CourtFinalPleaChanged
        If fgCaseInfo.IsDisposed OrElse fgCaseInfo.Disposing OrElse fgCaseInfo.Rows Is Nothing Then Exit Sub
        If fgPlea >= 0 AndAlso fgCaseChargeIDIndex >= 0 _
            AndAlso Not fgCaseInfo.Rows Is Nothing Then
            For Each r As Row In fgCaseInfo.Rows
                If CIntFromObj(r.Item(fgCaseChargeIDIndex)) = pCaseCharge.ID Then
                    r.Item(fgPlea) = pCaseCharge.CourtFinalPleaDescription
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Looks at a single case event. It uses the case's event for the manager's selected event if
    ''' the case has one, and otherwise the case event that GetFirstCaseEventIDForCase reports. The
    ''' result is true when CourtResult or CourtResultDescription contains "continued" in any letter
    ''' case: "Continued - Defense" gives true, while "Cont." gives false.
    ''' </summary>
    Private Function IsContinued(ByVal tcase As cCase) As Boolean
        ' Returns false with no manager, no selected event, a selected EventID of 0, or a case or
        ' event list of Nothing. Callers therefore get "not continued" rather than an exception.
        If _cdm Is Nothing OrElse _cdm.SelectedEvent Is Nothing OrElse _cdm.SelectedEvent.EventID = 0 OrElse tcase Is Nothing OrElse tcase.CaseEvents Is Nothing Then Return False
        Dim isContinuedByEventID As Boolean = False
        Dim caseEvent As cCaseEvent = Nothing

        ' If the event is in the case, get it and check if the result is Continued.
        If tcase.CaseEvents.GetByEventID(_cdm.SelectedEvent.EventID) IsNot Nothing Then
            caseEvent = tcase.CaseEvents.GetByEventID(_cdm.SelectedEvent.EventID)
        Else
            ' A first CaseEventID of 0 means the case has no event to test.
            If _cdm.GetFirstCaseEventIDForCase(tcase) = 0 Then Return False
            ' If the event is not in the case, get the earliest event and check if the result is continued.
            caseEvent = tcase.CaseEvents.GetByCaseEventID(_cdm.GetFirstCaseEventIDForCase(tcase))
        End If
        If caseEvent Is Nothing Then Return False
        ' If(x, "") turns a missing result into an empty string, so Trim and ToLower never run on
        ' Nothing.
        isContinuedByEventID = If(caseEvent.CourtResult, "").Trim.ToLower.IndexOf("continued") > -1 OrElse If(caseEvent.CourtResultDescription, "").Trim.ToLower.IndexOf("continued") > -1
        Return isContinuedByEventID
    End Function

    ''' <summary>
    ''' Picks the event in the same way as IsContinued, but searches only CourtResult, not the
    ''' description, for "failed". For example, "Failed to Appear" gives true. Callers test
    ''' IsContinued first, so a result containing both words shows the continued icon.
    ''' </summary>
    Private Function IsFailedToAppear(ByVal tcase As cCase) As Boolean
        If _cdm Is Nothing OrElse _cdm.SelectedEvent Is Nothing OrElse _cdm.SelectedEvent.EventID = 0 OrElse tcase Is Nothing OrElse tcase.CaseEvents Is Nothing Then Return False
        ' The selected event will show up if it occurs in the case, and should override the earliest event.
        If tcase.CaseEvents.GetByEventID(_cdm.SelectedEvent.EventID) IsNot Nothing Then
            Return If(tcase.CaseEvents.GetByEventID(_cdm.SelectedEvent.EventID).CourtResult, "").Trim.ToLower.IndexOf("failed") > -1
        Else
            If _cdm.GetFirstCaseEventIDForCase(tcase) = 0 Then Return False
            If tcase.CaseEvents.GetByCaseEventID(_cdm.GetFirstCaseEventIDForCase(tcase)) Is Nothing Then Return False
            ' If the event is not in the case, get the earliest event and check if the result is failed to appear.
            Return If(tcase.CaseEvents.GetByCaseEventID(_cdm.GetFirstCaseEventIDForCase(tcase)).CourtResult, "").Trim.ToLower.IndexOf("failed") > -1
        End If
    End Function

    ''' <summary>
    ''' The order matters. The current row is cleared, SetupDisplay rebinds the grid and finds the
    ''' columns again, UpdateGrid (reached through SetCaseEventIDOnfgCaseInfo) restyles the icons of
    ''' the new rows, and the court-result visibility runs last because rebinding creates fresh
    ''' rows.
    ''' </summary>
    Public Sub RefreshDocket(ByVal courtResultFilterShowAll As Boolean)
        Me.fgCaseInfo.Row = -1
        SetupDisplay()
        SetCaseEventIDOnfgCaseInfo(CDM)
        RefreshGridForCourtResultFilter(courtResultFilterShowAll)
    End Sub


    ''' <summary>
    ''' This overload does not load data or set _cases. SetupDisplay looks cases up in _cases, so
    ''' the list must be set before any reload, as the overload below does.
    ''' </summary>
    Public Sub New(ByVal firstEvent As cEvent, ByVal courtAppearanceControl As ucCourtAppearance, ByVal pCDM As cCourtDocketManager)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        CDM = pCDM
        ' The named icon styles have to exist before UpdateGrid or CaseChargePropertyChanged
        ' assigns them to cells by name.
        SetGridStyles(fgCaseInfo)
        _firstEvent = firstEvent
        _courtAppearanceControl = courtAppearanceControl
    End Sub
    Public Sub New(ByVal caseList As List(Of cCase), ByVal firstEvent As cEvent, ByVal courtAppearanceControl As ucCourtAppearance, ByVal pCDM As cCourtDocketManager)
        Me.New(firstEvent, courtAppearanceControl, pCDM)
        _cases = caseList
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' Returns every charge of every selected case, not only the selected charge rows. Selecting
    ''' one row of a case with three charges gives three charges. Because it reads SelectedCases, it
    ''' also raises SetActiveProcess.
    ''' </summary>
    Public ReadOnly Property SelectedCharges() As List(Of cCaseCharge)
        Get
            Return SelectedCases.SelectMany(Function(x) x.CaseCharges).ToList
        End Get
    End Property

    ''' <summary>
    ''' Skips grid row 0 and hidden rows. Several selected charge rows of the same case add that
    ''' case's fee object only once, because duplicates are detected by reference.
    ''' </summary>
    Public ReadOnly Property SelectedCaseFees() As List(Of cCaseFees)
        Get
            Dim fees As New List(Of cCaseFees)
            Dim caseFee As cCaseFees = Nothing
            For Each r As Row In fgCaseInfo.Rows
                If r.Index > 0 AndAlso r.Selected AndAlso r.IsVisible Then
                    caseFee = _cases.Where(Function(x) x.CaseID = CIntFromObj(fgCaseInfo.Rows( _
                                r.Index).Item(fgCaseIDIndex))).FirstOrDefault.CaseFees
                    If Not caseFee Is Nothing Then
                        AddCaseFeesIfNotFound(fees, caseFee)
                    End If
                End If
            Next
            Return fees
        End Get
    End Property
    ''' <summary>
    ''' Returns an empty list when nothing is selected or the current row lies in the fixed area.
    ''' Otherwise it maps each visible selected data row to its case by CaseID, keeping each case
    ''' once. For the current row alone it looks up case numbers with an active process for the
    ''' first defendant. Every read then raises SetActiveProcess, so repeated reads, as in
    ''' AfterEdit, raise it repeatedly.
    ''' </summary>
    Public ReadOnly Property SelectedCases() As List(Of cCase)
        Get
            Dim cases As New List(Of cCase)
            If fgCaseInfo.Rows.Selected Is Nothing _
                OrElse fgCaseInfo.Rows.Selected.Count = 0 Then
                Return cases
            Else
                If fgCaseInfo.Row < fgCaseInfo.Rows.Fixed Then
                    Return cases
                End If
                Dim caseObject As cCase = Nothing
                Dim pastCaseNumber As String = String.Empty
                'We only need the visible selected ones
                For Each r As Row In fgCaseInfo.Rows.Selected
                    If r.Index >= fgCaseInfo.Rows.Fixed _
                        AndAlso r.IsVisible Then
                        caseObject = _cases.Where(Function(x) x.CaseID = CIntFromObj(r.Item(fgCaseIDIndex))).FirstOrDefault
                        If Not caseObject Is Nothing Then
                            Me.AddCaseIfNotFound(cases, caseObject)
                            If r.Index = fgCaseInfo.Row Then
                                Dim defendantID As Integer = 0
                                ' A secured first defendant (PartySecurity > 0) is looked up by
                                ' OriginalPartyID, and the ID stays 0 when that is not positive.
                                ' An unsecured or missing first defendant falls to
                                ' FirstDefendantID.
                                If Not caseObject.FirstDefendant Is Nothing _
                                    AndAlso caseObject.FirstDefendant.PartySecurity > 0 Then
                                    'Peek into the original Party ID
                                    If caseObject.FirstDefendant.OriginalPartyID > 0 Then
                                        defendantID = caseObject.FirstDefendant.OriginalPartyID
                                    End If
                                Else
                                    defendantID = caseObject.FirstDefendantID
                                End If
                                ' pastCaseNumber stays empty when the current row is not among the
                                ' visible selected rows.
                                pastCaseNumber = cCase.CaseNumbersWithActiveProcessForFirstDefendantID(defendantID, caseObject.CaseID)
                            End If
                        End If
                    End If
                Next
                ' True if at least one selected case has ActiveProcess set.
                Dim hasActiveProcess As Boolean = (From x In cases Where x.ActiveProcess).Count > 0
                RaiseEvent SetActiveProcess(hasActiveProcess, pastCaseNumber, System.EventArgs.Empty)
            End If
            Return cases
        End Get
    End Property
    ''' <summary>
    ''' Returns the charges of selected rows after row 0, taken from each row's UserData. Unlike
    ''' SelectedCases, it does not skip hidden rows, and rows with no charge attached are left out.
    ''' </summary>
    Public ReadOnly Property AllCharges() As List(Of cCaseCharge)
        Get
            If fgCaseInfo.IsDisposed OrElse fgCaseInfo.Disposing Then
                Return New List(Of cCaseCharge)
            End If
            Dim charges As New List(Of cCaseCharge)
            For Each r As Row In fgCaseInfo.Rows
                If r.Index > 0 Then
                    If r.Selected Then
                        If (Not r.UserData Is Nothing) Then
                            charges.Add(CType(r.UserData, cCaseCharge))
                        End If
                    End If
                End If
            Next
            Return charges
        End Get
    End Property

    ''' <summary>
    ''' Compares by reference, so two distinct fee objects with equal data are both kept.
    ''' </summary>
    Private Sub AddCaseFeesIfNotFound(ByVal fees As List(Of cCaseFees), ByVal cfs As cCaseFees)
        Dim feeFound As Boolean = False
        For Each cfls As cCaseFees In fees
            If (Object.ReferenceEquals(cfls, cfs)) Then
                feeFound = True
                Exit For
            End If
        Next
        If Not feeFound Then fees.Add(cfs)
    End Sub
    ''' <summary>
    ''' Compares by reference, like the fee helper, so the same case object reached from several
    ''' charge rows is added once.
    ''' </summary>
    Private Sub AddCaseIfNotFound(ByVal cases As List(Of cCase), ByVal cse As cCase)
        Dim caseFound As Boolean = False
        For Each cs As cCase In cases
            If (Object.ReferenceEquals(cs, cse)) Then
                caseFound = True
                Exit For
            End If
        Next
        If Not caseFound Then cases.Add(cse)
    End Sub
    ''' <summary>
    ''' Replaces the manager, which rewires the WithEvents handlers, and then restyles every row's
    ''' icon against the new manager's selected event.
    ''' </summary>
    Public Sub SetCaseEventIDOnfgCaseInfo(ByVal pCDM As cCourtDocketManager)

        _cdm = pCDM
        UpdateGrid()
    End Sub

    ''' <summary>
    ''' Applies the shared grid colours and then adds four icon styles that differ only in their
    ''' centred background image, plus a Tahoma 10 "normal" text style. The styles are added to
    ''' fgCaseInfo itself whatever grid is passed in. Any failure is caught and ignored, so the
    ''' constructor still completes.
    ''' </summary>
    Private Sub SetGridStyles(ByRef pFG As C1FlexGrid)
        Try
            CourtGlobals.SetGridColorsICP(pFG)
            ' UpdateGrid and CaseChargePropertyChanged switch the fgIcon cells between these four
            ' style names.
            With Me.fgCaseInfo.Styles.Add("Disposed")
                .BackgroundImage = My.Resources.Check2_24
                .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            End With
            With Me.fgCaseInfo.Styles.Add("notDisposed")
                .BackgroundImage = Nothing
                .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            End With
            With Me.fgCaseInfo.Styles.Add("continued")
                .BackgroundImage = My.Resources.Calendar_16
                .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            End With
            With Me.fgCaseInfo.Styles.Add("failedtoappear")
                .BackgroundImage = My.Resources.Delete_16
                .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            End With
            'Normal Text Style
            With fgCaseInfo.Styles.Add("normal")
                .Font = New System.Drawing.Font("Tahoma", 10, FontStyle.Regular)
            End With

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Locates the routing column by its own name or its mapped name, and exits when there is no
    ''' manager or no such column. It then makes the column editable with a drop-down of active
    ''' "CaseEventRouting" descriptions, sorted by DisplayOrder and then Description.
    ''' </summary>
    Private Sub InitializeRoutingStyle()
        If CDM Is Nothing Then Exit Sub
        Dim haveRoutingColumn As Boolean = False
        Dim routingColumnName As String = String.Empty

        For Each pcol As Column In fgCaseInfo.Cols
            If String.Compare(pcol.Name.ToLower, "routing", True) = 0 OrElse _
                String.Compare(CDM.MappedFieldName(pcol.Name), "routing", True) = 0 Then
                haveRoutingColumn = True
                routingColumnName = pcol.Name
                Exit For
            End If
        Next
        If haveRoutingColumn Then
            Dim rStyle As CellStyle = Nothing
            ' Styles outlive a reload while columns are rebuilt, so an existing RoutingStyle is
            ' reused and only reassigned to the new column. Lookup changes made after the first
            ' build therefore do not reach the list.
            If fgCaseInfo.Styles.Contains("RoutingStyle") Then
                rStyle = fgCaseInfo.Styles("RoutingStyle")
            Else
                Dim sbComboList As New StringBuilder
                ' The leading space becomes the first list entry. With active descriptions "A" and
                ' "B", the list is " |A|B", and choosing the blank entry clears the routing in
                ' AfterEdit.
                sbComboList.Append(" ")
                'store the first option as space to reset the value
                For Each gItem As cLookup In (From x In CourtGlobals.Globals.Lookups _
                                                Where (x.LookupGroup = "CaseEventRouting" _
                                                        And x.Active) _
                                                        Order By x.DisplayOrder, x.Description).ToList
                    sbComboList.AppendFormat("|{0}", gItem.Description)
                Next
                rStyle = fgCaseInfo.Styles.Add("RoutingStyle", "Normal")
                With rStyle
                    .DataType = GetType(System.String)
                    .ComboList = sbComboList.ToString
                End With
            End If
            ' SetupDisplay locks every column first, so editing has to be turned back on here.
            fgCaseInfo.Cols(routingColumnName).AllowEditing = True
            fgCaseInfo.Cols(routingColumnName).Style = rStyle
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the plea drop-down for one case. It looks up "CourtFinalPlea" followed by the
    ''' case's CourtTypeCode and falls back to plain "CourtFinalPlea" when that group is empty. For
    ''' example, type code "X" tries "CourtFinalPleaX" first. Only active lookups are used, sorted
    ''' by DisplayOrder and then Description.
    ''' </summary>
    Private Sub InitializePleaCombo(ByVal pcase As cCase, ByVal pcasecharge As cCaseCharge)
        If CDM Is Nothing Then Exit Sub
        If _pleaCombo Is Nothing Then
            _pleaCombo = New ComboBox
        End If

        ' Detaches and empties the previous item list before rebinding, so items from an earlier
        ' case type do not remain in the combo.
        If _pleaCombo.DataSource IsNot Nothing Then
            Dim clists As List(Of cComboItem) = TryCast(_pleaCombo.DataSource, List(Of cComboItem))
            _pleaCombo.DataSource = Nothing
            If Not clists Is Nothing Then
                clists.Clear()
                clists = Nothing
            End If
        End If
        Dim colName As String = String.Empty

        For Each pcol As Column In fgCaseInfo.Cols
            If String.Compare(pcol.Name.ToLower, "plea", True) = 0 OrElse _
                String.Compare(CDM.MappedFieldName(pcol.Name), "plea", True) = 0 Then
                colName = pcol.Name
                Exit For
            End If
        Next

        Dim clist As List(Of cComboItem) = New List(Of cComboItem)
        ' The blank first item, with value "", lets the user clear a plea. AfterEdit then writes
        ' that empty value to each charge.
        clist.Add(New cComboItem("", ""))
        Dim lks As cLookups = Nothing
        lks = CourtGlobals.Globals.Lookups.GetLookups("CourtFinalPlea" & pcase.CourtTypeCode, "", "")
        If lks.Count() = 0 Then lks = CourtGlobals.Globals.Lookups.GetLookups("CourtFinalPlea", "", "")
        For Each lkup As cLookup In (From x In lks Where x.Active Order By x.DisplayOrder, x.Description).ToList
            clist.Add(New cComboItem(lkup.Description, lkup.Code))
        Next
        With _pleaCombo
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = clist
        End With

    End Sub
    ''' <summary>
    ''' Sets up the shared lookup box: F9 lookup over PartyAttorneys, filtered to Active = "True",
    ''' showing PartyCode and returning PartyID. It preselects the given attorney through a fresh
    ''' cCaseParty, so the party passed in is not changed. Nothing gives an empty selection. Init
    ''' runs last, after every setting is in place.
    ''' </summary>
    Private Sub InitializeAttorneyEditor(ByVal attorney As cCaseParty)

        ttbCourtAttorneyAndJudgeEditor.Name = "ttbCourtAttorneyEditor"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAAllowF9Lookup = True
        ttbCourtAttorneyAndJudgeEditor.FENRIZAValueFieldName = "PartyID"
        Dim attyParty As New cCaseParty(Nothing, Nothing)
        If attorney IsNot Nothing Then
            attyParty.PartyID = attorney.PartyID
        End If
        ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject = attyParty

        ttbCourtAttorneyAndJudgeEditor.FENRIZALookupDisplayField = "PartyCode"
        ttbCourtAttorneyAndJudgeEditor.FENRIZALookupValueField = "PartyID"

        ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Field = "Active"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Value = "True"
        ttbCourtAttorneyAndJudgeEditor.Tag = "ATT"
        ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobals.Globals.PartyAttorneys
        ttbCourtAttorneyAndJudgeEditor.UseTextOnFlexGrid = False
        ttbCourtAttorneyAndJudgeEditor.Init()
    End Sub
    ''' <summary>
    ''' The check-in column is always read-only. Its values come only from the check-in function.
    ''' With "hh:mm:ss tt", 14:05:30 shows as "02:05:30 PM".
    ''' </summary>
    Private Sub InitializeCheckInStyle()
        Dim haveColumn As Boolean = False
        Dim colName As String = String.Empty

        For Each pcol As Column In fgCaseInfo.Cols
            If String.Compare(pcol.Name.ToLower, "checkin", True) = 0 OrElse _
                String.Compare(CDM.MappedFieldName(pcol.Name), "checkin", True) = 0 Then
                haveColumn = True
                colName = pcol.Name
                Exit For
            End If
        Next
        ' The style is created on the first reload and reused afterwards. Later reloads only
        ' reassign it to the new check-in column and keep the column read-only.
        If haveColumn Then
            Dim rStyle As CellStyle = Nothing
            If Not fgCaseInfo.Styles.Contains("CheckInStyle") Then
                rStyle = fgCaseInfo.Styles.Add("CheckInStyle", "Normal")
                With rStyle
                    .DataType = GetType(System.DateTime)
                    .Format = "hh:mm:ss tt"
                End With
                fgCaseInfo.Cols(colName).AllowEditing = False
            Else
                rStyle = fgCaseInfo.Styles("CheckInStyle")
            End If
            fgCaseInfo.Cols(colName).Style = rStyle
            fgCaseInfo.Cols(colName).AllowEditing = False
        End If
    End Sub
    ''' <summary>
    ''' Gives the ActiveProcess column a read-only string style with red text. The style is created
    ''' once and reused on later reloads, like the check-in style.
    ''' </summary>
    Private Sub InitializeActiveProcessStyle()
        Dim haveColumn As Boolean = False
        Dim colName As String = String.Empty

        For Each pcol As Column In fgCaseInfo.Cols
            If String.Compare(pcol.Name.ToLower, "ActiveProcess", True) = 0 OrElse _
                String.Compare(CDM.MappedFieldName(pcol.Name), "ActiveProcess", True) = 0 Then
                haveColumn = True
                colName = pcol.Name
                Exit For
            End If
        Next
        If haveColumn Then
            Dim rStyle As CellStyle = Nothing
            If Not fgCaseInfo.Styles.Contains("ActiveProcessStyle") Then
                rStyle = fgCaseInfo.Styles.Add("ActiveProcessStyle", "Normal")
                With rStyle
                    .DataType = GetType(System.String)
                    .ForeColor = Color.Red
                End With
                fgCaseInfo.Cols(colName).AllowEditing = False
            Else
                rStyle = fgCaseInfo.Styles("ActiveProcessStyle")
            End If
            fgCaseInfo.Cols(colName).Style = rStyle
            fgCaseInfo.Cols(colName).AllowEditing = False
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the disposition text and icon style of every row, and does nothing without a
    ''' disposition column. A charge row counts as disposed when its trimmed CourtActionTaken code
    ''' is found in the "CourtActionTaken" lookups. A row without a charge uses its case, which
    ''' counts as disposed only if it has charges and all are disposed. Disposed is tested before
    ''' continued, and continued before failed to appear, so a disposed charge shows the check icon
    ''' even when its event was continued.
    ''' </summary>
    Public Sub UpdateGrid()
        If fgDisposition < 0 Then
            Exit Sub
        End If
        For Each r As Row In fgCaseInfo.Rows
            Dim chg As cCaseCharge = TryCast(r.UserData, cCaseCharge)
            If chg IsNot Nothing Then
                Dim ca As cLookup = CourtGlobals.Globals.Lookups.GetByCode(chg.CourtActionTaken.ToString.Trim, "CourtActionTaken")
                If Not ca Is Nothing Then
                    r.Item(fgDisposition) = ca.Description
                    fgCaseInfo.SetCellStyle(r.Index, fgIcon, "Disposed")
                Else
                    If IsContinued(chg.ParentCase) Then
                        r.Item(fgDisposition) = ""
                        fgCaseInfo.SetCellStyle(r.Index, fgIcon, "continued")
                    ElseIf IsFailedToAppear(chg.ParentCase) Then
                        r.Item(fgDisposition) = ""
                        fgCaseInfo.SetCellStyle(r.Index, fgIcon, "failedtoappear")
                    Else
                        r.Item(fgDisposition) = ""
                        fgCaseInfo.SetCellStyle(r.Index, fgIcon, "notDisposed")
                        r.Item(fgIcon) = ""

                    End If
                End If


            Else
                ' A disposed case row keeps whatever disposition text the query returned. Only the
                ' other three states clear that text.
                Dim cs As cCase = _cases.Where(Function(x) x.CaseID = CIntFromObj(r.Item(fgCaseIDIndex))).FirstOrDefault
                If Not cs Is Nothing Then
                    If (cs.CaseCharges.Count > 0 AndAlso cs.AllChargesDisposed) Then
                        fgCaseInfo.SetCellStyle(r.Index, fgIcon, "Disposed")
                    Else
                        If IsContinued(cs) Then
                            r.Item(fgDisposition) = ""
                            fgCaseInfo.SetCellStyle(r.Index, fgIcon, "continued")
                        ElseIf IsFailedToAppear(cs) Then
                            r.Item(fgDisposition) = ""
                            fgCaseInfo.SetCellStyle(r.Index, fgIcon, "failedtoappear")
                        Else
                            r.Item(fgDisposition) = ""
                            fgCaseInfo.SetCellStyle(r.Index, fgIcon, "notDisposed")
                            r.Item(fgIcon) = ""

                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reloads the grid. It saves the column filter definition, runs CDM.ICPQuery into a new
    ''' DataTable and binds it, so columns and rows are rebuilt each time. It then ties rows to
    ''' business objects, records column indexes, applies styles, restores the filters and moves to
    ''' the first data row. _dontTriggerRowChange stays true throughout, and the Finally block
    ''' clears it even when the query throws; the exception still reaches the caller.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            _dontTriggerRowChange = True
            ' Binding a new table replaces the columns and their filters, so the definition is
            ' saved here and put back after the styles are applied.
            c1_filterXML = Me.fgCaseInfo.FilterDefinition
            Dim docketData As New DataTable
            Using con As New SqlConnection(CourtGlobals.Globals.Database.GetConnectionStringFull)
                con.Open()
                Using cmd As New SqlCommand(CDM.ICPQuery, con)
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(docketData)
                    End Using
                End Using
            End Using

            Me.fgCaseInfo.DataSource = docketData
            ' Sizes every column to its content first. The loop below then caps any column wider
            ' than 200.
            fgCaseInfo.AutoSizeCols(0, 0, fgCaseInfo.Rows.Count - 1, fgCaseInfo.Cols.Count - 1, 1, AutoSizeFlags.IgnoreMerged)

            If fgCaseInfo.Cols.Contains("Remark") Then
                fgCaseInfo.Cols("Remark").ComboList = "|..."
            End If
            Dim pcol As Column
            ' Every column is locked here, and only the roles matched below are made editable
            ' again. A column the query adds under any other name stays read-only.
            For Each pcol In Me.fgCaseInfo.Cols
                pcol.AllowEditing = False
            Next
            Dim caseChargeID As Integer = 0
            Dim caseEventID As Integer = 0
            Dim caseID As Integer = 0
            ' A charge row's UserData holds the first charge in _cases with that CaseChargeID.
            ' Many handlers read that object rather than the cells, so a charge whose case is not
            ' loaded yet leaves the row's UserData unset.
            For Each r As Row In fgCaseInfo.Rows
                If fgCaseInfo.Cols.Contains("CaseChargeID") Then
                    caseChargeID = CIntFromObj(r.Item("CaseChargeID"))
                    If caseChargeID > 0 Then
                        '.FirstOrDefault : to make sure we get only one
                        r.UserData = _cases.SelectMany(Function(x) x.CaseCharges.Where(Function(y) y.CaseChargeID = caseChargeID)).FirstOrDefault
                    End If
                End If
                If fgCaseInfo.Cols.Contains("CaseEventID") AndAlso fgCaseInfo.Cols.Contains("CaseID") Then
                    caseID = CIntFromObj(r.Item("CaseID"))
                    caseEventID = CIntFromObj(r.Item("CaseEventID"))
                    ' Cases missing from _cases are opened and added, so later CaseID lookups
                    ' succeed. The case's ICPEventID is set to the EventID of the row's case
                    ' event. For example, a row with CaseID 12 and CaseEventID 40, where event 40
                    ' has EventID 7, gives case 12 an ICPEventID of 7.
                    If caseID > 0 AndAlso caseEventID > 0 Then
                        Dim curCase As cCase = _cases.Where(Function(x) x.CaseID = caseID).FirstOrDefault
                        If curCase Is Nothing Then
                            'Bring the Case into the Case Collection
                            curCase = CourtGlobals.Globals.OpenGlobalCase(caseID)
                            If Not curCase Is Nothing Then
                                _cases.Add(curCase)
                            End If
                        End If
                        'Now find the current Case and its selected Event
                        If Not curCase Is Nothing Then
                            Dim selectedEvent As cCaseEvent = curCase.CaseEvents.Where(Function(x) x.CaseEventID = caseEventID).FirstOrDefault
                            If Not selectedEvent Is Nothing Then
                                ':- Set the selected IcpEvent ID 
                                curCase.ICPEventID = selectedEvent.EventID
                            End If
                        End If
                    End If
                End If

            Next

            If Not docketData Is Nothing Then
                ' In the ElseIf chain the first matching branch wins, so each column gets at most
                ' one role. The ID columns are hidden but kept so lookups by CaseID, CaseEventID
                ' and CaseChargeID still work.
                For Each docketColumn As DataColumn In docketData.Columns
                    If String.Equals(docketColumn.ColumnName, "CaseNumber", StringComparison.CurrentCultureIgnoreCase) _
                            OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "CaseNumber", StringComparison.CurrentCultureIgnoreCase) Then
                        fgCaseNumberIndex = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "Routing", StringComparison.CurrentCultureIgnoreCase) _
                  OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "Routing", StringComparison.CurrentCultureIgnoreCase) Then
                        fgRoutingIndex = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(fgRoutingIndex).AllowEditing = True
                    ElseIf String.Equals(docketColumn.ColumnName, "Present", StringComparison.CurrentCultureIgnoreCase) _
                  OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "Present", StringComparison.CurrentCultureIgnoreCase) Then
                        fgPresentIndex = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(fgPresentIndex).AllowEditing = True
                    ElseIf String.Equals(docketColumn.ColumnName, "Defendant", StringComparison.CurrentCultureIgnoreCase) _
                  OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "Defendant", StringComparison.CurrentCultureIgnoreCase) Then
                        fgDefendantNameIndex = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "Plaintiff", StringComparison.CurrentCultureIgnoreCase) _
                  OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "Plaintiff", StringComparison.CurrentCultureIgnoreCase) Then
                        fgPlaintiffNameIndex = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "CheckIn", StringComparison.CurrentCultureIgnoreCase) _
                  OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "CheckIn", StringComparison.CurrentCultureIgnoreCase) Then
                        fgCheckInIndex = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "PltfAttyPresent", StringComparison.CurrentCultureIgnoreCase) _
                  OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "PltfAttyPresent", StringComparison.CurrentCultureIgnoreCase) Then
                        fgPltfAttyPresentIndex = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(fgPltfAttyPresentIndex).AllowEditing = True
                    ElseIf String.Equals(docketColumn.ColumnName, "DefAttyPresent", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "DefAttyPresent", StringComparison.CurrentCultureIgnoreCase) Then
                        fgDefAttyPresentIndex = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(fgDefAttyPresentIndex).AllowEditing = True
                    ElseIf String.Equals(docketColumn.ColumnName, "CaseID", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "CaseID", StringComparison.CurrentCultureIgnoreCase) Then
                        fgCaseIDIndex = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(docketColumn.Ordinal).Visible = False
                    ElseIf String.Equals(docketColumn.ColumnName, "EventID", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "EventID", StringComparison.CurrentCultureIgnoreCase) Then
                        Me.fgCaseInfo.Cols(docketColumn.Ordinal).Visible = False
                    ElseIf String.Equals(docketColumn.ColumnName, "CaseEventID", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "CaseEventID", StringComparison.CurrentCultureIgnoreCase) Then
                        fgCaseEventIDIndex = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(docketColumn.Ordinal).Visible = False
                    ElseIf String.Equals(docketColumn.ColumnName, "CaseChargeID", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "CaseChargeID", StringComparison.CurrentCultureIgnoreCase) Then
                        fgCaseChargeIDIndex = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(docketColumn.Ordinal).Visible = False
                    ElseIf String.Equals(docketColumn.ColumnName, "CourtFinalPlea", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "CourtFinalPlea", StringComparison.CurrentCultureIgnoreCase) Then
                        fgPlea = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(fgPlea).AllowEditing = True
                        ' A plea caption of five characters or fewer is widened by 50. For
                        ' example, "Plea" (4 characters) gets 50 more.
                        If Me.fgCaseInfo.Cols(fgPlea).Caption.Length > 5 Then
                            'do nothing
                        Else
                            Me.fgCaseInfo.Cols(fgPlea).Width += 50

                        End If
                    ElseIf String.Equals(docketColumn.ColumnName, "Icon", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(docketColumn.ColumnName.Trim, "", StringComparison.CurrentCultureIgnoreCase) Then

                        fgIcon = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(fgIcon).Width += 20
                        Me.fgCaseInfo.Cols(fgIcon).Caption = ""
                    ElseIf String.Equals(docketColumn.ColumnName, "Charge", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "Charge", StringComparison.CurrentCultureIgnoreCase) Then
                        fgCharge = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "DefendantAttorney", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "DefendantAttorney", StringComparison.CurrentCultureIgnoreCase) Then
                        fgDefendantAttorney = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(fgDefendantAttorney).AllowEditing = True
                    ElseIf String.Equals(docketColumn.ColumnName, "PlaintiffAttorney", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "PlaintiffAttorney", StringComparison.CurrentCultureIgnoreCase) Then
                        fgPltfAttorney = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(fgPltfAttorney).AllowEditing = True
                    ElseIf String.Equals(docketColumn.ColumnName, " ", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "Icon", StringComparison.CurrentCultureIgnoreCase) Then
                        Me.fgCaseInfo.Cols(docketColumn.Ordinal).Width += 20
                    ElseIf String.Equals(docketColumn.ColumnName, "ActiveProcess", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "ActiveProcess", StringComparison.CurrentCultureIgnoreCase) Then
                        fgActiveProcess = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "FirstDefendantID", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "FirstDefendantID", StringComparison.CurrentCultureIgnoreCase) Then
                        fgDefendantID = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "FirstPlaintiffID", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "FirstPlaintiffID", StringComparison.CurrentCultureIgnoreCase) Then
                        fgPlaintiffID = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "CourtResult", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "CourtResult", StringComparison.CurrentCultureIgnoreCase) Then
                        fgCourtResultIndex = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "CourtActionTaken", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "CourtActionTaken", StringComparison.CurrentCultureIgnoreCase) Then
                        fgDisposition = docketColumn.Ordinal
                    ElseIf String.Equals(docketColumn.ColumnName, "Remark", StringComparison.CurrentCultureIgnoreCase) _
                   OrElse String.Equals(CDM.MappedFieldName(docketColumn.ColumnName), "Remark", StringComparison.CurrentCultureIgnoreCase) Then
                        fgCaseEventRemarkIndex = docketColumn.Ordinal
                        Me.fgCaseInfo.Cols(docketColumn.Ordinal).AllowEditing = True
                    End If
                    ' If the width of the column is just too big, then make it 200
                    If Me.fgCaseInfo.Cols(docketColumn.Ordinal).Width > 200 Then
                        Me.fgCaseInfo.Cols(docketColumn.Ordinal).Width = 200
                    End If
                Next
            Else
                fgCaseNumberIndex = -1
                fgRoutingIndex = -1
                fgPresentIndex = -1
                fgDefendantNameIndex = -1
                fgPlaintiffNameIndex = -1
                fgCheckInIndex = -1
                fgDefAttyPresentIndex = -1
                fgPltfAttyPresentIndex = -1
                fgCaseIDIndex = -1
                fgCaseEventIDIndex = -1
                fgDefendantAttorney = -1
                fgPltfAttorney = -1
                fgCnt = -1
                fgPlea = -1
                fgDisposition = -1
                fgCharge = -1
                fgDefendantID = -1
                fgPlaintiffID = -1
                fgCaseEventRemarkIndex = -1

            End If
            docketData = Nothing
            ' The style setup runs after the indexes are known and before the filters return.
            ' Setting the row to -1 and then to the first data row leaves a current row whenever
            ' data exists.
            InitializeRoutingStyle()
            InitializeCheckInStyle()
            InitializeActiveProcessStyle()
            Me.fgCaseInfo.FilterDefinition = c1_filterXML
            Me.fgCaseInfo.Row = -1
            ' While the flag is still true, SelChange stays quiet, but AfterRowColChange still
            ' raises SelectedCaseEventIDChanged for the new row.
            If Me.fgCaseInfo.Rows.Count > Me.fgCaseInfo.Rows.Fixed Then
                Me.fgCaseInfo.Row = Me.fgCaseInfo.Rows.Fixed
            End If
        Finally
            _dontTriggerRowChange = False
        End Try
    End Sub


    ''' <summary>
    ''' Handles property changes of a cCaseCharge; sender must be one, or CType throws. For
    ''' CourtActionTaken or CourtFinalPlea, it refreshes the plea text, the disposition text, and
    ''' the icon style and marker text of the first row holding that charge, then stops. For any
    ''' other property, it rewrites the Charge summary text of every selected row holding the
    ''' charge.
    ''' </summary>
    Public Sub CaseChargePropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        Dim c As cCaseCharge
        Dim l As cLookup = Nothing
        c = CType(sender, cCaseCharge)
        If fgCaseInfo.IsDisposed Then Exit Sub
        Select Case e.PropertyName
            Case "CourtActionTaken", "CourtFinalPlea"


                For Each r As Row In fgCaseInfo.Rows
                    If r.Index > 0 Then
                        If Not r.UserData Is Nothing Then
                            If CType(r.UserData, cCaseCharge).CaseChargeID = c.CaseChargeID Then
                                If fgPlea >= 0 Then
                                    ' The plea code is looked up as it is, while the action-taken
                                    ' code is trimmed first, the same way UpdateGrid does.
                                    l = CourtGlobals.Globals.Lookups.GetByCode(c.CourtFinalPlea.ToString, "CourtFinalPlea")

                                    If Not l Is Nothing Then
                                        r.Item(fgPlea) = l.Description
                                    Else
                                        r.Item(fgPlea) = ""
                                    End If
                                End If

                                If fgDisposition >= 0 Then
                                    l = CourtGlobals.Globals.Lookups.GetByCode(c.CourtActionTaken.ToString.Trim, "CourtActionTaken")

                                    If Not l Is Nothing Then
                                        r.Item(fgDisposition) = l.Description
                                        fgCaseInfo.SetCellStyle(r.Index, fgIcon, "Disposed")
                                        r.Item(fgIcon) = "."
                                    Else
                                        If IsContinued(c.ParentCase) Then
                                            r.Item(fgDisposition) = ""
                                            fgCaseInfo.SetCellStyle(r.Index, fgIcon, "continued")
                                            r.Item(fgIcon) = ","
                                        ElseIf IsFailedToAppear(c.ParentCase) Then
                                            r.Item(fgDisposition) = ""
                                            fgCaseInfo.SetCellStyle(r.Index, fgIcon, "failedtoappear")
                                            r.Item(fgIcon) = "'"
                                        Else
                                            r.Item(fgDisposition) = ""
                                            fgCaseInfo.SetCellStyle(r.Index, fgIcon, "notDisposed")
                                            r.Item(fgIcon) = ""

                                        End If

                                    End If
                                End If

                                ' Only the first row whose charge matches is updated.
                                Exit For

                            End If
                        End If
                    End If
                Next

            Case Else
                For Each r As Row In fgCaseInfo.Rows
                    If r.Index > 0 Then
                        If r.Selected Then
                            If Not r.UserData Is Nothing Then
                                If CType(r.UserData, cCaseCharge).CaseChargeID = c.CaseChargeID Then
                                    If fgCharge >= 0 Then
                                        r.Item(fgCharge) = c.SummaryDescription
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
        End Select

    End Sub

    ''' <summary>
    ''' The flag stays set only for the duration of the Sort call, and the Finally block clears it
    ''' even if sorting fails.
    ''' </summary>
    Public Sub SetSort(ByVal e As SortColEventArgs)
        Try
            _settingSort = True
            fgCaseInfo.Sort(e.Order, e.Col)
        Finally
            _settingSort = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns the case event for the current row's charge. It uses the event for the manager's
    ''' selected event if the charge's case has one, otherwise the case's first case event. Fixed
    ''' rows and rows without a charge give Nothing. _cdm must be set, because only its
    ''' SelectedEvent is tested for Nothing.
    ''' </summary>
    Private Function GetCaseEvent() As cCaseEvent
        'in the public property SelectedCase, it is caled so many times and some times 
        'when fired the first time, it is disposing or disposed. Would be futile to continue
        'when disposing or disposed.
        'And also sometimes there is no current row. Then use the first row as current row
        If fgCaseInfo.IsDisposed OrElse fgCaseInfo.Disposing Then Return Nothing
        If fgCaseInfo.Row < fgCaseInfo.Rows.Fixed Then
            Return Nothing
        End If

        Dim caseCharge As cCaseCharge = Nothing
        caseCharge = TryCast(fgCaseInfo.Rows(fgCaseInfo.Row).UserData, cCaseCharge)
        If Not caseCharge Is Nothing Then
            If Not _cdm.SelectedEvent Is Nothing AndAlso Not caseCharge.ParentCase.CaseEvents.GetByEventID(_cdm.SelectedEvent.EventID) Is Nothing Then
                Return caseCharge.ParentCase.CaseEvents.GetByEventID(_cdm.SelectedEvent.EventID)
            ElseIf Not caseCharge.ParentCase.CaseEvents.GetByCaseEventID(_cdm.GetFirstCaseEventIDForCase(caseCharge.ParentCase)) _
                Is Nothing Then
                Return caseCharge.ParentCase.CaseEvents.GetByCaseEventID(_cdm.GetFirstCaseEventIDForCase(caseCharge.ParentCase))
            End If
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Finds the current row's case in three ways, in order: by the CaseID column in _cases, then
    ''' through the row's charge's ParentCase, then by an exact CaseNumber match in _cases. It
    ''' returns Nothing when the grid is disposing or the current row is outside the data rows.
    ''' </summary>
    Public Function GetSelectedCase() As cCase
        If (Not fgCaseInfo.Disposing) AndAlso (Not fgCaseInfo.IsDisposed) Then
            'Just check that we have a valid row.
            If ((fgCaseInfo.Row >= fgCaseInfo.Rows.Fixed) AndAlso (fgCaseInfo.Row < fgCaseInfo.Rows.Count)) Then
                Dim cse As cCase = Nothing
                If fgCaseIDIndex >= 0 Then
                    Dim caseID As Integer = CIntFromObj(fgCaseInfo.Rows(fgCaseInfo.Row).Item(fgCaseIDIndex))
                    If caseID > 0 Then
                        cse = _cases.Where(Function(x) x.CaseID = caseID).FirstOrDefault
                    End If
                End If

                If Not cse Is Nothing Then
                    Return cse
                Else
                    Dim chg As cCaseCharge = TryCast(fgCaseInfo.Rows(fgCaseInfo.Row).UserData, cCaseCharge)
                    If Not chg Is Nothing Then
                        cse = chg.ParentCase
                        chg = Nothing

                    ElseIf fgCaseNumberIndex >= 0 Then
                        Dim csenumber As String = CStrFromObj(fgCaseInfo.Rows(fgCaseInfo.Row).Item(fgCaseNumberIndex))
                        For Each c As cCase In (_cases)
                            If c.CaseNumber = csenumber Then
                                Return c
                            End If
                        Next
                    End If
                    Return cse
                End If

            End If
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns true when the grid is missing, disposed or disposing, and callers then exit at once.
    ''' </summary>
    Private Function BugOff() As Boolean
        If (Not fgCaseInfo Is Nothing) AndAlso (Not fgCaseInfo.IsDisposed) AndAlso _
            (Not fgCaseInfo.Disposing) Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Tests the grid's current Row rather than the index passed in. It returns true when the grid
    ''' is gone, or when the current row is in the fixed area or past the last row.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        If Not BugOff() AndAlso _
            (fgCaseInfo.Row >= fgCaseInfo.Rows.Fixed AndAlso _
            fgCaseInfo.Row < fgCaseInfo.Rows.Count) Then
            Return False
        Else
            Return True
        End If
    End Function

    ' MergedCells - flag for algorithm
    Private MergingCells As Boolean = False

    ' List of merged ranges
    Private mergecells As New List(Of MergeRows)

    ''' <summary>
    ''' Writes a finished cell edit back to the business objects. The column's role is its mapped
    ''' field name if it has one, otherwise its own name, compared in lower case. All selected data
    ''' rows are gathered, and edits apply to every selected event, charge or case, not only the
    ''' edited row. Each changed object is saved at once, and the edit is ignored during a reload or
    ''' without a valid current row.
    ''' </summary>
    Private Sub fgCaseInfo_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseInfo.AfterEdit

        If IndexOutOfRange(e.Row) Then Exit Sub
        If _dontTriggerRowChange Then Exit Sub

        Dim colName As String = fgCaseInfo.Cols(e.Col).Name
        Dim logicalName As String = If(CDM Is Nothing, "", CDM.MappedFieldName(fgCaseInfo.Cols(e.Col).Name))
        ' For example, a column "Pres" mapped to "Present" is handled as "present", while a column
        ' with no mapping, such as "Routing", is handled by its own name.
        Dim functionalName As String = If(logicalName.Length > 0, logicalName, colName)
        Dim c As cCase = Nothing
        Dim ce As cCaseEvent = Nothing
        Dim selectedCharge As cCaseCharge = Nothing
        Dim selectedRows As New List(Of Integer)
        Dim selectedEvents As List(Of cCaseEvent) = Nothing
        Dim currentRow As Row = fgCaseInfo.Rows(fgCaseInfo.Row)
        'Get the selected rows from the grid
        For selRow As Integer = fgCaseInfo.Rows.Fixed To fgCaseInfo.Rows.Count - 1
            If fgCaseInfo.Rows(selRow).Selected Then selectedRows.Add(selRow)
        Next
        If fgCaseIDIndex > -1 Then
            c = Me.SelectedCases.Where(Function(x) x.CaseID = CIntFromObj(currentRow.Item(fgCaseIDIndex))).FirstOrDefault
        End If
        Dim cOrCeFields As String() = New String() {"plea", "defendantattorney", "plaintiffattorney"}
        ' Attorney edits act on cases, not events, so only other roles build the event list.
        ' Without a CaseEventID column, selectedEvents stays Nothing.
        If Not cOrCeFields.Contains(functionalName.ToLower) Then
            'If there is no eventid or caseEventID, we can't handle
            If fgCaseEventIDIndex > -1 Then
                ce = SelectedCases.SelectMany(Function(x) x.CaseEvents.Where(Function(y) y.CaseEventID = CIntFromObj(currentRow.Item(fgCaseEventIDIndex)))).FirstOrDefault
                ' Several charge rows of one event give one ID, so each event is saved once. For
                ' example, rows with CaseEventIDs 40, 40 and 41 give the set {40, 41}.
                Dim caseEventIDs As New List(Of Integer)
                Dim caseEventID As Integer = 0
                For Each selRow As Integer In selectedRows
                    caseEventID = CIntFromObj(fgCaseInfo.Rows(selRow).Item(fgCaseEventIDIndex))
                    If caseEventID > 0 AndAlso Not caseEventIDs.Contains(caseEventID) Then caseEventIDs.Add(caseEventID)
                Next
                ' Only events belonging to cases in SelectedCases are kept, and those cases come
                ' from visible selected rows.
                selectedEvents = SelectedCases.SelectMany(Function(x) x.CaseEvents.Where(Function(y) caseEventIDs.Contains(y.CaseEventID))).ToList()
            End If
        End If

        Array.Resize(cOrCeFields, 0)
        cOrCeFields = Nothing

        selectedCharge = TryCast(currentRow.UserData, cCaseCharge)


        Select Case functionalName.ToLower
            ' Every selected event takes the edited cell's value. A true value stamps the
            ' database's current time and false clears the date. After each save, the check-in
            ' cells of the selected rows for that event are refreshed from the check-in function.
            Case "present"
                Dim present As Boolean = Convert.ToBoolean(fgCaseInfo.Rows(e.Row).Item(colName))
                For Each ceP As cCaseEvent In selectedEvents
                    ceP.Present = present
                    If ceP.Present Then
                        ceP.DefendantPresentDate = CourtGlobals.Globals.Database.GetCurrentDateTime
                    Else
                        ceP.DefendantPresentDate = Nothing
                    End If
                    ceP.Save()
                    SetCheckinField(ceP, selectedRows)
                Next
            ' "defpresent" writes the same Present flag and date as "present", so both column
            ' names act alike.
            Case "defpresent"
                Dim deFpresent As Boolean = Convert.ToBoolean(fgCaseInfo.Rows(e.Row).Item(colName))
                For Each ceP As cCaseEvent In selectedEvents
                    ceP.Present = deFpresent
                    If ceP.Present Then
                        ceP.DefendantPresentDate = CourtGlobals.Globals.Database.GetCurrentDateTime
                    Else
                        ceP.DefendantPresentDate = Nothing
                    End If
                    ceP.Save()
                    SetCheckinField(ceP, selectedRows)
                Next
            Case "defattypresent"
                Dim defAttypresent As Boolean = Convert.ToBoolean(fgCaseInfo.Rows(e.Row).Item(colName))
                For Each ceP As cCaseEvent In selectedEvents
                    ceP.DefAttyPresent = defAttypresent
                    If ceP.DefAttyPresent Then
                        ceP.DefAttyPresentDate = CourtGlobals.Globals.Database.GetCurrentDateTime
                    Else
                        ceP.DefAttyPresentDate = Nothing
                    End If
                    ceP.Save()
                    SetCheckinField(ceP, selectedRows)
                Next
            Case "pltfattypresent"
                Dim pltfAttypresent As Boolean = Convert.ToBoolean(fgCaseInfo.Rows(e.Row).Item(colName))
                For Each ceP As cCaseEvent In selectedEvents
                    ceP.PltfAttyPresent = pltfAttypresent
                    If ceP.PltfAttyPresent Then
                        ceP.PltfAttyPresentDate = CourtGlobals.Globals.Database.GetCurrentDateTime
                    Else
                        ceP.PltfAttyPresentDate = Nothing
                    End If
                    ceP.Save()
                    SetCheckinField(ceP, selectedRows)
                Next
            ' The combo's SelectedValue is a lookup code, not the displayed description. It is
            ' written to every charge of every selected case, including charges whose rows are not
            ' selected.
            Case "courtfinalplea"
                Dim plea As String = CStrFromObj(Me._pleaCombo.SelectedValue)
                For Each ccsePlea As cCaseCharge In Me.SelectedCharges
                    ccsePlea.CourtFinalPlea = plea
                    ccsePlea.Save()

                Next
            ' A PartyID of 0 or less changes nothing. The typed party code must exist in
            ' cParty.PartyAttorneys and be active; otherwise a message shows the cell text in
            ' upper case and nothing is saved. The attorney is then found by PartyID, set on every
            ' selected case and saved, and its display name is written into the selected rows
            ' whose case is selected.
            Case "defendantattorney"
                Dim defAttyId As Integer = CIntFromObj(Me.ttbCourtAttorneyAndJudgeEditor.Value)
                Dim attorneyFullName As String = String.Empty
                Dim partyCode As String
                If defAttyId > 0 Then
                    ' attempt to set as default party
                    partyCode = ttbCourtAttorneyAndJudgeEditor.Text

                    If cParty.PartyAttorneys.GetByPartyCode(partyCode) Is Nothing OrElse Not cParty.PartyAttorneys.GetByPartyCode(partyCode).Active Then
                        MessageBox.Show(fgCaseInfo.Rows(e.Row).Item(colName).ToString.ToUpper & " is not a valid attorney code.", "Invalid Attorney Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    Dim attorney As cParty = (From x In CourtGlobals.Globals.PartyAttorneys _
                                   Where x.PartyID = defAttyId).FirstOrDefault
                    defAttyId = attorney.PartyID
                    attorneyFullName = attorney.DisplayName
                    attorney = Nothing
                    For Each sc As cCase In Me.SelectedCases
                        If Not sc Is Nothing Then
                            sc.DefendantAttorneyID = defAttyId
                            sc.Save()
                        End If
                    Next
                    If fgCaseIDIndex > -1 Then
                        Dim caseIDRow As Integer = 0
                        For Each r As Integer In selectedRows
                            caseIDRow = r
                            If Not (From x In SelectedCases Where x.CaseID = CIntFromObj(fgCaseInfo.Rows(caseIDRow).Item(fgCaseIDIndex))).FirstOrDefault Is Nothing Then
                                fgCaseInfo.Rows(r)(colName) = attorneyFullName
                            End If
                        Next
                    End If
                End If
            Case "plaintiffattorney"
                Dim plaintffAttyId As Integer = CIntFromObj(Me.ttbCourtAttorneyAndJudgeEditor.Value)
                Dim attorneyFullName As String = String.Empty
                Dim partyCode As String
                If plaintffAttyId > 0 Then
                    ' attempt to set as default party
                    partyCode = ttbCourtAttorneyAndJudgeEditor.Text

                    If cParty.PartyAttorneys.GetByPartyCode(partyCode) Is Nothing OrElse Not cParty.PartyAttorneys.GetByPartyCode(partyCode).Active Then
                        MessageBox.Show(fgCaseInfo.Rows(e.Row).Item(colName).ToString.ToUpper & " is not a valid attorney code.", "Invalid Attorney Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    ' Unlike the defendant path, which looks the attorney up by the editor's
                    ' PartyID, this path takes the attorney found by the typed party code.
                    Dim attorney As cParty = cParty.PartyAttorneys.GetByPartyCode(partyCode)
                    plaintffAttyId = attorney.PartyID
                    attorneyFullName = attorney.DisplayName
                    attorney = Nothing
                    For Each sc As cCase In Me.SelectedCases
                        If Not sc Is Nothing Then
                            sc.PlaintiffAttorneyID = plaintffAttyId
                            sc.Save()
                        End If
                    Next
                    If fgCaseIDIndex > -1 Then
                        Dim caseIDRow As Integer = 0
                        For Each r As Integer In selectedRows
                            caseIDRow = r
                            If Not (From x In SelectedCases Where x.CaseID = CIntFromObj(fgCaseInfo.Rows(caseIDRow).Item(fgCaseIDIndex))).FirstOrDefault Is Nothing Then

                                fgCaseInfo.Rows(r)(colName) = attorneyFullName

                            End If
                        Next
                    End If

                End If

            Case "routing"
                ' Enter case event routings
                Dim routingCode As String = CStrFromObj(fgCaseInfo.Rows(fgCaseInfo.Row).Item(colName))
                ' The cell text is matched against CaseEventRouting lookups by code or by
                ' description, because the drop-down writes descriptions. For example, choosing
                ' description "A" with code "1" stores "1" on each event and shows "1" in the
                ' selected rows. A blank value clears routing, and a non-blank value with no match
                ' changes nothing.
                Dim routing As cLookup = (From x In CourtGlobals.Globals.Lookups _
                                          Where x.LookupGroup = "CaseEventRouting" _
                                          And (x.Code = routingCode OrElse x.Description = routingCode)).FirstOrDefault
                If Not routing Is Nothing OrElse String.IsNullOrWhiteSpace(routingCode) Then
                    For Each cEv As cCaseEvent In selectedEvents
                        If Not routing Is Nothing Then
                            cEv.Routing = routing.Code
                            cEv.Save()
                        Else
                            cEv.Routing = String.Empty
                            cEv.Save()
                        End If
                    Next

                    For Each r As Row In fgCaseInfo.Rows
                        If r.Selected Then
                            r.Item(fgRoutingIndex) = If(routing Is Nothing, String.Empty, routing.Code)
                        End If
                        If Not routing Is Nothing Then
                            currentRow.Item(fgRoutingIndex) = routing.Code
                        Else
                            currentRow.Item(fgRoutingIndex) = String.Empty
                        End If
                    Next
                End If

            Case "remark"
                ' Enter case event remarks (from the grid remark editor - not for the "add remark" feature)
                Dim newremark As String = fgCaseInfo.Rows(fgCaseInfo.Row).Item(colName).ToString.ToUpper
                For Each cev As cCaseEvent In selectedEvents
                    cev.Remark = newremark
                    cev.Save()
                    fgCaseInfo.Rows(fgCaseInfo.Row).Item(colName) = cev.Remark
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Collects every row of the event's case, selected or not, and hands them to SetCheckinField.
    ''' That method then keeps only rows whose CaseEventID equals the event's.
    ''' </summary>
    Public Sub UpdateCourtAppearance(ByVal ce As cCaseEvent)

        If BugOff() Then Exit Sub

        Dim haveGridColumns As Boolean = fgCaseIDIndex >= 0 OrElse fgPltfAttorney >= 0 _
            OrElse fgDefendantAttorney >= 0 OrElse fgDefendantID >= 0

        If Not ce Is Nothing AndAlso fgCaseIDIndex >= 0 Then

            Dim sr As New List(Of Integer)
            For index As Integer = 0 To fgCaseInfo.Rows.Count - 1
                If fgCaseIDIndex >= 0 AndAlso CIntFromObj(fgCaseInfo.Rows(index).Item(fgCaseIDIndex)) = ce.CaseID Then
                    sr.Add(index)
                End If
            Next
            SetCheckinField(ce, sr)
        End If


    End Sub

    ''' <summary>
    ''' Reads the check-in time from the manager's CheckInFunction query and writes it into the
    ''' check-in column. It does nothing without the query or without that column. With a
    ''' CaseEventID column, only the given rows belonging to this event are updated; without one,
    ''' only the current row is. DateTime.MinValue leaves the cell empty.
    ''' </summary>
    Private Sub SetCheckinField(ByVal ce As cCaseEvent, ByVal selectedRows As List(Of Integer))
        If ce Is Nothing OrElse CDM Is Nothing _
            OrElse fgCaseInfo.IsDisposed OrElse fgCaseInfo.Disposing Then Exit Sub
        Dim sql As String = CDM.CheckInFunction

        If sql.Length > 0 Then
            Dim checkInCol As String = String.Empty

            For cIndex As Integer = 0 To fgCaseInfo.Cols.Count - 1
                If String.Compare(fgCaseInfo.Cols(cIndex).Name, "checkin", True) = 0 _
                    OrElse String.Compare(CDM.MappedFieldName(fgCaseInfo.Cols(cIndex).Name), "checkin", True) = 0 Then
                    checkInCol = fgCaseInfo.Cols(cIndex).Name
                    Exit For
                End If
            Next
            'This field is mandatory, otherwise no use proceeding
            If checkInCol.Length > 0 Then

                'Replace tokens with values from the selected method.

                sql = sql.Replace("@CaseEventID", ce.ID.ToString)


                'Get the Check-In Date from the Stored Function
                Dim checkInDate As DateTime = CDateFromObj(CourtGlobals.Globals.Database.ExecuteScalar(sql))


                If fgCaseEventIDIndex > -1 Then
                    'set the CheckIn Date for all the selected rows with the same CaseEventID
                    For Each rIndex As Integer In selectedRows
                        'Need to determine which case event ID any of the selected rows belongs to
                        If CIntFromObj(fgCaseInfo.Rows(rIndex).Item(fgCaseEventIDIndex)) = ce.CaseEventID Then
                            If checkInDate = System.DateTime.MinValue Then
                                fgCaseInfo.Rows(rIndex).Item(checkInCol) = Nothing
                            Else
                                fgCaseInfo.Rows(rIndex).Item(checkInCol) = checkInDate
                            End If
                        End If
                    Next
                Else
                    'set the CheckIn Date for the row with the CaseChargeID , since there is no case event ID in this grid
                    If checkInDate = System.DateTime.MinValue Then
                        fgCaseInfo.Rows(fgCaseInfo.Row).Item(checkInCol) = Nothing
                    Else
                        fgCaseInfo.Rows(fgCaseInfo.Row).Item(checkInCol) = checkInDate
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the event's CourtResult code, not its description, into every row of the event's
    ''' case. Each column is found by its own name, or else by the query field the manager maps to
    ''' it. It does nothing if either name resolves to empty.
    ''' </summary>
    Public Sub SetCourtResultInGrid(ByVal ce As cCaseEvent)
        If ce Is Nothing Then
            Exit Sub
        End If
        Dim sql As String = String.Empty
        Dim courtResult As String = String.Empty
        If fgCaseInfo.Cols.Contains("CourtResult") Then
            courtResult = "CourtResult"
        Else
            courtResult = CDM.OrginalQueryFieldMappedTo("CourtResult")
        End If
        If fgCaseInfo.Cols.Contains("CaseID") Then
            sql = "CaseID"
        Else
            sql = CDM.OrginalQueryFieldMappedTo("CaseID")
        End If


        If courtResult.Length > 0 AndAlso sql.Length > 0 Then
            For index As Integer = 0 To fgCaseInfo.Rows.Count - 1
                Dim caseID As Integer = CIntFromObj(fgCaseInfo.Rows(index).Item(sql))
                If caseID = ce.CaseID Then
                    fgCaseInfo.Rows(index).Item(courtResult) = ce.CourtResult
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies Present, DefAttyPresent and PltfAttyPresent from the event, via FieldByName, into the
    ''' matching columns of every row of that event, or of the current row when no CaseEventID
    ''' column exists. Each column takes the first present field it matches.
    ''' </summary>
    Private Sub SetPresentFields(ByVal ce As cCaseEvent)
        If ce Is Nothing OrElse CDM Is Nothing _
            OrElse fgCaseInfo.IsDisposed OrElse fgCaseInfo.Disposing Then Exit Sub
        Dim sql As String = CDM.CheckInFunction
        Dim presentFields() As String = {"Present", "DefAttyPresent", "PltfAttyPresent"}
        Dim colName As String = String.Empty
        If fgCaseEventIDIndex > -1 Then
            For Each r As Row In fgCaseInfo.Rows
                If CIntFromObj(r.Item(fgCaseEventIDIndex)) = ce.CaseEventID Then
                    For cIndex As Integer = 0 To fgCaseInfo.Cols.Count - 1
                        For Each pf As String In presentFields
                            colName = ""
                            If String.Compare(fgCaseInfo.Cols(cIndex).Name, pf, True) = 0 _
                                OrElse String.Compare(CDM.MappedFieldName(fgCaseInfo.Cols(cIndex).Name), pf, True) = 0 Then
                                colName = fgCaseInfo.Cols(cIndex).Name
                                fgCaseInfo.Rows(r.Index).Item(colName) = ce.FieldByName(pf)
                                Exit For
                            End If
                        Next
                    Next
                End If
            Next
        Else
            For cIndex As Integer = 0 To fgCaseInfo.Cols.Count - 1
                For Each pf As String In presentFields
                    colName = ""
                    If String.Compare(fgCaseInfo.Cols(cIndex).Name, pf, True) = 0 _
                        OrElse String.Compare(CDM.MappedFieldName(fgCaseInfo.Cols(cIndex).Name), pf, True) = 0 Then
                        colName = fgCaseInfo.Cols(cIndex).Name
                        fgCaseInfo.Rows(fgCaseInfo.Row).Item(colName) = ce.FieldByName(pf)
                        Exit For
                    End If
                Next
            Next
        End If
        Array.Resize(presentFields, 0)
        presentFields = Nothing

    End Sub
    Public Sub CourtAppearanceButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub fgCaseInfo_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCaseInfo.BeforeRowColChange
        'Fire the Before deselect event, so that we can save the current row.
        RaiseEvent BeforeSelectedChargeChanged(Me, System.EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' IndexOutOfRange checks the grid's current row, so this relies on Row already being the new
    ''' row when AfterRowColChange fires.
    ''' </summary>
    Private Sub fgCaseInfo_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCaseInfo.AfterRowColChange

        If IndexOutOfRange(e.NewRange.r1) Then Exit Sub
        fgCaseInfo_RowChanged(e.NewRange.r1)


    End Sub
    ''' <summary>
    ''' Public so a host can re-announce a row. It is not gated by _dontTriggerRowChange, so it also
    ''' fires while SetupDisplay selects the first row.
    ''' </summary>
    Public Sub fgCaseInfo_RowChanged(ByVal index As Integer)

        If IndexOutOfRange(index) Then Exit Sub
        If fgCaseEventIDIndex >= 0 Then
            Dim cid As Integer = 0
            With fgCaseInfo
                cid = CIntFromObj(.Rows(index).Item(fgCaseEventIDIndex))
            End With
            RaiseEvent SelectedCaseEventIDChanged(cid)
        End If
    End Sub
    Private Sub fgCaseInfo_AfterSort(ByVal sender As Object, ByVal e As SortColEventArgs) Handles fgCaseInfo.AfterSort
        If _settingSort Then Exit Sub
        RaiseEvent SortChanged(sender, e)
    End Sub

    ''' <summary>
    ''' WinForms raises both DoubleClick and MouseDoubleClick for one double click, so SelectRow is
    ''' raised in addition to the check-in or ShowDetails handling below.
    ''' </summary>
    Private Sub fgCaseInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseInfo.DoubleClick
        RaiseEvent SelectRow(sender, e)
    End Sub

    Private Sub fgCaseInfo_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseInfo.RowColChange
        'Fire the Selected Charges Changed event.
        If _dontTriggerRowChange Then Exit Sub
        If Me.MergingCells Then Exit Sub
        RaiseEvent SelectedChargesChanged(sender, e)

    End Sub
    Private Sub fgCaseInfo_BeforeSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCaseInfo.BeforeSelChange
        ' Runs before each selection change, whatever starts it.
        _listcharges.Clear()
    End Sub

    ''' <summary>
    ''' Hit-tests the pointer to find the column, but validity is judged by the current row. A
    ''' double click on the check-in column opens the court appearance dialog for the selected
    ''' cases. A double click on any read-only column raises ShowDetails, and editable columns are
    ''' left to their editors.
    ''' </summary>
    Private Sub fgCaseInfo_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgCaseInfo.MouseDoubleClick
        If BugOff() Then Exit Sub
        'Get current cell from mouse location
        Dim ht As C1.Win.C1FlexGrid.HitTestInfo = Me.fgCaseInfo.HitTest(New Point(e.X, e.Y))
        If IndexOutOfRange(ht.Row) Then Exit Sub

        If ht.Column = fgCheckInIndex Then  'Checkin Column
            ' SelectedCases is read here and again for the dialog, and each read raises
            ' SetActiveProcess.
            _courtAppearanceControl.Cases = SelectedCases
            _courtAppearanceControl.AllCases = _cases
            Dim cApper As New frmCourtAppearance(_firstEvent, SelectedCases, _courtAppearanceControl)

            If cApper.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' After OK, with a check-in query configured, each case's check-in time for the
                ' first event is read again and written into every row of that case. A MinValue
                ' result clears the cell.
                If fgCheckInIndex >= 0 AndAlso fgCaseIDIndex >= 0 AndAlso CDM.CheckInFunction.Length > 0 Then

                    For Each appearanceCase As cCase In _courtAppearanceControl.Cases
                        Dim caseEvent As cCaseEvent = (From x As cCaseEvent In appearanceCase.CaseEvents
                                        Where x.EventID = _firstEvent.EventID).FirstOrDefault
                        If Not caseEvent Is Nothing Then
                            Dim checkindate As DateTime = caseEvent.CheckinDate(CDM.CheckInFunction)

                            ' Next loop should be updating the row in the case that contains 
                            ' ce.caseeventid , or cc.casechargeid, but this is less risky.

                            For Each r As Row In fgCaseInfo.Rows
                                If CIntFromObj(r.Item(fgCaseIDIndex)) = appearanceCase.CaseID Then
                                    If checkindate > System.DateTime.MinValue Then
                                        r.Item(fgCheckInIndex) = checkindate
                                    Else
                                        r.Item(fgCheckInIndex) = Nothing
                                    End If
                                End If
                            Next
                        End If

                    Next
                End If
            End If
        Else
            If fgCaseInfo.Cols(ht.Column).AllowEditing = False Then

                RaiseEvent ShowDetails(Me, System.EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels the edit when there is no valid current row, on the read-only check-in column, or
    ''' during a merge. Otherwise it installs the right editor for the column: the attorney lookup
    ''' set to the first-sequence attorney of the first defendant or plaintiff, the plea combo for
    ''' charge rows, or an Add_16 cell button on the remark column.
    ''' </summary>
    Private Sub fgCaseInfo_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseInfo.BeforeEdit
        If IndexOutOfRange(e.Row) OrElse e.Col = fgCheckInIndex OrElse Me.MergingCells Then
            e.Cancel = True
            Exit Sub
        End If
        ' The button image is cleared first, so only the remark column keeps it.
        fgCaseInfo.CellButtonImage = Nothing
        Dim selCase As cCase = (From x As cCase In _cases _
                                  Where x.CaseID = CIntFromObj(fgCaseInfo.Rows(fgCaseInfo.Row).Item(fgCaseIDIndex))).FirstOrDefault
        If selCase IsNot Nothing Then
            Select Case e.Col
                Case fgDefendantAttorney
                    If selCase.FirstDefendant IsNot Nothing Then
                        InitializeAttorneyEditor((From x As cCaseParty In selCase.FirstDefendant.Attorneys Where x.PartySequence = 1).FirstOrDefault)
                        fgCaseInfo.Cols(e.Col).Editor = ttbCourtAttorneyAndJudgeEditor
                    Else
                        MessageBox.Show("This case has no first defendant!", "No Plaintiff", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case fgPltfAttorney
                    If selCase.FirstPlaintiff IsNot Nothing Then
                        InitializeAttorneyEditor((From x As cCaseParty In selCase.FirstPlaintiff.Attorneys Where x.PartySequence = 1).FirstOrDefault)
                        fgCaseInfo.Cols(e.Col).Editor = ttbCourtAttorneyAndJudgeEditor
                    Else
                        MessageBox.Show("This case has no first plaintiff!", "No Plaintiff", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case fgPlea
                    Dim pleaCharge As cCaseCharge = TryCast(fgCaseInfo.Rows(fgCaseInfo.Row).UserData, cCaseCharge)
                    If Not pleaCharge Is Nothing Then
                        InitializePleaCombo(selCase, pleaCharge)
                        fgCaseInfo.Cols(e.Col).Editor = _pleaCombo
                    End If
                Case fgCaseEventRemarkIndex
                    fgCaseInfo.CellButtonImage = My.Resources.Add_16
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Disposes the attorney editor and sets every case's ICPEventID back to 0, undoing what
    ''' SetupDisplay set. Clearing _cdm also detaches the manager's event handlers.
    ''' </summary>
    Private Sub ucCaseCharges_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If ttbCourtAttorneyAndJudgeEditor IsNot Nothing Then
            ttbCourtAttorneyAndJudgeEditor.Dispose()
            ttbCourtAttorneyAndJudgeEditor = Nothing
        End If
        _gridSearch = Nothing
        If Not _cases Is Nothing Then
            For Each c As cCase In _cases
                c.ICPEventID = 0
            Next
            _cases = Nothing
        End If

        If Not _cdm Is Nothing Then
            _cdm = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Forwards a key from a host to the same handler the control's own KeyDown uses.
    ''' </summary>
    Public Sub F3Pressed(ByVal e As System.Windows.Forms.KeyEventArgs)
        ucCaseInfo_KeyDown(Me, e)
    End Sub
    Private _gridSearch As ucSearchGrid = Nothing
    ''' <summary>
    ''' Compares KeyData exactly, so F3 with Shift or Ctrl held is ignored. Nothing happens until
    ''' Load has created the search grid.
    ''' </summary>
    Private Sub ucCaseInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If _gridSearch Is Nothing Then Exit Sub
        If e.KeyData = Keys.F3 Then
            If _gridSearch.HasResults Then _gridSearch.NextResult()
        End If
    End Sub
    Private _c1_filterXML As String = String.Empty
    ''' <summary>
    ''' Creates the search grid only once, docks it in pnlSearchGrid, and points it at fgCaseInfo.
    ''' </summary>
    Private Sub ucCaseInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If _gridSearch Is Nothing Then
            _gridSearch = New ucSearchGrid
            _gridSearch.Dock = DockStyle.Fill
            Me.pnlSearchGrid.Controls.Add(_gridSearch)

            _gridSearch.BackColor = Color.DarkGray
            _gridSearch.Center()
            _gridSearch.fg = Me.fgCaseInfo

        End If
    End Sub

    ''' <summary>
    ''' Resolves the column role as AfterEdit does. Only the remark cell button is acted on.
    ''' </summary>
    Private Sub fgCaseInfo_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseInfo.CellButtonClick
        Dim colName As String = fgCaseInfo.Cols(e.Col).Name
        Dim logicalName As String = If(CDM Is Nothing, "", CDM.MappedFieldName(fgCaseInfo.Cols(e.Col).Name))
        Dim functionalName As String = If(logicalName.Length > 0, logicalName, colName)

        Select Case functionalName.ToLower
            Case "remark"
                ShowAddRemark()
        End Select
    End Sub

    ''' <summary>
    ''' Asks for a remark and appends it, upper-cased, to every event of the selected cases whose
    ''' EventID is the manager's selected event. An empty remark becomes the new text. For example,
    ''' "LATE" plus "SEEN" gives "LATE; SEEN". A cancelled or empty dialog changes nothing, and
    ''' CDM.SelectedEvent must be set.
    ''' </summary>
    Private Sub ShowAddRemark()
        Dim newremark As String = Nothing

        Using fcm As New frmCourtComment("Add Remark")
            If fcm.ShowDialog = Windows.Forms.DialogResult.OK Then
                newremark = fcm.CourtCommentTextBox.Text
            End If

        End Using
        If Not String.IsNullOrEmpty(newremark) Then
            newremark = newremark.ToUpper
            Dim eventID As Integer = CDM.SelectedEvent.EventID
            SelectedCases.SelectMany(Function(x) x.CaseEvents.Where(Function(y) y.EventID = eventID)).ToList().ForEach( _
                Sub(x)
                    If String.IsNullOrEmpty(x.Remark) Then
                        x.Remark = newremark
                    Else
                        x.Remark = String.Format("{0}{1}{2}", x.Remark, "; ", newremark)
                    End If
                    x.Save()
                End Sub)
        End If
    End Sub

    ''' <summary>
    ''' Applies the last court-result setting again, so rows hidden by that filter stay hidden after
    ''' the user changes a column filter.
    ''' </summary>
    Private Sub fgCaseInfo_AfterFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseInfo.AfterFilter
        RefreshGridForCourtResultFilter(_showAllCourtResultFilter)
    End Sub

    ''' <summary>
    ''' Moves the current row to the first visible row after the selection's top row. It does
    ''' nothing when that row is already the last one.
    ''' </summary>
    Public Sub fgCaseInfoToNextVisibleRow()
        Dim curRow As Integer = Me.fgCaseInfo.Selection.r1
        If curRow >= (Me.fgCaseInfo.Rows.Count - 1) Then Exit Sub
        Try
            Me.ForceCasesRefresh = True
            For Each gridRow As C1.Win.C1FlexGrid.Row In fgCaseInfo.Rows
                If gridRow.Index > curRow Then
                    If gridRow.IsVisible Then
                        fgCaseInfo.Row = gridRow.Index
                        Exit For
                    End If
                End If
            Next
        Finally
            Me.ForceCasesRefresh = False
        End Try
    End Sub

    ''' <summary>
    ''' Walks upward from the row above the selection's top row and stops at the first visible data
    ''' row. It never moves into the fixed rows.
    ''' </summary>
    Public Sub fgCaseInfoToPreviousVisibleRow()
        Dim curRow As Integer = Me.fgCaseInfo.Selection.r1
        If curRow <= fgCaseInfo.Rows.Fixed Then Exit Sub
        Try
            Me.ForceCasesRefresh = True
            For previousRow As Integer = (curRow - 1) To 0 Step -1
                If previousRow >= fgCaseInfo.Rows.Fixed AndAlso previousRow < fgCaseInfo.Rows.Count Then
                    Dim gridRow As C1.Win.C1FlexGrid.Row = fgCaseInfo.Rows(previousRow)
                    If gridRow.IsVisible Then
                        fgCaseInfo.Row = previousRow
                        Exit For
                    End If
                End If
            Next
        Finally
            Me.ForceCasesRefresh = False
        End Try
    End Sub

    ''' <summary>
    ''' Counts visible data rows, ignoring fixed rows, and returns 0 for a missing grid.
    ''' </summary>
    Private Function GetVisibleRowCountForFg(ByVal fg As C1FlexGrid) As Integer
        Dim count As Integer = 0
        If Not (fg Is Nothing) Then
            For Each r As Row In fg.Rows
                If r.Index >= fg.Rows.Fixed AndAlso r.IsVisible Then
                    count += 1
                End If
            Next
        End If
        Return count
    End Function

    ''' <summary>
    ''' Clears the current row with the flag set, so no row-change handler saves or raises
    ''' SelectedChargesChanged.
    ''' </summary>
    Private Sub QuietlyDeselectFgCaseInfoRow()
        Try
            _dontTriggerRowChange = True
            Me.fgCaseInfo.Row = -1
        Finally
            _dontTriggerRowChange = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns true as soon as one column's active filter rejects the row's value in that column.
    ''' </summary>
    Private Function IsGridRowSuppressedByFilter(ByVal gridRow As C1.Win.C1FlexGrid.Row) As Boolean
        ' In ICP, we have only one grid filter, and if one column is filtered (other than CourtResult which we always ignore), we want to suppress the row.
        ' (Don't mess with this without VERY carefully testing C1FlexGrid filtering, column resizing, row resizing, row sizing, grouping, subtotaling, and selecting different filter criteria from multiple columns!)
        Dim filtered As Boolean = False
        For Each col As C1.Win.C1FlexGrid.Column In Me.fgCaseInfo.Cols
            If (Not col.ActiveFilter Is Nothing) AndAlso (Not col.ActiveFilter.Apply(gridRow(col.Index))) Then
                filtered = True
                Exit For
            End If
        Next
        Return filtered
    End Function
    ' Sets the visibility of the fgCaseInfo rows for the filters on Court Result, Grid Search, and all grid filters for all other columns.
    ' Note that this method throws off the standard C1FlexGrid filtering performed if one uses ActiveFilters.Clear() - that method goes through all columns,
    ' sets the row visibility to true for any rows hidden by those filters, and resets interface for the changes (e.g. grid column filter icons).
    Private Sub SetGridVisibilityForFilters(ByVal showAll As Boolean)
        For Each r As C1.Win.C1FlexGrid.Row In Me.fgCaseInfo.Rows
            If r.Index >= fgCaseInfo.Rows.Fixed Then

                ' The ultimate row visibility = (showAll flag OR the court result is checked in) AND the visibility setting for all the column grid filters

                ' Court Result filter
                Dim courtResult As String = CStrFromObj(r(fgCourtResultIndex))

                ' Set row visibility
                r.Visible = (showAll _
                       OrElse (String.IsNullOrWhiteSpace(courtResult))) _
                       AndAlso (Not IsGridRowSuppressedByFilter(r))           ' Column grid filters
            End If
        Next
    End Sub

    ''' <summary>
    ''' Remembers the last showAll value so AfterFilter can apply it again.
    ''' </summary>
    Private _showAllCourtResultFilter As Boolean = False
    ''' <summary>
    ''' Holds the grid's filter definition across a reload in SetupDisplay.
    ''' </summary>
    Private Property c1_filterXML() As String
        Get
            Return _c1_filterXML
        End Get
        Set(ByVal value As String)
            _c1_filterXML = value
        End Set
    End Property
    ' Updates the visibility of all rows for the filters on Court Result, Grid Search, and all grid filters for all other columns.
    ' Maintains grid selections as much as possible by saving grid selections, then calling the method to set row visibility for the filters / search,
    ' then restoring grid selections.
    Public Sub RefreshGridForCourtResultFilter(ByVal showAll As Boolean)

        _showAllCourtResultFilter = showAll

        If (fgCourtResultIndex >= 0) Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim originalSelection As C1.Win.C1FlexGrid.CellRange = Me.fgCaseInfo.Selection
                Dim originalCurrentRow As Integer = Me.fgCaseInfo.Row
                ' The selected row indexes are copied before visibility changes, because hiding
                ' rows can alter the grid's selection.
                Dim originalSelectedRows As C1.Win.C1FlexGrid.RowCollection = Me.fgCaseInfo.Rows.Selected
                Dim selectedRows As List(Of Integer) = New List(Of Integer)
                For Each selRow As C1.Win.C1FlexGrid.Row In originalSelectedRows
                    selectedRows.Add(selRow.Index)
                Next
                'We need to save the currently visible row count
                Dim beforeVisibleCount As Integer = GetVisibleRowCountForFg(fgCaseInfo)
                SetGridVisibilityForFilters(showAll)
                Dim afterVisibleCount As Integer = GetVisibleRowCountForFg(fgCaseInfo)

                ' If the visible count is unchanged, the saved rows are selected again quietly.
                ' Otherwise the current row moves to the first visible row at or after the old
                ' current row.
                If (beforeVisibleCount = afterVisibleCount) Then
                    'Visible row count has not changed
                    'Just reselect those
                    Try
                        _dontTriggerRowChange = True
                        For Each r As Integer In selectedRows
                            If Not fgCaseInfo.Rows(r).Selected Then
                                fgCaseInfo.Rows(r).Selected = True
                            End If
                        Next
                    Finally
                        _dontTriggerRowChange = False
                    End Try

                Else
                    For rowIndex As Integer = originalCurrentRow To (fgCaseInfo.Rows.Count - 1)
                        If fgCaseInfo.Rows(rowIndex).Visible Then
                            fgCaseInfo.Row = rowIndex
                            Exit For
                        End If
                    Next

                End If

            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

End Class
