' Drives the case-list grid (fgList) on the case information form: filling check-in and presence
' columns from a case event, reacting to selection changes, looking up or clearing attorneys from
' the keyboard, and selecting all or inverted rows. When the selection changes, the handler may
' first move the current row onto a visible row based on the last navigation button. It then
' pushes the selected case event IDs into CourtDocketManager, refreshes the event header and runs
' the alert/flasher updates in that order. _LoadingList suppresses this handler during bulk
' selection, and _skipFlasherTillLater and _flasherTurnedOn are reset after every selection
' change. Attorney edits are saved to the case and case party objects at once.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Controls
Imports FENRIZA.Core
Imports FENRIZA.Court.Business
Imports FENRIZA.Enums
Imports FENRIZALib
Imports FENRIZA.Utilities
Imports FENRIZA.Windows
Imports FENRIZA.Biz
Imports FENRIZA.Comm.Windows
Imports CourtGlobal = FENRIZA.Court.Windows.CourtGlobal
Imports BusinessGlobal = FENRIZA.Court.Business.BusinessGlobal
Imports CommGlobal = FENRIZA.Comm.Business.CommGlobal
Imports GalsaLix
Imports System.Linq
Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports BMDTOs
Imports CourtConstants
Imports System.Data.SqlClient

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Privates"

#End Region

#Region "Controls"
#End Region

#Region "Grid Checkin Related"

    ''' <summary>
    ''' Finds the grid column whose own name, or the name MappedFieldName returns for it, equals
    ''' "checkin" ignoring case. It runs CourtDocketManager.CheckInFunction as a scalar query for
    ''' this event and writes the result into the given row. Nothing happens when the function text
    ''' is empty or no such column exists.
    ''' </summary>
    Private Sub SetCheckinField(ByVal ce As cCaseEvent, ByVal Row As Integer)
        If ce IsNot Nothing AndAlso CourtDocketManager IsNot Nothing AndAlso Not Me.fgList.IsDisposed AndAlso Not Me.fgList.Disposing Then
            Dim CheckinFunction As String = CourtDocketManager.CheckInFunction
            If CheckinFunction.Length > 0 Then
                Dim checkinColName As String = String.Empty
                For i As Integer = 0 To Me.fgList.Cols.Count - 1
                    ' Matching on the mapped name as well lets a column with a different display
                    ' name still be found; the first match wins.
                    If String.Compare(Me.fgList.Cols(i).Name, "checkin", True) = 0 OrElse _
                       String.Compare(CourtDocketManager.MappedFieldName(Me.fgList.Cols(i).Name), "checkin", True) = 0 Then
                        checkinColName = Me.fgList.Cols(i).Name
                        Exit For
                    End If
                Next
                If checkinColName.Length > 0 Then ' grid has checkin column
                    ' The event ID is substituted textually, so the function text must contain the
                    ' literal @CaseEventID placeholder or the query runs unchanged.
                    CheckinFunction = CheckinFunction.Replace("@CaseEventID", ce.ID.ToString)
                    Dim checkinTime As Date = CDateFromObj(CourtGlobal.Database.ExecuteScalar(CheckinFunction))
                    ' The row range check comes after the query, so the query still runs for a row
                    ' outside the data rows; only the write is skipped.
                    If Row < Me.fgList.Rows.Count AndAlso Row >= Me.fgList.Rows.Fixed Then
                        ' A default Date (the result when no check-in exists or the scalar
                        ' converts to nothing) is shown as an empty cell rather than as that date.
                        If checkinTime = New Date() Then
                            Me.fgList.Rows(Row).Item(checkinColName) = Nothing
                        Else
                            Me.fgList.Rows(Row).Item(checkinColName) = checkinTime
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the Present, DefAttyPresent and PltfAttyPresent values of the case event into
    ''' whichever grid columns match them by name or mapped name. The values go into the grid's
    ''' current row, not a row passed in.
    ''' </summary>
    Private Sub SetPresentFields(ByVal ce As cCaseEvent)
        If ce IsNot Nothing AndAlso CourtDocketManager IsNot Nothing AndAlso Not Me.fgList.IsDisposed AndAlso Not Me.fgList.Disposing Then
            Dim CheckinFunction As String = CourtDocketManager.CheckInFunction

            Dim presentFlgs() As String = New String() {"Present", "DefAttyPresent", "PltfAttyPresent"}
            Dim checkinColName As String = String.Empty
            For col As Integer = 0 To Me.fgList.Cols.Count - 1
                For Each flgName As String In presentFlgs
                    checkinColName = ""
                    If String.Compare(Me.fgList.Cols(col).Name, flgName, True) = 0 OrElse _
                       String.Compare(CourtDocketManager.MappedFieldName(Me.fgList.Cols(col).Name), flgName, True) = 0 Then
                        checkinColName = Me.fgList.Cols(col).Name
                        Me.fgList.Rows(Me.fgList.Row).Item(checkinColName) = ce.FieldByName(flgName)
                        ' Leaves only the inner loop, so one column receives at most one flag and
                        ' the outer scan continues with the next column.
                        Exit For
                    End If
                Next
            Next
            ' Empties and drops the flag array; any exception raised here is ignored.
            Try
                Array.Resize(presentFlgs, 0)
                presentFlgs = Nothing
            Catch
            End Try
        End If
    End Sub
#End Region

#Region "Grid related: event handlers"

    ''' <summary>
    ''' Replaces the attorney under the case party of the given type, only for a case already saved
    ''' (ID &gt; 0). If attorneys exist, the first one is deactivated with the database time when it
    ''' differs from newAttorneyID. Then an existing attorney record for the new ID is reactivated,
    ''' or a new one is created. Either way it is made primary and its display name goes into the
    ''' grid cell; a new ID of 0 just blanks the cell. With no attorneys yet, a nonzero ID creates a
    ''' new "ATT" case party.
    ''' </summary>
    Private Sub UpdateCasePartyAttorney(ByVal rowIndex As Integer, ByVal colName As String, ByVal casePartyType As String, ByVal newAttorneyID As Integer)
        Dim casep As cCaseParty = Nothing
        If _case IsNot Nothing Then casep = _case.CaseParties.GetByCasePartyType(casePartyType)
        Dim attorneyCP As cCaseParty = Nothing
        ' The whole update is skipped when the new ID equals the case party's own PartyID.
        If casep IsNot Nothing AndAlso newAttorneyID <> casep.PartyID Then
            If _case IsNot Nothing AndAlso _case.ID > 0 Then
                If casep.Attorneys.Count > 0 Then
                    attorneyCP = CType(casep.Attorneys.Item(0), cCaseParty)
                    If attorneyCP.PartyID <> newAttorneyID Then
                        attorneyCP.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime()
                        attorneyCP.Save()
                        If newAttorneyID <> 0 Then
                            Dim newCP As cCaseParty
                            newCP = casep.GetAttorneyByPartyID(newAttorneyID)
                            If newCP Is Nothing Then
                                newCP = CType(Me.CaseObject.CaseParties, cCaseParties).CreateNew()
                                newCP.ParentCasePartyID = attorneyCP.ParentCasePartyID
                                ' New attorneys are appended after existing ones, e.g. two current
                                ' attorneys give sequence 3.
                                newCP.PartySequence = casep.Attorneys.Count + 1
                                newCP.PartyID = newAttorneyID
                                newCP.CasePartyType = attorneyCP.CasePartyType
                                newCP.CasePartySubType = attorneyCP.CasePartySubType
                                newCP.CaseID = _case.CaseID
                                newCP.Save()
                                ' This becomes primary attorney
                                casep.MakeAttorneyPrimaryAttorney(newCP)

                                attorneyCP = newCP
                            Else
                                ' Clearing DeactivateDate revives an attorney previously removed
                                ' from this party instead of creating a duplicate record.
                                newCP.DeactivateDate = Nothing

                                ' This becomes primary attorney
                                casep.MakeAttorneyPrimaryAttorney(newCP)

                                attorneyCP = newCP
                                attorneyCP.Save()
                            End If
                            Me.fgList.Rows(rowIndex).Item(colName) = _
                                cParty.PartyAttorneys.GetByID(newAttorneyID).DisplayName
                        Else
                            Me.fgList.Rows(rowIndex).Item(colName) = ""
                        End If
                    End If
                ElseIf newAttorneyID <> 0 Then
                    ' In this branch the new attorney is linked by ParentCasePartyID and the grid
                    ' cell is left as it is.
                    attorneyCP = _case.CaseParties.CreateNew("ATT")
                    attorneyCP.PartyID = newAttorneyID
                    attorneyCP.ParentCasePartyID = casep.CasePartyID
                    attorneyCP.Save()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Bound to AfterSelChange, so it runs for each selection change, not only row changes.
    ''' </summary>
    Private Sub fgList_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgList.AfterSelChange
        ' ListSelection sets _LoadingList while it selects rows in bulk, so per-row processing is
        ' skipped until it finishes.
        If _LoadingList Then
            Return
        End If
        _skipFlasherTillLater = True
        Try
            Dim rowIndex As Integer = e.NewRange.r1
            ' After a navigation button, a hidden target row is replaced by the visible row
            ' NavigateByRow moved to.
            If LastButtonClicked.Length > 0 Then
                NavigateByRow(LastButtonClicked)
                If Not Me.fgList.Rows(rowIndex).IsVisible Then rowIndex = Me.fgList.Row
            End If
            ' Row data and selected IDs are updated before the flasher logic, so the alerts
            ' reflect the newly selected case.
            fgList_RowChange(rowIndex)
            fgList_RowColChange(Me, EventArgs.Empty)
            ExecuteFlasherLogic()
        Finally
            ' Runs even if an exception occurs, so a flash request from this change never carries
            ' over to the next one.
            _skipFlasherTillLater = False
            _flasherTurnedOn = False
        End Try
    End Sub

    ''' <summary>
    ''' Re-evaluates the sealed, disposition, active-process, confidentiality and
    ''' juvenile/security/redaction indicators for the current case. The flash timer starts only if
    ''' _flasherTurnedOn is true after these calls.
    ''' </summary>
    Private Sub ExecuteFlasherLogic()
        _skipFlasherTillLater = False
        SetCaseSealedToolbar()
        SetPartyDispositionAlerts()
        SetV_pnl_utbActiveProcess_utbConfidentialAddress(_ActiveProcess)
        SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(_bJuvenile Or _redactionneeded Or _casesecurity)
        SetOtherActiveProcessCases(CaseObject)
        If _flasherTurnedOn Then
            Me.FlashTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the current row is hidden. First and Last scan from the data-row ends; Next
    ''' and Previous scan outward from the current row. For example, with one fixed row and the
    ''' current row 3 hidden, Next tests rows 4, 5 and so on and stops at the first visible one.
    ''' Unknown button names do nothing.
    ''' </summary>
    Private Sub NavigateByRow(ByVal btnName As String)

        Select Case btnName
            Case "bnList2MoveFirstItem"
                If Not Me.fgList.Rows(Me.fgList.Row).IsVisible AndAlso Me.fgList.Rows.Count > Me.fgList.Rows.Fixed Then
                    For i As Integer = Me.fgList.Rows.Fixed To Me.fgList.Rows.Count - 1
                        If Me.fgList.Rows(i).IsVisible Then
                            Me.fgList.Row = i
                            Exit For
                        End If
                    Next
                End If
            Case "bnList2MoveLastItem"
                If Not Me.fgList.Rows(Me.fgList.Row).IsVisible Then
                    For i As Integer = Me.fgList.Rows.Count - 1 To Me.fgList.Rows.Fixed Step -1
                        If Me.fgList.Rows(i).IsVisible Then
                            Me.fgList.Row = i
                            Exit For
                        End If
                    Next
                End If
            Case "bnList2MoveNextItem"
                If Not Me.fgList.Rows(Me.fgList.Row).IsVisible AndAlso Me.fgList.Row < Me.fgList.Rows.Count - 1 Then
                    For i As Integer = Me.fgList.Row + 1 To Me.fgList.Rows.Count - 1
                        If Me.fgList.Rows(i).IsVisible Then
                            Me.fgList.Row = i
                            Exit For
                        End If
                    Next
                End If
            Case "bnList2MovePreviousItem"
                If Not Me.fgList.Rows(Me.fgList.Row).IsVisible AndAlso Me.fgList.Row > Me.fgList.Rows.Fixed Then
                    For i As Integer = Me.fgList.Row - 1 To Me.fgList.Rows.Fixed Step -1
                        If Me.fgList.Rows(i).IsVisible Then
                            Me.fgList.Row = i
                            Exit For
                        End If
                    Next
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Only works in CourtDocket mode. It refreshes the CourtResult choices and records the
    ''' selected event and selected event IDs in CourtDocketManager. It also updates the judge,
    ''' date, event type and clerk header controls.
    ''' </summary>
    Public Sub fgList_RowChange(rowIndex As Integer)
        If Me.fgList.IsDisposed OrElse Me.fgList.Disposing OrElse OpenMode <> eOpenMode.CourtDocket Then
            Exit Sub
        End If

        Dim objCase As cCase

        ' The CourtResult combo list is rebuilt only when the row's court type differs from the
        ' cached _currentCourtTypeComboCourtTypeID, so consecutive cases of one court type reuse
        ' the list.
        If Me.fgList.Cols.Contains("CourtResult") AndAlso Me.fgList.Row >= Me.fgList.Rows.Fixed Then
            ' mCurrentListCases is keyed by the CaseID as a string.
            objCase = TryCast(mCurrentListCases(CIntFromObj(Me.fgList.Rows(Me.fgList.Row).Item("CaseID")).ToString), cCase)
            If objCase IsNot Nothing Then
                If objCase.CourtTypeID <> _currentCourtTypeComboCourtTypeID AndAlso objCase.CourtType IsNot Nothing Then
                    Me.fgList.Cols("CourtResult").ComboList = GetComboList(objCase)
                    _currentCourtTypeComboCourtTypeID = objCase.CourtTypeID
                End If
            End If
            objCase = Nothing
        End If

        If Me.fgList.Row >= 0 Then
            ' Any failure reading CaseEventID from the row falls back to 0, meaning no selected
            ' event.
            Try
                CourtDocketManager.SelectedCaseEventID = CIntFromObj(Me.fgList.Rows(rowIndex)("CaseEventID"))
            Catch ex As Exception
                CourtDocketManager.SelectedCaseEventID = 0
            End Try
        Else
            CourtDocketManager.SelectedCaseEventID = 0
        End If

        'if the grid has a ceid column, make sure we have selected ceids for every selected row
        If Me.fgList.Cols.Contains("CaseEventID") Then
            ' The selected ID list is rebuilt from scratch from every selected row; repeated IDs
            ' are added once.
            CourtDocketManager.SelectedCaseEventsIDs.Clear()
            Dim caseeventID As Integer = 0
            For Each r As Row In Me.fgList.Rows
                caseeventID = CIntFromObj(r("CaseEventID"))
                If r.Selected AndAlso Not CourtDocketManager.SelectedCaseEventsIDs.Contains(caseeventID) Then
                    CourtDocketManager.SelectedCaseEventsIDs.Add(caseeventID)
                End If
            Next
        End If

        ' With no selected event the header controls keep their previous text.
        If CourtDocketManager.SelectedEvent IsNot Nothing Then
            lblJudgeName.Text = String.Format("  Judge: {0}", _
                                              CourtDocketManager.SelectedEvent.JudgeName)
            btnJudge.Text = String.Format("  Judge: {0}", _
                                          CourtDocketManager.SelectedEvent.JudgeName)
            lblEventDate.Text = String.Format("Date: {0} {1}", _
                                              CourtDocketManager.SelectedEvent.StartDateTime.ToShortDateString, _
                                              CourtDocketManager.SelectedEvent.StartDateTime.ToShortTimeString)
            lblEventType.Text = String.Format("Event Type: {0}", _
                                              CourtDocketManager.SelectedEvent.EventType.EventTypeCode)
            btnPrimaryClerk.Text = CourtDocketManager.SelectedEvent.PrimaryClerkDisplayName
            btnSecondaryClerk.Text = CourtDocketManager.SelectedEvent.SecondaryClerkDisplayName
            ' Clerk buttons are disabled while the form is read-only.
            btnPrimaryClerk.Enabled = CourtDocketManager.SelectedEvent IsNot Nothing AndAlso Not Me.ReadOnly
            btnSecondaryClerk.Enabled = CourtDocketManager.SelectedEvent IsNot Nothing AndAlso Not Me.ReadOnly

        End If
    End Sub

    Private Sub fgList_AfterSort(sender As System.Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgList.AfterSort

        ' Reset the row numbers after the user sorts the grid
        SetRowNumbering()

    End Sub

    Private Sub fgList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgList.KeyDown
        If Me.fgList.IsDisposed OrElse Me.fgList.Disposing Then
            Exit Sub
        End If

        'handle lookup key on fgList
        If e.KeyCode = CourtGlobal.Globals.CommandMaps.DoLookup Then
            e.Handled = True
            ' The lookup applies only to columns whose caption, not name, is ProsecutingAttorney
            ' or DefendingAttorney.
            Dim colCaption As String = Me.fgList.Cols(Me.fgList.Col).Caption
            Dim caseParty As cCaseParty
            If Me.fgList.Row >= Me.fgList.Rows.Fixed AndAlso _
               (colCaption = "ProsecutingAttorney" OrElse _
                colCaption = "DefendingAttorney") Then
                Using searchPartyWindow As New frmSearchParty("", "ATT")
                    If searchPartyWindow.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        ' If the current row's CaseID is not in the loaded case list, the lookup
                        ' result is discarded.
                        Dim currentCase As cCase = CType(mCurrentListCases(CIntFromObj(Me.fgList.Rows(Me.fgList.Row)("CaseID")).ToString), cCase)
                        If currentCase Is Nothing Then Exit Sub
                        caseParty = Nothing
                        Select Case colCaption
                            Case "ProsecutingAttorney"
                                ' The existing "ATT" case party for the current plaintiff attorney
                                ' is repointed to the chosen party instead of adding a new one.
                                caseParty = currentCase.CaseParties.GetByPartyIDCasePartyType(currentCase.PlaintiffAttorneyID, "ATT")
                                If caseParty IsNot Nothing Then
                                    caseParty.PartyID = searchPartyWindow.Party.PartyID
                                    caseParty.Save()
                                End If
                                currentCase.PlaintiffAttorneyID = searchPartyWindow.Party.PartyID
                                currentCase.Save()
                                ' The chosen attorney is applied to the case of every selected
                                ' row, and those cells show the party code.
                                For Each selectedRow As Row In Me.fgList.Rows.Selected
                                    Dim courtCase As cCase = TryCast(mCurrentListCases(CIntFromObj(selectedRow.Item("CaseID")).ToString), cCase)
                                    ' Check if we have a court case before trying to update it.
                                    If courtCase IsNot Nothing Then
                                        courtCase.PlaintiffAttorneyID = searchPartyWindow.Party.PartyID
                                        courtCase.Save()
                                        selectedRow("ProsecutingAttorney") = searchPartyWindow.Party.PartyCode
                                    End If
                                Next
                                ' Clear caseParty so the attorney is not deleted from the
                                ' case on subsequent edits of other case fields and saves
                                caseParty = Nothing

                            Case "DefendingAttorney"
                                ' Same as the prosecuting branch, but for the defendant attorney
                                ' ID.
                                caseParty = currentCase.CaseParties.GetByPartyIDCasePartyType(currentCase.DefendantAttorneyID, "ATT")
                                If caseParty IsNot Nothing Then
                                    caseParty.PartyID = searchPartyWindow.Party.PartyID
                                    caseParty.Save()
                                End If
                                currentCase.DefendantAttorneyID = searchPartyWindow.Party.PartyID
                                currentCase.Save()
                                For Each selectedRow As Row In Me.fgList.Rows.Selected
                                    Dim courtCase As cCase = TryCast(mCurrentListCases(CIntFromObj(selectedRow.Item("CaseID")).ToString), cCase)
                                    ' Check if we have a court case before trying to update it.
                                    If courtCase IsNot Nothing Then
                                        courtCase.DefendantAttorneyID = searchPartyWindow.Party.PartyID
                                        ' Saving updates the case's defending attorney so that
                                        ' subsequent saves of other case fields won't wipe it out
                                        courtCase.Save()
                                        selectedRow("DefendingAttorney") = searchPartyWindow.Party.PartyCode
                                    End If
                                Next
                                ' Clear caseParty so the attorney is not deleted from the
                                ' case on subsequent edits of other case fields and saves
                                caseParty = Nothing

                        End Select 'colCaption

                        ' The current cell then shows the display name, overwriting the party code
                        ' written in the loop above.
                        Me.fgList.Rows(Me.fgList.Row)(Me.fgList.Col) = searchPartyWindow.Party.DisplayName

                        currentCase = Nothing

                    End If
                End Using 'frmSearchParty

            End If
        ElseIf e.KeyCode = Keys.Delete AndAlso OpenMode = eOpenMode.CourtDocket AndAlso _
                Me.fgList.Cols(Me.fgList.Col).Name.ToLower.IndexOf("attorney") > -1 Then
            ' Delete works on any column whose name contains "attorney", and the cell is cleared
            ' even with no current case. Only the defending and prosecuting columns reset a stored
            ' attorney ID.
            Me.fgList.Rows(Me.fgList.Row)(Me.fgList.Col) = String.Empty
            ' Gives an empty string when _case is Nothing, so neither branch dereferences it.
            Select Case If(_case IsNot Nothing, Me.fgList.Cols(Me.fgList.Col).Name.ToLower, String.Empty)
                Case "defendingattorney"
                    _case.DefendantAttorneyID = 0
                Case "prosecutingattorney"
                    _case.PlaintiffAttorneyID = 0
            End Select

            ' Only cases that already have a CaseID are saved; unsaved cases just keep the cleared
            ' ID.
            If _case IsNot Nothing AndAlso _case.CaseID > 0 Then
                'If subsequent attorneys are not null or properly assigned exceptions will result
                _case.Save()
            End If
        ElseIf e.KeyCode = Keys.A AndAlso e.Control Then
            ' Ctrl+A selects every data row.
            ListSelection()
        ElseIf e.KeyCode = Keys.ShiftKey Then
            ' _shiftClick is only set here; this handler never resets it.
            _shiftClick = True
        End If
    End Sub

    ''' <summary>
    ''' Selects every row after the first, or with inverse flips each such row's selection. It then
    ''' calls SelectInCourtCases once for the final selection.
    ''' </summary>
    Private Sub ListSelection(Optional ByVal inverse As Boolean = False)
        If Me.fgList.Rows.Count > 0 Then
            If inverse Then
                Dim mySelection As New List(Of KeyValuePair(Of Integer, Boolean))
                For i As Integer = 1 To Me.fgList.Rows.Count - 1
                    mySelection.Add(New KeyValuePair(Of Integer, Boolean)(Me.fgList.Rows(i).Index, Not Me.fgList.Rows(i).Selected))
                Next
                ' The current row moves to the first row that will end up selected. If none will,
                ' FirstOrDefault returns a default pair and the row becomes 0.
                Me.fgList.Row = mySelection.FirstOrDefault(Function(pair) pair.Value).Key
                ' _LoadingList keeps the selection handler from running for each row changed in
                ' the loop.
                Me._LoadingList = True
                For Each pair In mySelection
                    Me.fgList.Rows(pair.Key).Selected = pair.Value
                Next
                Me._LoadingList = False
            Else
                Me._LoadingList = True
                For Each listRow As Row In Me.fgList.Rows
                    ' Row index 0 is excluded from select-all.
                    If listRow.Index > 0 Then
                        listRow.Selected = True
                    End If
                Next
                Me._LoadingList = False
            End If
            SelectInCourtCases()
        End If

    End Sub

#End Region

End Class
