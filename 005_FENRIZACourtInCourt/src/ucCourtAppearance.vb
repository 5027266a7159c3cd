' Shows the parties of one or more court cases in a grid, with lookup-based appearance codes below
' them, and records who is present at a chosen event. Setting Cases rebuilds the grid, and each
' party row keeps its case party in UserData and the matching case event in a hidden column.
' RefreshRow draws a party row from that case event and stores a role classification on the party.
' AfterEdit, in turn, depends on that classification when a Present toggle or a time edit writes
' flags and timestamps back, copies them to the same event in AllCases, saves, and raises
' CourtAppearanceChanged. SaveCourtAppearance then stores the present codes and party IDs on the
' first case's event and calls the update-tab callback.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports System.Drawing
Imports FENRIZALib.Conversion

Public Class ucCourtAppearance

	''' <summary>
	''' Each member's ordinal is used as a grid column index through Row.Item, so this order must
	''' match the grid's column layout.
	''' </summary>
	Private Enum fgCol
        CaseDocketID
        Code
        Present
        CheckMark
        Checkin
        PartyType
        PartyName
        PartyID
        Description
        CaseParty
        CaseEvent
        CaseID
    End Enum

#Region "constructor"

    ''' <summary>
    ''' Raised after a case event is saved by AfterEdit. It fires once for the edited row's event
    ''' and once for each matching event in AllCases that gets saved.
    ''' </summary>
    Public Event CourtAppearanceChanged(ByVal pcaseEvent As cCaseEvent)

	Private _Cases As List(Of cCase)

    ''' <summary>
    ''' Assigning this list rebuilds the whole grid straight away. The constructor must already have
    ''' set _firstEvent, because the rebuild reads it.
    ''' </summary>
    Public Property Cases() As List(Of cCase)
        Get
            Return _Cases
        End Get
        Set(value As List(Of cCase))
            _Cases = value
            SetupDisplay()
        End Set
    End Property

    Private _CaseEventID As Integer

	''' <summary>
	''' Callback supplied by the owner. It runs after every SaveCourtAppearance, even when no case
	''' event was saved, and it may be Nothing.
	''' </summary>
	Private _updateTab As Action
    ''' <summary>
    ''' Event whose per-case events are attached to the party rows. When it is Nothing, the rows
    ''' carry no case event, so RefreshRow leaves them blank and AfterEdit ignores them.
    ''' </summary>
    Private _firstEvent As cEvent
    ''' <summary>
    ''' Case event of the first case in Cases. Only this event receives the comma-joined appearance
    ''' codes and party IDs.
    ''' </summary>
    Private _caseEvent As cCaseEvent
	''' <summary>
	''' Wider set of cases searched when a presence change is copied to the same event in other
	''' cases. It needs to be filled before the user edits anything, not before Cases is set.
	''' </summary>
	Property AllCases As New List(Of cCase)
	''' <summary>
	''' Guard against re-entering EditPresentTime while its dialog is open. It is reset in a Finally
	''' block.
	''' </summary>
	Private _editingTime As Boolean = False

	Public Sub New(ByVal UpdateTab As Action, firstEvent As cEvent)
		InitializeComponent()
		CourtGlobals.SetGridColorsICP(fgCourtAppearance)

		' The cell style names "Checked" and "NotChecked" are the strings passed to SetCellStyle
		' throughout. "Checked" paints a centred tick image, and "NotChecked" removes the image.
		Dim style As C1.Win.C1FlexGrid.CellStyle = fgCourtAppearance.Styles.Add("Checked")
        With style
            .BackgroundImage = My.Resources.Check2_24
            .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
        End With

        style = fgCourtAppearance.Styles.Add("NotChecked")
        With style
            .BackgroundImage = Nothing
            .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
        End With

		_updateTab = UpdateTab
        _firstEvent = firstEvent
    End Sub

#End Region

#Region "private methods"
    ''' <summary>
    ''' Rebuilds the grid. Party rows for every case come first, followed by one row for each
    ''' appearance lookup.
    ''' </summary>
    Private Sub SetupDisplay()
        If BugOff() Then Exit Sub

        Dim excludedParties As New HashSet(Of String)
		excludedParties.Add("JDG")
		excludedParties.Add("PLTF")
		Dim first As cCaseEvent = Nothing
		' Keeps only the header row before rows are added again. Without this, each assignment to
		' Cases would append duplicate rows.
		fgCourtAppearance.Rows.Count = 1
        Dim row As C1.Win.C1FlexGrid.Row = Nothing
		Dim lookupGrp As String = String.Empty
		For Each cse As cCase In _Cases
			' Picks the first case event for _firstEvent whose court result is not disposed. If a
			' case has none, first becomes Nothing, and that case's rows get no event.
			If _firstEvent IsNot Nothing Then first = cse.CaseEvents.Where(Function(x) x.EventID = _firstEvent.EventID AndAlso x.CourtResultIsDisposed = False).FirstOrDefault()
			For Each party As cCaseParty In cse.CaseParties

				' Date.MinValue means never deactivated. Any later date drops the attorney from
				' the list.
				If party.CasePartyType = "ATT" AndAlso party.DeactivateDate > Date.MinValue Then
					Continue For
				End If
				If Not excludedParties.Contains(party.CasePartyType) Then
					' The party is stored both in UserData and in a cell. RefreshRow, AfterEdit
					' and FindRow all read it from UserData.
					row = fgCourtAppearance.Rows.Add()
                    row.UserData = party
                    row.Item(fgCol.CaseParty) = party
                    row.Item(fgCol.CaseEvent) = first
                    RefreshRow(row.Index)
                End If
            Next
		Next
		' When lookups exist for a group named after the first case's court type, that group is
		' used, otherwise the generic group. For example, court type "X" selects
		' "CourtAppearanceX" only if at least one lookup has that group.
		Dim firstCase As cCase = _Cases.FirstOrDefault()
		Dim lookupgroup As String = "CourtAppearance"
		If firstCase IsNot Nothing Then
			' Make the "Court Appearance Lookup Group" use the County Code (PG).
			lookupgroup = If(CourtGlobals.Globals.Lookups.Any(Function(x) x.LookupGroup = "CourtAppearance" & firstCase.CourtType.CourtType), "CourtAppearance" & firstCase.CourtType.CourtType, "CourtAppearance")
			If _firstEvent IsNot Nothing Then
                ' Unlike the row events above, this lookup does not filter out disposed results.
                ' It also only consults the first case.
                _caseEvent = firstCase.CaseEvents.GetByEventID(_firstEvent.EventID)
            End If
        End If

        ' Lookup rows have no UserData or case event, so RefreshRow and AfterEdit pass over them.
        ' Their Code and Description are only collected by GetAppearance when their Present cell
        ' is true.
        For Each l As cLookup In CourtGlobals.Globals.Lookups.GetLookups(lookupgroup, "", "")
            row = fgCourtAppearance.Rows.Add()
			row.Item(fgCol.PartyType) = l.Description
			row.Item(fgCol.Code) = l.Code
			row.Item(fgCol.Description) = l.Description

		Next

	End Sub

#End Region

#Region "public methods"
    ''' <summary>
    ''' Returns True when the grid is missing, already disposed or in the middle of disposing. Every
    ''' grid access is guarded through this.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return Not (fgCourtAppearance IsNot Nothing AndAlso Not fgCourtAppearance.IsDisposed) OrElse fgCourtAppearance.Disposing
    End Function

    ''' <summary>
    ''' Returns True for the header rows, for any index at or past Rows.Count, and for any index at
    ''' all when the grid is unusable. With one fixed row, for example, indexes 0 and -1 (a hit test
    ''' outside any row) are both rejected.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Not (Not BugOff() AndAlso index >= fgCourtAppearance.Rows.Fixed) OrElse Not (index < fgCourtAppearance.Rows.Count)
    End Function

    ''' <summary>
    ''' Redraws one party row from its case event and sets the party's in-memory classification,
    ''' which AfterEdit and FindRow depend on. Rows lacking either the party or the event are left
    ''' untouched.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then Exit Sub
        Dim cp As cCaseParty = Nothing
        Dim ce As cCaseEvent = Nothing
        Dim r As C1.Win.C1FlexGrid.Row = fgCourtAppearance.Rows(index)
        If r IsNot Nothing Then
            cp = TryCast(r.UserData, cCaseParty)
            ce = TryCast(r.Item(fgCol.CaseEvent), cCaseEvent)
            If cp IsNot Nothing AndAlso ce IsNot Nothing Then
                'Flexgrid doesn't allow multi cell editing with a changable
                'checkbox, lets just fake it
                If cp.CasePartyType = "ATT" Then
                    ' An attorney is only labelled when its parent party is in the same
                    ' collection. Plaintiff is tested before defendant. If neither applies, the
                    ' classification is not set here, and AfterEdit ignores the row.
                    If cp.ParentCaseParties.Contains(cp.ParentCasePartyID) Then
                        If cp.ParentCaseParties.Item(cp.ParentCasePartyID).IsAPlaintiff Then
                            r.Item(fgCol.PartyType) = "Plaintiff Attorney"
                            cp.MemoryCasePartyTypeClassification = cCaseParty.CasePartyTypeClassification.PlaintiffAttorney
                            If ce IsNot Nothing Then
                                r.Item(fgCol.Present) = ce.PltfAttyPresent
                                ' A MinValue date means not checked in, so the check-in cell is
                                ' cleared rather than showing that date.
                                If ce.PltfAttyPresentDate > Date.MinValue Then
                                    r.Item(fgCol.Checkin) = ce.PltfAttyPresentDate
                                Else
                                    r.Item(fgCol.Checkin) = Nothing
                                End If
                                fgCourtAppearance.SetCellStyle(r.Index, fgCol.CheckMark, If(ce.PltfAttyPresent, "Checked", "NotChecked"))
                            End If
                        ElseIf cp.ParentCaseParties.Item(cp.ParentCasePartyID).IsADefendant Then
                            r.Item(fgCol.PartyType) = "Defendant Attorney"
                            cp.MemoryCasePartyTypeClassification = cCaseParty.CasePartyTypeClassification.DefendantAttorney
                            If ce IsNot Nothing Then
                                r.Item(fgCol.Present) = ce.DefAttyPresent
                                If ce.DefAttyPresentDate > Date.MinValue Then
                                    r.Item(fgCol.Checkin) = ce.DefAttyPresentDate
                                Else
                                    r.Item(fgCol.Checkin) = Nothing
                                End If
                                fgCourtAppearance.SetCellStyle(r.Index, fgCol.CheckMark, If(ce.DefAttyPresent, "Checked", "NotChecked"))
                            End If
                        End If
                    End If
                Else
                    'lets find out what the party type really is
                    If cp.ParentCaseParties.ParentCase.CaseType IsNot Nothing AndAlso cp.ParentCaseParties.ParentCase.CaseType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType) IsNot Nothing Then
                        Dim pt As String = cp.ParentCaseParties.ParentCase.CaseType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType).Description
                        r.Item(fgCol.PartyType) = pt
                        cp.MemoryCasePartyTypeClassification = cCaseParty.CasePartyTypeClassification.DefendantPartyType
                        ' Only a party type with SpecialUseCode 1 shows the defendant presence
                        ' fields. Other non-attorney parties get only a label, and their tick is
                        ' drawn only by a click.
                        If cp.ParentCaseParties.ParentCase.CaseType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType).SpecialUseCode = 1 Then
                            r.Item(fgCol.Present) = ce.Present
                            If ce.DefendantPresentDate > Date.MinValue Then
                                r.Item(fgCol.Checkin) = ce.DefendantPresentDate
                            Else
                                r.Item(fgCol.Checkin) = Nothing
                            End If
                            fgCourtAppearance.SetCellStyle(r.Index, fgCol.CheckMark, If(ce.Present, "Checked", "NotChecked"))
                        End If
                    ElseIf cp.ParentCaseParties.ParentCase.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType) IsNot Nothing Then
                        Dim pt As String = cp.ParentCaseParties.ParentCase.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType).Description
                        r.Item(fgCol.PartyType) = pt
                        cp.MemoryCasePartyTypeClassification = cCaseParty.CasePartyTypeClassification.DefendantPartyType
                        If cp.ParentCaseParties.ParentCase.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType).SpecialUseCode = 1 Then
                            r.Item(fgCol.Present) = ce.Present
                            If ce.DefendantPresentDate > Date.MinValue Then
                                r.Item(fgCol.Checkin) = ce.DefendantPresentDate
                            Else
                                r.Item(fgCol.Checkin) = Nothing
                            End If
                            fgCourtAppearance.SetCellStyle(r.Index, fgCol.CheckMark, If(ce.Present, "Checked", "NotChecked"))
                        End If
                    Else
                        Dim pt As String = cp.CasePartyType
                        r.Item(fgCol.PartyType) = pt
                        cp.MemoryCasePartyTypeClassification = cCaseParty.CasePartyTypeClassification.DefendantPartyType
                        ' With no party type definition, only the code "def", in any letter case,
                        ' is treated as the defendant for presence display.
                        If String.Compare(cp.CasePartyType, "def", True) = 0 Then
                            r.Item(fgCol.Present) = ce.Present
                            If ce.DefendantPresentDate > Date.MinValue Then
                                r.Item(fgCol.Checkin) = ce.DefendantPresentDate
                            Else
                                r.Item(fgCol.Checkin) = Nothing
                            End If
                            fgCourtAppearance.SetCellStyle(r.Index, fgCol.CheckMark, If(ce.Present, "Checked", "NotChecked"))
                        End If
                    End If
                End If
                ' The PartyID cell is used both by AfterEdit, to find every row for the same
                ' party, and by GetAppearanceIDs.
                r.Item(fgCol.CaseID) = ce.CaseID
                r.Item(fgCol.PartyName) = cp.DisplayName
                r.Item(fgCol.PartyID) = cp.PartyID
            End If
        End If
    End Sub

    ''' <summary>
    ''' These three wrappers look up grid columns by name, so the grid's column names must match
    ''' "Code", "PartyID" and "Description".
    ''' </summary>
    Public Function GetAppearanceCodes() As String
        Return GetAppearance("Code")
    End Function

    Public Function GetAppearanceIDs() As String
        Return GetAppearance("PartyID")
    End Function

    Public Function GetAppearanceDescriptions() As String
        Return GetAppearance("Description")
    End Function
    ''' <summary>
    ''' Walks every row past row 0 whose Present cell converts to True and reads the named column.
    ''' Empty values are dropped, and the rest are joined with commas. For example, present parties
    ''' with IDs 12 and 40 plus one present lookup row, whose PartyID is empty, give "12,40".
    ''' </summary>
    Private Function GetAppearance(ByVal columnName As String) As String
        Dim appear As New List(Of String)
        For Each row As C1.Win.C1FlexGrid.Row In fgCourtAppearance.Rows
            'not the header row
            If row.Index > 0 AndAlso Convert.ToBoolean(row.Item(fgCol.Present)) Then
                appear.Add(Convert.ToString(row.Item(columnName)))
            End If
        Next
        Return String.Join(",", appear.Where(Function(x) String.IsNullOrEmpty(x) = False).ToArray())
    End Function

    ''' <summary>
    ''' Stores the present codes and party IDs on the first case's event and saves it. The
    ''' descriptions are not stored here.
    ''' </summary>
    Private Sub SaveCourtAppearance()
        If _caseEvent IsNot Nothing Then
            _caseEvent.CourtAppearanceLookupCodes = GetAppearanceCodes()
            _caseEvent.CourtAppearancePartyIDs = GetAppearanceIDs()
            _caseEvent.Save()
        End If

        If _updateTab IsNot Nothing Then
            _updateTab.Invoke()
        End If

    End Sub

#End Region

#Region "control events"

    ''' <summary>
    ''' Called after an inline cell edit. AfterEdit only acts on the Present column, but the
    ''' appearance summary is saved after every edit.
    ''' </summary>
    Private Sub fgCourtAppearance_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCourtAppearance.AfterEdit
        If IndexOutOfRange(e.Row) Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = fgCourtAppearance.Rows(e.Row)
        AfterEdit(r, e.Col)
        SaveCourtAppearance()
    End Sub
    ''' <summary>
    ''' Applies a Present change for one row to its case event, according to the party's
    ''' classification. When editTime is True, the dialog has already set the date, so the flag is
    ''' derived from that date. Otherwise the flag comes from the cell, and the date is stamped with
    ''' database time only if it was unset. Clearing the flag resets the date to MinValue; for
    ''' example, toggling a defendant off sets DefendantPresentDate to MinValue.
    ''' </summary>
    Private Sub AfterEdit(ByVal row As C1.Win.C1FlexGrid.Row, ByVal col As Integer, Optional ByVal editTime As Boolean = False)
        Dim cp As cCaseParty
        Dim ce As cCaseEvent
        If row IsNot Nothing Then
            If col = fgCol.Present Then
                cp = TryCast(row.UserData, cCaseParty)
                ce = TryCast(row.Item(fgCol.CaseEvent), cCaseEvent)
                If cp IsNot Nothing AndAlso ce IsNot Nothing Then
                  If cp.MemoryCasePartyTypeClassification <> cCaseParty.CasePartyTypeClassification.NotSet Then

                    Select Case cp.MemoryCasePartyTypeClassification
                        Case cCaseParty.CasePartyTypeClassification.DefendantPartyType
                            If Not editTime Then
                                ce.Present = CBoolFromObj(row.Item(fgCol.Present))
                            Else
                                ce.Present = ce.DefendantPresentDate > Date.MinValue
                            End If
                            If ce.Present Then
                                If Not editTime Then
                                    ce.DefendantPresentDate = If(ce.DefendantPresentDate = Date.MinValue, CourtGlobals.Globals.Database.GetCurrentDateTime(), ce.DefendantPresentDate)
                                End If
                            Else
                                ce.DefendantPresentDate = Date.MinValue
                            End If
                            ' If the defendant's present flag is changed and they have an atrorney, they might both have the same entry 
                            ' in the case party present grids, so the defendant's attorney case event must take the defendant's time, 
                            ' when the defendant's change is made
                            For Each courtcase In AllCases
                                If courtcase.FirstDefendantID = cp.PartyID AndAlso courtcase.CaseEvents.GetByEventID(ce.EventID) IsNot Nothing Then
                                    courtcase.CaseEvents.GetByEventID(ce.EventID).Present = ce.Present
                                    If Not (courtcase.CaseEvents.GetByEventID(ce.EventID).Present AndAlso courtcase.CaseEvents.GetByEventID(ce.EventID).DefAttyPresentDate <> Date.MinValue) OrElse editTime Then
                                        courtcase.CaseEvents.GetByEventID(ce.EventID).DefendantPresentDate = ce.DefendantPresentDate
                                        courtcase.CaseEvents.GetByEventID(ce.EventID).Save()
                                        ' fire the event to update the case appearnace grids when the defendant's case grid is changed
                                        RaiseEvent CourtAppearanceChanged(courtcase.CaseEvents.GetByEventID(ce.EventID))
                                    End If
                                End If

                            Next
                            ' Redraws every row with this PartyID, so the same person listed under
                            ' other cases shows the new state.
                            For Each r As C1.Win.C1FlexGrid.Row In fgCourtAppearance.Rows
                                If CIntFromObj(r.Item(fgCol.PartyID)) = cp.PartyID Then
                                    RefreshRow(r.Index)
                                End If
                            Next
                        Case cCaseParty.CasePartyTypeClassification.DefendantAttorney
                            If Not editTime Then
                                ce.DefAttyPresent = CBoolFromObj(row.Item(fgCol.Present))
                            Else
                                ce.DefAttyPresent = ce.DefAttyPresentDate > Date.MinValue
                            End If
                            If ce.DefAttyPresent Then
                                If Not editTime Then
                                    ce.DefAttyPresentDate = If(ce.DefAttyPresentDate = Date.MinValue, CourtGlobals.Globals.Database.GetCurrentDateTime(), ce.DefAttyPresentDate)
                                End If
                            Else
                                ce.DefAttyPresentDate = Date.MinValue
                            End If
                            ' If the defendant attornery's present flag is changed make the same changed to  all cases where
                            'they are the defendatnt attorney and that have the same case event

                            For Each courtcase In AllCases
                                If courtcase.DefendantAttorneyID = cp.PartyID AndAlso courtcase.CaseEvents.GetByEventID(ce.EventID) IsNot Nothing Then
                                    courtcase.CaseEvents.GetByEventID(ce.EventID).DefAttyPresent = ce.DefAttyPresent
                                    If Not (courtcase.CaseEvents.GetByEventID(ce.EventID).DefAttyPresent AndAlso courtcase.CaseEvents.GetByEventID(ce.EventID).DefAttyPresentDate <> Date.MinValue) OrElse editTime Then
                                        courtcase.CaseEvents.GetByEventID(ce.EventID).DefAttyPresentDate = ce.DefAttyPresentDate
                                        courtcase.CaseEvents.GetByEventID(ce.EventID).Save()
                                        ' fire the event to update the case appearnace grids when the defendant's case grid is changed
                                        RaiseEvent CourtAppearanceChanged(courtcase.CaseEvents.GetByEventID(ce.EventID))
                                    End If
                                End If
                            Next
                            ' Redraws every row with this PartyID so the same attorney listed
                            ' under other cases shows the new state.
                            For Each r As C1.Win.C1FlexGrid.Row In fgCourtAppearance.Rows
                                If CIntFromObj(r.Item(fgCol.PartyID)) = cp.PartyID Then
                                    RefreshRow(r.Index)
                                End If
                            Next
                        Case cCaseParty.CasePartyTypeClassification.PlaintiffAttorney
                            If Not editTime Then
                                ce.PltfAttyPresent = CBoolFromObj(row.Item(fgCol.Present))
                            Else
                                ce.PltfAttyPresent = ce.PltfAttyPresentDate > Date.MinValue
                            End If
                            If ce.PltfAttyPresent Then
                                If Not editTime Then
                                    ce.PltfAttyPresentDate = If(ce.PltfAttyPresentDate = Date.MinValue, CourtGlobals.Globals.Database.GetCurrentDateTime(), ce.PltfAttyPresentDate)
                                End If
                            Else
                                ce.PltfAttyPresentDate = Date.MinValue
                            End If
                            ' If the plaintiff attornery's present flag is changed make the same changed to  all cases where
                            'they are the plaintiff attorney and that have the same case event
                            For Each courtcase In AllCases
                                If courtcase.PlaintiffAttorneyID = cp.PartyID AndAlso courtcase.CaseEvents.GetByEventID(ce.EventID) IsNot Nothing Then
                                    courtcase.CaseEvents.GetByEventID(ce.EventID).PltfAttyPresent = ce.PltfAttyPresent
                                    If Not (courtcase.CaseEvents.GetByEventID(ce.EventID).PltfAttyPresent AndAlso courtcase.CaseEvents.GetByEventID(ce.EventID).PltfAttyPresentDate <> Date.MinValue) OrElse editTime Then
                                        courtcase.CaseEvents.GetByEventID(ce.EventID).PltfAttyPresentDate = ce.PltfAttyPresentDate
                                        courtcase.CaseEvents.GetByEventID(ce.EventID).Save()
                                        ' fire the event to update the case appearnace grids when the defendant's case grid is changed
                                        RaiseEvent CourtAppearanceChanged(courtcase.CaseEvents.GetByEventID(ce.EventID))
                                    End If
                                End If
                            Next
                            ' Redraws every row with this PartyID so the same attorney listed
                            ' under other cases shows the new state.
                            For Each r As C1.Win.C1FlexGrid.Row In fgCourtAppearance.Rows
                                If CIntFromObj(r.Item(fgCol.PartyID)) = cp.PartyID Then
                                    RefreshRow(r.Index)
                                End If
                            Next
                    End Select
                    ' The edited row's own event is saved and redrawn last. The event is raised
                    ' for it even when no matching case was found above.
                    ce.Save()
					RefreshRow(row.Index)

					RaiseEvent CourtAppearanceChanged(ce)
                  End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the time editor for the row's case event. On OK, AfterEdit is replayed in time mode
    ''' for each role whose time changed, so flags follow the new dates and spread to other cases.
    ''' The appearance summary is then saved once if any role changed.
    ''' </summary>
    Private Sub EditPresentTime(ByVal row As Integer)
        If _editingTime Then Exit Sub
        Dim e As cCaseEvent = Nothing
        Dim p As cCaseParty = Nothing
        Try
            _editingTime = True
            e = TryCast(fgCourtAppearance.Rows(row).Item(fgCol.CaseEvent), cCaseEvent)
            p = TryCast(fgCourtAppearance.Rows(row).UserData, cCaseParty)
            Using frm As New frmEditPresentTimes(e)

                If frm.ShowDialog = DialogResult.OK Then
                    If frm.Def_Changed Then AfterEdit(FindRow("DefendantPresentDate", e), fgCol.Present, True)
                    If frm.DefAtty_Changed Then AfterEdit(FindRow("DefAttyPresentDate", e), fgCol.Present, True)
                    If frm.PltfAtty_Changed Then AfterEdit(FindRow("PltfAttyPresentDate", e), fgCol.Present, True)
                    If frm.Def_Changed OrElse frm.DefAtty_Changed OrElse frm.PltfAtty_Changed Then SaveCourtAppearance()
                End If
            End Using
        Finally
            _editingTime = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first row whose case event ID equals the given event's ID and whose party
    ''' classification matches the key, or Nothing if there is none. It depends on RefreshRow having
    ''' classified the parties first.
    ''' </summary>
    Private Function FindRow(ByVal type As String, ByVal caseevent As cCaseEvent) As C1.Win.C1FlexGrid.Row
        Dim p As cCaseParty = Nothing
        Dim e As cCaseEvent = Nothing
        For Each row As C1.Win.C1FlexGrid.Row In fgCourtAppearance.Rows
            p = TryCast(row.UserData, cCaseParty)
            e = TryCast(row.Item(fgCol.CaseEvent), cCaseEvent)
            If p IsNot Nothing AndAlso e IsNot Nothing AndAlso e.CaseEventID = caseevent.ID Then
                Select Case type
                    Case "DefendantPresentDate"
                        If p.MemoryCasePartyTypeClassification = cCaseParty.CasePartyTypeClassification.DefendantPartyType Then Return row
                    Case "DefAttyPresentDate"
                        If p.MemoryCasePartyTypeClassification = cCaseParty.CasePartyTypeClassification.DefendantAttorney Then Return row
                    Case "PltfAttyPresentDate"
                        If p.MemoryCasePartyTypeClassification = cCaseParty.CasePartyTypeClassification.PlaintiffAttorney Then Return row
                End Select
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' A double-click opens the time editor only in the check-in column. Header rows and clicks
    ''' outside the rows are ignored.
    ''' </summary>
    Private Sub fgCourtAppearance_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgCourtAppearance.MouseDoubleClick
        Dim xy As C1.Win.C1FlexGrid.HitTestInfo = fgCourtAppearance.HitTest(New Point(e.X, e.Y))
        If IndexOutOfRange(xy.Row) Then Exit Sub
        If xy.Column = fgCol.Checkin Then
            EditPresentTime(xy.Row)
        End If
    End Sub

    ''' <summary>
    ''' A click in the tick column toggles the Present cell and restyles it at once. The restyle is
    ''' what shows the tick on lookup rows, which RefreshRow never draws. AfterEdit then writes the
    ''' change to the case event, and the summary is saved; for a lookup row, AfterEdit does
    ''' nothing, and only its code enters the summary.
    ''' </summary>
    Private Sub fgCourtAppearance_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles fgCourtAppearance.MouseUp
        Dim xy As C1.Win.C1FlexGrid.HitTestInfo = fgCourtAppearance.HitTest(New Point(e.X, e.Y))
        If IndexOutOfRange(xy.Row) Then Exit Sub
        If xy.Column = fgCol.CheckMark Then
            Dim r As C1.Win.C1FlexGrid.Row = fgCourtAppearance.Rows(xy.Row)
            r.Item(fgCol.Present) = Not CBoolFromObj(r.Item(fgCol.Present))
            If CBoolFromObj(r.Item("Present")) Then
                fgCourtAppearance.SetCellStyle(r.Index, fgCol.CheckMark, "Checked")
            Else
                fgCourtAppearance.SetCellStyle(r.Index, fgCol.CheckMark, "NotChecked")
            End If
            AfterEdit(r, fgCol.Present)
            RefreshRow(r.Index)
            SaveCourtAppearance()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Both lists are the caller's own instances, so clearing them here empties them for the caller
    ''' too. Assigning Nothing through Cases runs SetupDisplay, which depends on BugOff returning
    ''' early once the grid is disposed.
    ''' </summary>
    Private Sub ucCourtAppearance_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
		If Cases IsNot Nothing Then
			Cases.Clear()
			Cases = Nothing
		End If

		If AllCases IsNot Nothing Then
			AllCases.Clear()
			AllCases = Nothing
		End If
	End Sub
End Class
