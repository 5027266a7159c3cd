' Writes a committed cell edit in the case list grid back to the business objects behind the row
' and saves them. In list mode it handles only a case task's Complete checkbox. In court docket
' mode it maps the column to a field name. For that field it updates the case event, case charge
' or case, either for the edited row or for every selected visible row, and then saves. Rows are
' resolved to cases through mCurrentListCases, keyed by the case ID as a string. The flags set on
' entry are cleared in the closing Finally, so every early exit still restores them.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business.LawAccess
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports DradaNo.Calendar.ScheduleManager

Partial Public Class frmCaseInformation
    Inherits FENRIZAForm


    ''' <summary>
    ''' Runs after the grid commits an edit; e.Row and e.Col identify the edited cell, and its new
    ''' value is read back from the grid rather than from the event arguments.
    ''' </summary>
    Private Sub fgList_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgList.AfterEdit
        ' A grid that is being torn down can still raise AfterEdit, so both disposal states are
        ' checked before touching rows or columns.
        If fgList.IsDisposed Then Exit Sub
        If fgList.Disposing Then Exit Sub
        ' Every Exit Sub below still passes through the Finally at the end, which resets
        ' _disableMultiEditForCourtDocket and, in list view, Globals.InCourtPrinting.
        Try
            ' Only multi-edit from court information tab
            _disableMultiEditForCourtDocket = True
            If ViewMode = eViewMode.List Then
                ' Do not display previous images
                Globals.InCourtPrinting = True
            End If
            ' Edits in the fixed header rows carry no case data and are ignored; the flags set
            ' just above are still undone by the Finally.
            If e.Row < fgList.Rows.Fixed Then Exit Sub
            ' In list mode only a grid that has the tblCaseTask.Complete column is handled; any
            ' other list edit falls past the court docket check and does nothing.
            If OpenMode = eOpenMode.List Then
                Dim strColName As String = fgList.Cols(e.Col).Name.ToLower
                ' A Complete column without the task ID column cannot be tied to a task, so that
                ' layout is reported as an error instead of being guessed at.
                Dim isCaseTask As Boolean = fgList.Cols.Contains("tblCaseTask.CaseTaskID")
                If fgList.Cols.Contains("tblCaseTask.Complete") Then
                    If Not isCaseTask Then
                        DisplayCourtException("Case Task Error", "Case Task ID Not found.")
                        Exit Sub
                    End If
                    Dim caseTask As cCaseTask
                    ' The row's CaseID is turned into an integer and then into a string key, so
                    ' CaseID 1042 looks up "1042" in mCurrentListCases.
                    Dim c = CIntFromObj(fgList.Rows(e.Row)("CaseID"))
                    Dim ccase As cCase = CType(mCurrentListCases(c.ToString), cCase)
                    Dim caseTaskID As Integer = CIntFromObj(fgList.Rows(e.Row)("tblCaseTask.CaseTaskID"))
                    ' caseTask stays Nothing when the row's case is not loaded; the checks below
                    ' rely on that.
                    If ccase IsNot Nothing Then caseTask = ccase.CaseTasks.Item(caseTaskID)

                    Dim complete As Boolean = CBoolFromObj(fgList.Rows(e.Row)(e.Col))
                    ' The error is shown only when the case is loaded and the row carries a
                    ' positive task ID that the collection could not resolve; every other
                    ' unresolved task exits silently at the next check.
                    If ccase IsNot Nothing AndAlso caseTaskID > 0 AndAlso caseTask Is Nothing Then
                        DisplayCourtException("Case Task Error", "Case Task no longer exists.")
                        Exit Sub
                    End If
                    If caseTask Is Nothing Then Exit Sub
                    ' Just update the task complete field.  If event updates for hearings create activities they need to
                    '       happen on a command not on a simple field change
                    caseTask.Complete = complete
                    ' Only the task is saved, and the Exit Sub below keeps the court docket logic
                    ' from also running for this edit.
                    caseTask.Save()

                    Exit Sub
                End If
            End If
            ' End if columns do not have co name in field prop. sheet for tblCaseEvent should not use datattable.
            If OpenMode = eOpenMode.CourtDocket Then
                ' str is the raw grid column name, used for reading and writing cells; strField is
                ' the mapped business field name, used only to choose the branch below.
                Dim str As String = fgList.Cols(e.Col).Name
                ' With no CourtDocketManager, or when it maps the column to an empty name, the
                ' grid column name itself selects the branch.
                Dim mappedCol As String = If(CourtDocketManager IsNot Nothing, CourtDocketManager.MappedFieldName(fgList.Cols(e.Col).Name), "")
                Dim strField As String = If(mappedCol.Length > 0, mappedCol, str)
                Dim c = CIntFromObj(fgList.Rows(e.Row)("CaseID"))
                Dim ccase As cCase = CType(mCurrentListCases(c.ToString), cCase)
                Dim cEvent As cCaseEvent = Nothing
                If ccase IsNot Nothing AndAlso ccase.CaseEvents IsNot Nothing AndAlso Not fgList.Rows(e.Row) Is Nothing Then
                    Dim eID As Integer = CIntFromObj(fgList.Rows(e.Row)("CaseEventID"))
                    cEvent = ccase.CaseEvents(eID)
                End If
                ' A row whose event is gone gets an error message and the grid is rebound from _dt
                ' and _query, so stale rows are refreshed before leaving.
                If cEvent Is Nothing Then
                    DisplayCourtException("Event Error", "Case Event no longer exists.")
                    BindSource(_dt, _query)
                    Exit Sub
                End If
                ' Matching is on the lower-cased field name, so the mapping's capitalisation does
                ' not matter.
                Select Case strField.ToLower
                    Case "courtresult"
                        ' Set the flag that will cause old images to be ''hidden' as ncessary. Also clear all ' print variables - for multi-case court result process
                        Globals.PreserveUserEnteredValues = True   ' prevent images being removed
                        _casesHandled = 0                          ' Reset for multi-print
                        _reportsToPrint.Clear()
                        Printing.ClearPrintVariables()                      ' clear print variables on court result so old data isn't there

                        ' The typed result is taken from the edited cell by its raw column name
                        ' and trimmed before it is applied to any row.
                        Dim courtResult As String = fgList.Rows(e.Row)(str).ToString.Trim
                        Dim rowsSelect As New List(Of Row)
                        Dim multipleRows As Boolean = False
                        Dim cnt As Integer = 0
                        ' Collects the selected, visible rows with an index above 0; for example,
                        ' selecting rows 3 and 5 gives cnt 2 and switches to the multi-row path.
                        For Each row As Row In fgList.Rows
                            If row.Selected AndAlso row.Index > 0 AndAlso row.IsVisible Then
                                rowsSelect.Add(row)
                                cnt = cnt + 1
                                If cnt > 1 Then
                                    multipleRows = True
                                End If
                            End If
                        Next

                        ' Case info has to be changed for each row having an address to avoid a conflict exception which would only allow one change
                        Try
                            ' _calendarEventFormCanceled is read in the continued loop to decide
                            ' whether each row keeps the result; it is reset here and again in
                            ' that loop's Finally.
                            _calendarEventFormCanceled = False
                            'If the court result is continued or continued NTA and multiple rows are selected then call the multiedit functionality
                            'which uses a special screen which remembers the court result, continuance date and ncheckin status and
                            'applies it to the next navigated path of the multiple selected rows.
                            If multipleRows Then
                                Try
                                    ' Removing the handler before adding it keeps exactly one
                                    ' subscription, even if an earlier edit left one attached; the
                                    ' Finally at the end of this block removes it again.
                                    RemoveHandler InCourt.OnCalendarFormCanceled, AddressOf NextCalendarEventFormCanceled
                                    AddHandler InCourt.OnCalendarFormCanceled, AddressOf NextCalendarEventFormCanceled
                                    ' CONTINUED and CONTINUED NTA go through the path that honours
                                    ' a cancelled calendar form; every other result is applied
                                    ' only where the row's court type lists it.
                                    Select Case courtResult.ToUpper
                                        Case "CONTINUED", "CONTINUED NTA"
                                            Application.UseWaitCursor = True
                                            Try
                                                For Each row As Row In rowsSelect
                                                    ' Each selected row is resolved to its own case and
                                                    ' event, so the edited row's cEvent is replaced on
                                                    ' every pass.
                                                    ccase = CType(mCurrentListCases((CIntFromObj(row("CaseID"))).ToString), cCase)
                                                    cEvent = ccase.CaseEvents.Item(CIntFromObj(row("CaseEventID")))
                                                    cEvent.CourtResult = courtResult
                                                    ' The clear-then-set pair runs with
                                                    ' SuppressDirtyButAllowFieldChangedCollectionToBeModified
                                                    ' raised, and the Finally lowers the flag even when
                                                    ' a setter throws.
                                                    Try
                                                        cEvent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                                                        cEvent.CourtResult = ""
                                                        cEvent.CourtResult = courtResult
                                                    Finally
                                                        cEvent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                                                    End Try
                                                    ' Nothing in this loop resets the flag, so once it
                                                    ' becomes True, that row and every later row in the
                                                    ' selection get their result cleared before saving,
                                                    ' and their cells are left unchanged.
                                                    If _calendarEventFormCanceled = False Then
                                                        row(str) = courtResult
                                                    Else
                                                        cEvent.CourtResult = ""
                                                    End If
                                                    cEvent.Save()
                                                Next
                                            Finally
                                                _calendarEventFormCanceled = False
                                                Application.UseWaitCursor = False
                                                ' After the batch, documents are redisplayed as
                                                ' finalized and the chosen events are disposed and
                                                ' cleared; this also runs when a row fails partway.
                                                DisplayDocuments(enumFinalizeStatus.eFinalized, False)
                                                _previousSelectedEvent = Nothing
                                                'Release events in collection
                                                For i As Integer = 0 To _chosenEvents.Count - 1
                                                    _chosenEvents.Item(i).Dispose()
                                                Next
                                                _chosenEvents.Clear()
                                            End Try
                                        Case Else
                                            'Anything else should use the 'multiedit all rows approach'
                                            Try
                                                For Each row As Row In rowsSelect
                                                    ccase = CType(mCurrentListCases((CIntFromObj(row("CaseID"))).ToString), cCase)
                                                    ' A row whose court type does not list the result is
                                                    ' skipped. With results A and B allowed for one
                                                    ' court type and only A for another, entering B
                                                    ' changes only the first kind of row.
                                                    If ccase.CourtType.CourtTypeCourtResults.ContainsCourtResult(courtResult) Then
                                                        cEvent = ccase.CaseEvents.Item(CIntFromObj(row("CaseEventID")))
                                                        cEvent.CourtResult = courtResult
                                                        Try
                                                            cEvent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                                                            cEvent.CourtResult = ""
                                                            cEvent.CourtResult = courtResult
                                                        Finally
                                                            cEvent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                                                        End Try
                                                        ' A blank result resets CourtResultDate to
                                                        ' Date.MinValue; a non-blank result leaves the date
                                                        ' as it was in this path.
                                                        If cEvent.CourtResult.Trim = "" Then cEvent.CourtResultDate = Date.MinValue
                                                        cEvent.Save()
                                                        ' The cell is rewritten only after Save returns, so
                                                        ' a failing save leaves the grid showing the old
                                                        ' value for that row.
                                                        row(str) = courtResult
                                                    End If
                                                Next
                                            Finally
                                                Application.UseWaitCursor = False
                                                DisplayDocuments(enumFinalizeStatus.eFinalized, False)
                                                _previousSelectedEvent = Nothing
                                                'Release events in collection
                                                For i As Integer = 0 To _chosenEvents.Count - 1
                                                    _chosenEvents.Item(i).Dispose()
                                                Next
                                                _chosenEvents.Clear()
                                            End Try
                                    End Select
                                Finally
                                    RemoveHandler InCourt.OnCalendarFormCanceled, AddressOf NextCalendarEventFormCanceled
                                End Try
                            Else 'single line update
                                ' Under either setting, a single-row edit still walks
                                ' fgList.Rows.Selected and stamps the current date on each
                                ' non-blank result. Otherwise only the edited row's event changes.
                                If Globals.Settings.MuniSystem OrElse Globals.Settings.CourtDocketProcessAllCourtResult Then
                                    Try
                                        Application.UseWaitCursor = True
                                        For Each row As Row In fgList.Rows.Selected
                                            ccase = CType(mCurrentListCases((CIntFromObj(row("CaseID"))).ToString), cCase)
                                            cEvent = ccase.CaseEvents.Item(CIntFromObj(row("CaseEventID")))
                                            cEvent.CourtResult = courtResult
                                            Try
                                                cEvent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                                                cEvent.CourtResult = ""
                                                cEvent.CourtResult = courtResult
                                            Finally
                                                cEvent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                                            End Try
                                            If cEvent.CourtResult.Trim = "" Then
                                                cEvent.CourtResultDate = Date.MinValue
                                            Else
                                                ' Only the date part of the database's current time
                                                ' is stored, so a result entered at any hour gets
                                                ' that day's date.
                                                cEvent.CourtResultDate = Database.GetCurrentDateTime.Date
                                            End If
                                            cEvent.Save()
                                            UpdateCell(row.Index, str, courtResult)
                                        Next
                                    Catch ex As Exception
                                        ' Errors in this loop are shown here and are not rethrown,
                                        ' so the outer Catch never sees them; rows processed
                                        ' before the failure stay saved.
                                        ShowError(ex)
                                    Finally
                                        Application.UseWaitCursor = False
                                        DisplayDocuments(enumFinalizeStatus.eFinalized, False)
                                    End Try
                                Else
                                    ' Only the edited row's event is changed. The trimmed result
                                    ' goes into the event, while the grid cell keeps the text as
                                    ' typed.
                                    cEvent.CourtResult = courtResult.Trim
                                    Try
                                        cEvent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                                        cEvent.CourtResult = ""
                                        cEvent.CourtResult = courtResult.Trim
                                    Finally
                                        cEvent.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                                    End Try
                                    If cEvent.CourtResult.Trim = "" Then cEvent.CourtResultDate = Date.MinValue
                                    cEvent.Save()
                                End If
                            End If
                        Finally
                            ' Whatever path ran, chosen events are released and
                            ' PreserveUserEnteredValues is turned back off, which pairs with the
                            ' flag raised at the start of this case.
                            _previousSelectedEvent = Nothing
                            'Release events in collection
                            For i As Integer = 0 To _chosenEvents.Count - 1
                                _chosenEvents.Item(i).Dispose()
                            Next
                            _chosenEvents.Clear()
                            Globals.PreserveUserEnteredValues = False   ' allow images being removed
                        End Try
                    Case "present"
                        ' Convert.ToBoolean turns a null cell into False; a value it cannot
                        ' convert throws, and the outer Catch reports it.
                        Dim present As Boolean = Convert.ToBoolean(fgList.Rows(e.Row)(str))
                        cEvent.Present = present
                        If cEvent.Present Then
                            ' Presence is stamped with the full current date and time from the
                            ' database; unchecking resets the date to Date.MinValue.
                            cEvent.DefendantPresentDate = Database.GetCurrentDateTime()
                        Else
                            cEvent.DefendantPresentDate = Date.MinValue
                        End If
                        cEvent.Save()
                        ' SetCheckinField is given the event after it has been saved, together
                        ' with the edited row index.
                        SetCheckinField(cEvent, e.Row)
                    ' Behaves the same as "present", because both names update Present and
                    ' DefendantPresentDate.
                    Case "defpresent"
                        Dim present As Boolean = Convert.ToBoolean(fgList.Rows(e.Row)(str))
                        cEvent.Present = present
                        If cEvent.Present Then
                            cEvent.DefendantPresentDate = Database.GetCurrentDateTime()
                        Else
                            cEvent.DefendantPresentDate = Date.MinValue
                        End If
                        cEvent.Save()
                        SetCheckinField(cEvent, e.Row)
                    ' Sets the defence attorney's presence flag and time stamp, with the same
                    ' rules as defendant presence.
                    Case "defattypresent"
                        Dim present As Boolean = Convert.ToBoolean(fgList.Rows(e.Row)(str))
                        cEvent.DefAttyPresent = present
                        If cEvent.DefAttyPresent Then
                            cEvent.DefAttyPresentDate = Database.GetCurrentDateTime()
                        Else
                            cEvent.DefAttyPresentDate = Date.MinValue
                        End If
                        cEvent.Save()
                        SetCheckinField(cEvent, e.Row)
                    ' Sets the plaintiff attorney's presence flag and time stamp, with the same
                    ' rules as defendant presence.
                    Case "pltfattypresent"
                        Dim present As Boolean = Convert.ToBoolean(fgList.Rows(e.Row)(str))
                        cEvent.PltfAttyPresent = present
                        If cEvent.PltfAttyPresent Then
                            cEvent.PltfAttyPresentDate = Database.GetCurrentDateTime()
                        Else
                            cEvent.PltfAttyPresentDate = Date.MinValue
                        End If
                        cEvent.Save()
                        SetCheckinField(cEvent, e.Row)

                    ' Applies only when CourtFinalPleaEditEnabled. The plea description is read
                    ' from the grid's current row, fgList.Row, rather than from e.Row, and is then
                    ' applied to every selected visible row.
                    Case "plea", "courtfinalplea"
                        If CourtFinalPleaEditEnabled Then
                            Dim caseID As Integer = 0
                            Dim casechargeID As Integer = 0
                            Dim tempCaseID As String = CStrFromObj(fgList.Rows(fgList.Row)(CourtFinalPleaColumnName))
                            Dim courtCase As cCase = Nothing
                            Dim ctFinalPleasDropDown As List(Of cLookup) = Nothing
                            Dim finalPlea As cLookup = Nothing
                            Dim ccaseCharge As cCaseCharge = Nothing
                            For Each row As Row In fgList.Rows
                                If row.Selected AndAlso row.IsVisible Then
                                    caseID = CIntFromObj(row(CourtFinalPleaCaseIDColumn))
                                    casechargeID = CIntFromObj(row(CaseChargeIDColumnNameForFinalPlea))
                                    ' Rows without a positive case ID and charge ID are skipped,
                                    ' which also leaves out header rows.
                                    If caseID > 0 AndAlso casechargeID > 0 Then

                                        ' Cases for pleas come from CourtDocketManager.Cases, not
                                        ' from mCurrentListCases.
                                        courtCase = CourtDocketManager.Cases.FirstOrDefault(Function(a) a.CaseID = caseID)
                                        If courtCase IsNot Nothing Then
                                            ' The plea list is fetched per row because each case
                                            ' has its own court type. The description is matched
                                            ' in that list, and the charge stores the matching
                                            ' Code.
                                            ctFinalPleasDropDown = Globals.GetCourtTypeLookupGroupLookups("CourtFinalPlea", courtCase.CourtTypeCode)
                                            finalPlea = ctFinalPleasDropDown.FirstOrDefault(Function(a) a.Description = tempCaseID)
                                            If finalPlea IsNot Nothing Then
                                                ccaseCharge = courtCase.CaseCharges.FirstOrDefault(Function(a) a.CaseChargeID = casechargeID)
                                                If ccaseCharge IsNot Nothing Then
                                                    ccaseCharge.CourtFinalPlea = finalPlea.Code
                                                    ccaseCharge.Save()
                                                    ' The cell is rewritten with the lookup's
                                                    ' Description, so every selected row shows the same
                                                    ' text as the list entry.
                                                    row(CourtFinalPleaColumnName) = finalPlea.Description
                                                End If
                                            End If

                                            If ctFinalPleasDropDown IsNot Nothing Then
                                                ctFinalPleasDropDown.Clear()
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                            If ctFinalPleasDropDown IsNot Nothing Then
                                ctFinalPleasDropDown.Clear()
                            End If
                            ctFinalPleasDropDown = Nothing
                            finalPlea = Nothing
                        End If
                    Case "defendingattorney"
                        Dim attyID As Integer = 0
                        Dim attyName As String = String.Empty
                        ' An empty cell clears the defending attorney. For example, deleting the
                        ' code sets DefendantAttorneyID to 0 and blanks the name on every selected
                        ' row.
                        If fgList.Rows(e.Row)(str).ToString.Trim <> String.Empty Then
                            Dim pcode As String = fgList.Rows(e.Row)(str).ToString
                            ' A code that is unknown or belongs to an inactive attorney shows a
                            ' message, and Exit Select skips the row loop, so no case changes and
                            ' the typed text stays in the cell.
                            If cParty.PartyAttorneys.GetByPartyCode(pcode) Is Nothing OrElse cParty.PartyAttorneys.GetByPartyCode(pcode).Active = False Then
                                MessageBox.Show(fgList.Rows(e.Row)(str).ToString.ToUpper & " is not a valid attorney code.", "Invalid Attorney Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Select
                            End If
                            Dim catty As cParty = cParty.PartyAttorneys.GetByPartyCode(fgList.Rows(e.Row)(str).ToString)
                            attyID = catty.PartyID
                            attyName = catty.DisplayName
                        End If
                        For Each row As Row In fgList.Rows
                            If row.Index < fgList.Rows.Fixed Then Continue For
                            If row.Selected AndAlso row.IsVisible Then
                                ' TryCast leaves ccase as Nothing when the key does not resolve to
                                ' a cCase, and such rows are skipped rather than failing.
                                ccase = TryCast(mCurrentListCases((CIntFromObj(row("CaseID"))).ToString), cCase)
                                If ccase IsNot Nothing Then
                                    ccase.DefendantAttorneyID = attyID
                                    ccase.Save()
                                    ' After saving, the typed code is replaced in the cell by the
                                    ' attorney's display name.
                                    row(str) = attyName
                                End If
                            End If
                        Next
                    ' Mirrors the defending attorney branch but sets PlaintiffAttorneyID; the same
                    ' empty-cell and invalid-code rules apply.
                    Case "prosecutingattorney"
                        Dim attyID As Integer = 0
                        Dim attyName As String = String.Empty
                        If fgList.Rows(e.Row)(str).ToString.Trim <> String.Empty Then
                            If cParty.PartyAttorneys.GetByPartyCode(fgList.Rows(e.Row)(str).ToString) Is Nothing OrElse cParty.PartyAttorneys.GetByPartyCode(fgList.Rows(e.Row)(str).ToString).Active = False Then
                                MessageBox.Show(fgList.Rows(e.Row)(str).ToString.ToUpper & " is not a valid attorney code.", "Invalid Attorney Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Select
                            End If
                            Dim catty As cParty = cParty.PartyAttorneys.GetByPartyCode(fgList.Rows(e.Row)(str).ToString)
                            attyID = catty.PartyID
                            attyName = catty.DisplayName
                        End If
                        For Each row As Row In fgList.Rows
                            If row.Index < fgList.Rows.Fixed Then Continue For
                            If row.Index >= fgList.Rows.Count Then Continue For
                            If row.Selected AndAlso row.IsVisible Then
                                ccase = TryCast(mCurrentListCases((CIntFromObj(row("CaseID"))).ToString), cCase)
                                If ccase IsNot Nothing Then
                                    ccase.PlaintiffAttorneyID = attyID
                                    ccase.Save()
                                    row(str) = attyName
                                End If
                            End If
                        Next
                    ' The Case expression is evaluated at run time from _timeColName, so the time
                    ' column's name can vary. The parsed date is put on the event and written back
                    ' to the cell so the cell shows the normalised value.
                    Case _timeColName.ToLower
                        If cEvent IsNot Nothing Then
                            Dim dt As Date = CDateFromObj(fgList.Rows(e.Row)(e.Col))
                            cEvent.ActualStartDateTime = dt
                            fgList.Rows(e.Row)(e.Col) = dt
                        End If
                    Case "routing"
                        'get the code from routing 
                        Dim fullRoutingCode As String = CStrFromObj(fgList.Rows(fgList.Row)(str))
                        Dim cLoo As cLookup = Globals.Lookups.FirstOrDefault(Function(a) a.FullCode = fullRoutingCode)
                        If cLoo IsNot Nothing Then
                            cEvent.Routing = cLoo.Code
                            cEvent.Save()
                        Else
                            cEvent.Routing = String.Empty
                            cEvent.Save()
                        End If
                    Case "remark"
                        ' The remark is upper-cased once and applied to every selected visible
                        ' non-header row.
                        Dim newRemark As String = fgList.Rows(e.Row)(e.Col).ToString.ToUpper
                        Dim handledCaseEvents As New List(Of Integer)
                        For Each row As Row In fgList.Rows.Selected
                            If row.Index < fgList.Rows.Fixed Then Continue For
                            If row.IsVisible Then
                                Dim caseID As Integer = CIntFromObj(row("CaseID"))
                                Dim caseEventID As Integer = CIntFromObj(row("CaseEventID"))
                                If caseID > 0 AndAlso caseEventID > 0 Then
                                    ' handledCaseEvents makes sure an event shown on several rows
                                    ' is saved only once; for example, two rows with CaseEventID
                                    ' 88 produce a single save.
                                    If Not handledCaseEvents.Contains(caseEventID) Then
                                        handledCaseEvents.Add(caseEventID)
                                        ccase = CType(mCurrentListCases(caseID.ToString), cCase)
                                        If ccase IsNot Nothing Then
                                            cEvent = ccase.CaseEvents.Item(caseEventID)
                                            If cEvent IsNot Nothing Then
                                                cEvent.Remark = newRemark
                                                cEvent.Save()
                                                ' The cell is written through the literal "Remark"
                                                ' column with the event's stored value, not the
                                                ' typed text.
                                                row("Remark") = cEvent.Remark
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                End Select

                ' After any docket edit, the form's current case is saved if it is dirty and has a
                ' positive CaseID; a case with ID 0 is not saved here.
                If _case IsNot Nothing AndAlso _case.CaseID > 0 AndAlso _case.IsDirty Then
                    _case.Save()
                End If
            End If

        Catch ex As Exception
            ' Any exception not handled by an inner block is shown to the user, and the Finally
            ' still restores the flags.
            ShowError(ex)
        Finally
            If ViewMode = eViewMode.List Then
                ' Resume restriction of old images
                Globals.InCourtPrinting = False
            End If
            ' Multi-edit for the court docket is turned back on however the handler ended.
            _disableMultiEditForCourtDocket = False
        End Try
    End Sub
    
End Class
