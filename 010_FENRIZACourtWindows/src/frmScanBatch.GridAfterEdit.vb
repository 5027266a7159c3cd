' Handles the scan-batch grid's AfterEdit event by choosing an action from the edited column and
' applying it to the form's current CaseDocket. Edits to the case-number columns (5 through 9)
' look up a case and attach the docket to it. That attach step detaches the docket from any
' previous case, gets a docket sequence number and saves. The docket code (10) and docket text
' (11) columns update the docket and copy the new value to every grid row of the same document.
' Columns 4 and 13 set the docket date and expected image count. Each case opened with
' Globals.OpenGlobalCase is closed in a Finally block. After any column's branch, the docket is
' saved in batch mode, the reference-number handler and label check may run, and _isEditing is
' cleared.
#Region " IMPORTS "

Imports FENRIZA.Court.Business
Imports CourtConstants.LocalConstants
Imports C1.Win.C1SpellChecker
Imports Infragistics.Win
Imports C1.Win.C1FlexGrid
Imports FENRIZALib.Conversion
Imports CourtGlobal.LocalGlobals
Imports FENRIZASharedRemoting.Framework
Imports FENRIZA.Court.NumberSearch

#End Region ' IMPORTS

Partial Public Class frmScanBatch
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " DESIGNER METHODS "

    ''' <summary>
    ''' The guards below test fg.Row, the grid's cursor row, while the column work uses e.Row. Any
    ''' early Exit Sub, here or inside a branch, skips the tail of the method, so _isEditing is left
    ''' unchanged on those paths.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit


        ' disgaurd if we are verifying this batch.
        If fg.IsDisposed Then Exit Sub
        ' The handler can fire while the form is closing, so it does nothing once the grid is
        ' disposing or disposed.
        If fg.Disposing Then Exit Sub

        ' if over the row limit then exit.
        If fg.Row < fg.Rows.Fixed Then Exit Sub
        ' Rows below Rows.Fixed are header rows, and anything at or past Rows.Count does not
        ' exist. Edits reported for either are ignored.
        If fg.Row >= fg.Rows.Count Then Exit Sub
        ' Edits caused by scanning or grid loading fill cells from code, not from the user.
        ' Skipping them stops lookups, prompts and saves from firing in bulk.
        If _Scanning = True Then Exit Sub

        ' if the gird is loading exit
        If _gridLoading = True Then Exit Sub

        ' Holds the edited cell's text as it was committed. Columns 6–8 and 4 compare it with
        ' _oldvalue, which is captured outside this handler, to tell a real change from a repeated
        ' event.
        Dim cellText As String = fg.Rows(e.Row)(e.Col).ToString

        ' Every column branch needs a current docket. Without one, only the label check, the
        ' action-menu refresh and the _isEditing reset run.
        If CaseDocket Is Nothing Then
            ' Do Nothing
        Else

            Select Case e.Col
                ' Changing any of columns 6–8 detaches the docket from its case by setting CaseID
                ' to 0 and clearing the CCIS sequence number. A CaseID of 0 is what makes a later
                ' column 9 edit run a fresh case-number lookup instead of reusing the old case.
                Case 6, 7, 8
                    ' needed because the combo has start type events that trigger the after edit.
                    If cellText <> _oldvalue Then
                        CaseDocket.CaseID = 0
                        CaseDocket.CCISSequenceNumber = 0
                        UpdateCaseFileLocation(Nothing, fg.Rows(e.Row))
                    End If


                ' do subsequent lookup
                Case 9
                    ' get these values from the row.  we'll need them.
                    Dim lCaseNumber As String = Convert.ToString(fg.Rows(e.Row).Item(6))
                    ' A zero result is accepted only when the cell holds the literal "00" or is
                    ' empty. Any other zero or negative result falls to the Else branch and
                    ' becomes -1.
                    Dim iLocalCaseNumber As Integer = CIntFromString(lCaseNumber)
                    Dim sYear As String = String.Empty
                    Dim iCaseType As Integer = 0
                    Dim _caseType As cCaseType = Nothing
                    Dim iCourtTypeID As Integer = 0
                    Dim _courtType As cCourtType = Nothing

                    ' if its numeric, then do subsequent lookup
                    If iLocalCaseNumber > 0 OrElse _
                       ((iLocalCaseNumber = 0) AndAlso _
                       ((lCaseNumber = "00") OrElse (System.String.IsNullOrEmpty(lCaseNumber)))) Then

                        ' An empty case number is sent to the lookup as -2. That keeps it apart
                        ' from "00" (0) and from a rejected entry (-1).
                        If System.String.IsNullOrEmpty(lCaseNumber) Then iLocalCaseNumber = -2

                        sYear = StringFromObject(fg.Rows(e.Row).Item(7))
                        Dim csCourtType As String = StringFromObject(fg.Rows(e.Row).Item(8))

                        If csCourtType.Trim.Length > 0 Then
                            Try
                                ' Court type cells may hold "code - description". Only the text
                                ' before the first hyphen is kept, so "AB - Something" is matched
                                ' as "AB".
                                If csCourtType.Contains("-") Then csCourtType = csCourtType.Substring(0, csCourtType.IndexOf("-")).Trim
                                ' FirstOrDefault returns Nothing when no court type matches. In
                                ' that case iCourtTypeID stays 0.
                                _courtType = (From m In Globals.CourtTypes
                                              Where m.CourtType = csCourtType
                                              Select m).FirstOrDefault
                                If _courtType IsNot Nothing Then
                                    iCourtTypeID = _courtType.CourtTypeID
                                End If
                            Catch ex As Exception
                                ' A failed lookup sets -1. Because the case-type lookup below
                                ' needs a positive court type ID, -1 also skips it.
                                iCourtTypeID = -1
                            End Try
                        End If

                        Dim csCaseType As String = StringFromObject(fg.Rows(e.Row).Item(9))
                        ' The case type can only be found inside a known court type, so this step
                        ' needs both a non-blank cell and a positive iCourtTypeID. The ID is
                        ' passed to the Globals.CourtTypes indexer.
                        If csCaseType.Trim.Length > 0 AndAlso iCourtTypeID > 0 Then
                            Try
                                _caseType = (From m In Globals.CourtTypes(iCourtTypeID).CaseTypes
                                             Where m.CaseType = csCaseType
                                             Select m).FirstOrDefault
                                If _caseType IsNot Nothing Then
                                    iCaseType = _caseType.CaseTypeID
                                End If
                            Catch ex As Exception
                                ' As with the court type, a failed case-type lookup sets -1, and a
                                ' missing match leaves 0.
                                iCaseType = -1
                            End Try
                        End If
                    Else
                        ' Marks a rejected case number. The lookup is still called with -1 when
                        ' the docket has no case yet.
                        iLocalCaseNumber = -1
                    End If

                    ' Both case variables are declared outside the Try block so the Finally block
                    ' can close whichever ones were opened.
                    Dim _case As cCase = Nothing

                    Dim _oldCase As cCase = Nothing

                    Try
                        Dim tmpCaseID As Integer = CaseDocket.CaseID
                        Dim validCase As Boolean
                        ' A docket that already has a positive CaseID keeps it, and the lookup is
                        ' skipped. Only a CaseID of exactly 0, as set by a column 6–8 edit,
                        ' triggers CaseIDByCaseNumber. A negative CaseID is neither reused nor
                        ' looked up and goes straight to the failure path.
                        validCase = CaseDocket.CaseID > 0
                        If tmpCaseID = 0 Then
                            ' CaseIDByCaseNumber returns whether a case was found and receives
                            ' tmpCaseID as its last argument. The failure path later tests
                            ' tmpCaseID for -1 to decide which search to offer.
                            validCase = cCase.CaseIDByCaseNumber(iLocalCaseNumber, sYear, iCourtTypeID, iCaseType, tmpCaseID)
                        End If

                        If validCase Then
                            ' Every case opened here is released by Globals.CloseGlobalCase in the
                            ' Finally block, on both the success and the failure path.
                            _case = Globals.OpenGlobalCase(tmpCaseID)
                            ' Are we trying to assign a a case we don't have access to?
                            If Not CanAssignToCase(_case) Then
                                MessageBox.Show("You do not have the neccessary right to docket to this target case. Please contact your administrator for more information.", _
                                                "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                fg.Rows(e.Row).Item(9) = Nothing
                                fg.Rows(e.Row).Item(8) = Nothing
                                ' The Finally block still runs, updating the file location and
                                ' closing _case. The trailing batch-mode save, label check and
                                ' _isEditing reset are skipped.
                                Exit Sub
                            End If

                            ' prompt the user if there is a need for redaction?
                            If _case.RedactionNeeded = True Then
                                Dim lRet As DialogResult = MessageBox.Show("This case is flagged for redaction.  Please open the case to review the redaction guidelines on the """ _
                                 & "Case Notes" & """ tab. Have you reviewed the Case Notes?", "Flagged for Redaction", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                                ' Answering No clears the court type and case type cells and
                                ' exits, just like the rights check above.
                                If lRet = System.Windows.Forms.DialogResult.No Then
                                    ' we can still change this once the case has saved and they look at the notes. 
                                    'might want to clean that up at a later time
                                    fg.Rows(e.Row).Item(9) = Nothing
                                    fg.Rows(e.Row).Item(8) = Nothing
                                    Exit Sub
                                End If
                            End If

                            ' who knows what happened in the middle of all that code.
                            btnCaseStyle.Text = _case.CaseStyle
                            ' The case style and alerts are refreshed as soon as the target case
                            ' is accepted, before any docket fields change.
                            LoadCaseAlerts(_case, False)
                            btnCaseAlerts.Visible = True

                            ' When the docket already belongs to a different case, it is taken out
                            ' of that case's docket collection and its ParentCollection is
                            ' cleared. This keeps it from staying listed under both cases.
                            If CaseDocket.CaseID > 0 AndAlso _
                               CaseDocket.CaseID <> _case.CaseID Then

                                ' we are reassigning from a temp holding case, remove the docket from that case
                                _oldCase = Globals.OpenGlobalCase(CaseDocket.CaseID)
                                If _oldCase IsNot Nothing Then
                                    If _oldCase.CaseDockets.Contains(CaseDocket.CaseDocketID) = True Then
                                        _oldCase.CaseDockets.Remove(CaseDocket.CaseDocketID)
                                    End If
                                End If

                                CaseDocket.ParentCollection = Nothing
                                ' _oldCase is closed here and then set to Nothing so the Finally
                                ' block does not close it a second time.
                                Globals.CloseGlobalCase(_oldCase, False)
                                _oldCase = Nothing
                            End If

                            ' we know that this is a UCS if we got it here.
                            CaseDocket.CaseID = tmpCaseID
                            ' HasFieldChanged("CaseID") is true only when the assignment above
                            ' changed the value. Only then is the CCIS sequence number reset, so
                            ' setting the same case again keeps it.
                            If CaseDocket.HasFieldChanged("CaseID") Then
                                CaseDocket.CCISSequenceNumber = 0
                            End If

                            ' The scan batch holds its own entry for this docket ID. That entry
                            ' gets the same CaseID and CCIS reset, guarded by a Contains check.
                            If ScanBatch.CaseDockets IsNot Nothing AndAlso ScanBatch.CaseDockets.Contains(CaseDocket.CaseDocketID) Then
                                ScanBatch.CaseDockets(CaseDocket.CaseDocketID).CaseID = tmpCaseID
                                If CaseDocket.HasFieldChanged("CaseID") Then
                                    ScanBatch.CaseDockets(CaseDocket.CaseDocketID).CCISSequenceNumber = 0
                                End If
                            End If

                            CaseDocket.ScanBatchID = ScanBatch.ScanBatchID

                            ' figure out the next docket sequence number for this case
                            Dim tempid As Integer = CaseDocket.DocketCodeID

                            ' A new sequence number is taken only when the docket has none or its
                            ' case differs from _oldCaseID. Contains is given the docket object
                            ' here, while other checks use CaseDocketID.
                            If CaseDocket.DocketSequenceNumber <= 0 OrElse CaseDocket.CaseID <> _oldCaseID Then
                                If _case.CaseDockets.Contains(CaseDocket) = False Then
                                    ' The next sequence number is computed from the case, the
                                    ' docket date and the docket ID. The docket is then added to
                                    ' the case, linked to it and saved.
                                    CaseDocket.DocketSequenceNumber = _
                                        cCase.SetGetNextDocketSequenceNumber(_case.CaseID, CaseDocket.DocketDate, CaseDocket.ID)
                                    _case.CaseDockets.Add(CaseDocket)
                                    CaseDocket.ParentCollection = _case.CaseDockets
                                    CaseDocket.Save()
                                    ' update the ScanBatch_CaseNumber, as it may get lost on recursive save.
                                    For Each _doc As cDocument In CaseDocket.Documents(0)
                                        _doc.ScanBatch_CaseNumber = _case.CaseNumber
                                    Next ' _doc
                                End If
                            End If

                            ' ParentCollection is set on every success path, including when the
                            ' docket was already in the case's collection and the sequence block
                            ' was skipped.
                            CaseDocket.ParentCollection = _case.CaseDockets
                            ' DocketCodeID is set to 0 and then back to its saved value. The
                            ' property therefore sees two real changes, so any logic tied to
                            ' setting the code runs again under the new case.
                            If tempid > 0 AndAlso CaseDocket.HasFieldChanged("CaseID") Then
                                CaseDocket.DocketCodeID = 0
                                CaseDocket.DocketCodeID = tempid
                            End If

                            ' Called with the docket ID after the docket has been moved to this
                            ' case.
                            _case.ResaveDocketImagesIfNecessary(CaseDocket.CaseDocketID)

                            ' The four lookup columns are rewritten from the case record: open
                            ' year, sequence number, court type, and case type. The case type is
                            ' an empty string when the case has none.
                            fg.Rows(e.Row).Item(6) = _case.CaseOpenYear.ToString
                            fg.Rows(e.Row).Item(7) = _case.CaseSequenceNumber
                            fg.Rows(e.Row).Item(8) = _case.CourtType
                            If _case.CaseType IsNot Nothing Then
                                fg.Rows(e.Row).Item(9) = _case.CaseType.CaseType
                            Else
                                fg.Rows(e.Row).Item(9) = ""
                            End If

                            ' Columns 5–9 get the ok style and are repainted at once, clearing any
                            ' error style left by an earlier failed lookup.
                            fg.SetCellStyle(fg.Row, 5, _okStyle)
                            fg.SetCellStyle(fg.Row, 6, _okStyle)
                            fg.SetCellStyle(fg.Row, 7, _okStyle)
                            fg.SetCellStyle(fg.Row, 8, _okStyle)
                            fg.SetCellStyle(fg.Row, 9, _okStyle)
                            fg.Invalidate(e.Row, 5)
                            fg.Invalidate(e.Row, 6)
                            fg.Invalidate(e.Row, 7)
                            fg.Invalidate(e.Row, 8)
                            fg.Invalidate(e.Row, 9)
                            fg.Update()

                            ' This block runs only when the docket has no reference number or has
                            ' changed cases, and only if the queue type or the docket allows
                            ' numbering. Removing the docket and adding it again leaves exactly
                            ' one copy in the case's collection.
                            If CaseDocket.ReferenceNumber <= 0 OrElse CaseDocket.CaseID <> _oldCaseID Then
                                If (CurrentQueueType.AssignReferenceNumbers OrElse CaseDocket.CanAssignReferenceNumber) Then
                                    If _case.CaseDockets.Contains(CaseDocket.CaseDocketID) Then
                                        _case.CaseDockets.Remove(CaseDocket.CaseDocketID)
                                    End If
                                    _case.CaseDockets.Add(CaseDocket)
                                    CaseDocket.ParentCollection = _case.CaseDockets
                                    ' AssignReferenceNumber is first set to False while dirty
                                    ' tracking is off, then to True with tracking on. The final
                                    ' True is therefore always a tracked change from False,
                                    ' whatever the flag held before.
                                    CaseDocket.SuppressDirty = True
                                    CaseDocket.AssignReferenceNumber = False
                                    CaseDocket.SuppressDirty = False
                                    CaseDocket.AssignReferenceNumber = True
                                    CaseDocket.Save()
                                End If
                            End If


                            ' Saved on every success path, whether or not the reference-number
                            ' block above ran.
                            CaseDocket.Save()

                        Else
                            Dim bCanceled As Boolean = False
                            ' A lookup that ended with -1 opens the search prefilled with what the
                            ' user typed. Any other failure asks first and then opens an empty
                            ' search.
                            If tmpCaseID = -1 Then
                                ShowCaseNumberSearch(lCaseNumber, sYear, _courtType, _caseType, True)
                                ' The search is treated as canceled when the docket still has no
                                ' positive CaseID after it returns.
                                bCanceled = (CaseDocket.CaseID <= 0)
                            Else
                                ' let the user know that the local case number caused an error.
                                If MessageBox.Show("Invalid Case Number, would you like to Search?", _
                                    "Invalid Case Number", MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                                    MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                    ShowCaseNumberSearch(String.Empty, String.Empty, Nothing, Nothing, False)
                                    bCanceled = (CaseDocket.CaseID <= 0)
                                Else
                                    ' Declining the search counts as canceling.
                                    bCanceled = True
                                End If
                            End If

                                ' Only a canceled search marks columns 5–9 with the error style,
                                ' resets the case style button and hides alerts. A search that
                                ' assigned a case leaves the grid as the search set it.
                                If bCanceled Then
                                    fg.SetCellStyle(fg.Row, 5, _errorStyle)
                                    fg.SetCellStyle(fg.Row, 6, _errorStyle)
                                    fg.SetCellStyle(fg.Row, 7, _errorStyle)
                                    fg.SetCellStyle(fg.Row, 8, _errorStyle)
                                    fg.SetCellStyle(fg.Row, 9, _errorStyle)
                                    ' Only the edited cell is auto-sized. The repaint below covers
                                    ' columns 5–9.
                                    fg.AutoSizeCols(e.Row, e.Col, e.Row, e.Col, 0, AutoSizeFlags.IgnoreHidden)
                                    fg.Invalidate(fg.Row, 5)
                                    fg.Invalidate(fg.Row, 6)
                                    fg.Invalidate(fg.Row, 7)
                                    fg.Invalidate(fg.Row, 8)
                                    fg.Invalidate(fg.Row, 9)
                                    fg.Update()

                                    btnCaseStyle.Text = "No Case Selected"
                                    btnCaseAlerts.Visible = False
                                End If
                        End If ' validcase
                    Finally
                        ' remove this case from the globol collection
                        UpdateCaseFileLocation(_case, fg.Rows(e.Row))

                        ' _case is Nothing here when the lookup failed or the search path ran. In
                        ' that case UpdateCaseFileLocation above received Nothing, and nothing is
                        ' closed.
                        If _case IsNot Nothing Then
                            If _case.CaseID > 0 Then
                                ' The multi-user finalize check runs only when a real case was
                                ' opened.
                                CheckFinalizeBatchIfMultiUser()
                            End If
                            Globals.CloseGlobalCase(_case, False)
                        End If
                        ' Not Nothing only when an exception stopped the code between opening the
                        ' old case and clearing _oldCase.
                        If _oldCase IsNot Nothing Then
                            Globals.CloseGlobalCase(_oldCase, False)
                        End If
                    End Try
                ' Column 5 takes a full case number and resolves it in a single step. Otherwise
                ' the flow matches the column 9 success path.
                Case 5 ' Case Number Column

                    Dim tempCaseNumber As String = fg.Rows(e.Row).Item(5).ToString

                    ' A blank case number is not looked up. The Else branch at the end detaches
                    ' the docket instead.
                    If tempCaseNumber.Trim.Length > 0 Then

                        ' The typed value is passed through Globals.FormatCaseNumber with all four
                        ' flags False. A single-argument CaseIDByCaseNumber call then returns an
                        ' ID, and only a positive result counts as a match.
                        Dim caseID As Integer = cCase.CaseIDByCaseNumber(Globals.FormatCaseNumber(tempCaseNumber, False, False, False, False))

                        If caseID > 0 Then
                            Dim _case As cCase = Nothing
                            ' we also need to clear out the old case
                            Dim _oldCase As cCase = Nothing
                            Try
                                ' Every open is matched by a close in the Finally block below.
                                _case = Globals.OpenGlobalCase(caseID)
                                ' Are we trying to assign a a case we don't have access to?
                                If Not CanAssignToCase(_case) Then
                                    MessageBox.Show("You do not have the neccessary right to docket to this target case. Please contact your administrator for more information.", _
                                                    "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                    fg.Rows(e.Row).Item(9) = Nothing
                                    fg.Rows(e.Row).Item(8) = Nothing
                                    ' As in column 9, this exit leaves the docket's case unchanged
                                    ' and skips the trailing save and reset. The Finally block
                                    ' still closes _case.
                                    Exit Sub
                                End If

                                ' prompt the user if there is a need for redaction?
                                If _case.RedactionNeeded = True Then
                                    Dim lRet As DialogResult = MessageBox.Show("This case is flagged for redaction.  Please open the case to review the redaction guidelines on the """ _
                                        & "Case Notes" & """ tab. Have you reviewed the Case Notes?", "Flagged for Redaction", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                                    ' Answering No clears the court type and case type cells and
                                    ' exits, leaving the docket's case as it was.
                                    If lRet = System.Windows.Forms.DialogResult.No Then
                                        ' we can still change this once the case has saved and they look at the notes. 
                                        'might want to clean that up at a later time
                                        fg.Rows(e.Row).Item(9) = Nothing
                                        fg.Rows(e.Row).Item(8) = Nothing
                                        Exit Sub
                                    End If
                                End If

                                btnCaseStyle.Text = _case.CaseStyle
                                LoadCaseAlerts(_case, False)
                                btnCaseAlerts.Visible = True

                                ' When the docket belongs to another case, it is removed from that
                                ' case's docket collection before the new CaseID is written.
                                If CaseDocket.CaseID > 0 AndAlso _
                                   CaseDocket.CaseID <> _case.CaseID Then

                                    ' we are reassigning from a temp holding case, remove the docket from that case
                                    _oldCase = Globals.OpenGlobalCase(CaseDocket.CaseID)
                                    If _oldCase IsNot Nothing Then
                                        If _oldCase.CaseDockets.Contains(CaseDocket.CaseDocketID) = True Then
                                            _oldCase.CaseDockets.Remove(CaseDocket.CaseDocketID)
                                        End If
                                    End If

                                    ' _oldCase is closed here and cleared so the Finally block
                                    ' does not close it again.
                                    Globals.CloseGlobalCase(_oldCase, False)
                                    _oldCase = Nothing
                                End If

                                ' we know that this is a UCS if we got it here.
                                CaseDocket.CaseID = caseID
                                ' The CCIS sequence number is reset only when CaseID really
                                ' changed.
                                If CaseDocket.HasFieldChanged("CaseID") Then
                                    CaseDocket.CCISSequenceNumber = 0
                                End If

                                ' This line requires ScanBatch.CaseDockets to hold an entry for
                                ' this docket ID; it is indexed directly. The CCIS reset depends
                                ' on that entry's own HasFieldChanged.
                                ScanBatch.CaseDockets(CaseDocket.CaseDocketID).CaseID = caseID
                                If ScanBatch.CaseDockets(CaseDocket.CaseDocketID).HasFieldChanged("CaseID") Then
                                    ScanBatch.CaseDockets(CaseDocket.CaseDocketID).CCISSequenceNumber = 0
                                End If

                                CaseDocket.ScanBatchID = ScanBatch.ScanBatchID

                                ' figure out the next docket sequence for this case
                                Dim tempid As Integer = CaseDocket.DocketCodeID

                                ' Same rule as column 9. A new sequence number is taken only with
                                ' no current number or a changed case, and only if the case's
                                ' collection does not already hold this docket object.
                                If CaseDocket.DocketSequenceNumber <= 0 OrElse CaseDocket.CaseID <> _oldCaseID Then
                                    If _case.CaseDockets.Contains(CaseDocket) = False Then

                                        CaseDocket.DocketSequenceNumber = _
                                        cCase.SetGetNextDocketSequenceNumber(_case.CaseID, _
                                                                           CaseDocket.DocketDate, CaseDocket.ID)
                                        _case.CaseDockets.Add(CaseDocket)
                                        CaseDocket.ParentCollection = _case.CaseDockets
                                        CaseDocket.Save()
                                        ' update the ScanBatch_CaseNumber, as it may get lost on recursive save.
                                        For Each _doc As cDocument In CaseDocket.Documents(0)
                                            _doc.ScanBatch_CaseNumber = _case.CaseNumber
                                        Next ' _doc
                                    End If
                                End If

                                CaseDocket.ParentCollection = _case.CaseDockets
                                ' Same reset to 0 and back as in column 9, so the docket code is
                                ' applied again under the new case.
                                If tempid > 0 AndAlso CaseDocket.HasFieldChanged("CaseID") Then
                                    CaseDocket.DocketCodeID = 0
                                    CaseDocket.DocketCodeID = tempid
                                End If

                                _case.ResaveDocketImagesIfNecessary(CaseDocket.CaseDocketID)

                                ' Only column 5 is rewritten, with the case's canonical number.
                                ' Columns 6–9 keep their current contents, although all five
                                ' columns get the ok style.
                                fg.Rows(e.Row).Item(5) = _case.CaseNumber

                                fg.SetCellStyle(fg.Row, 5, _okStyle)
                                fg.SetCellStyle(fg.Row, 6, _okStyle)
                                fg.SetCellStyle(fg.Row, 7, _okStyle)
                                fg.SetCellStyle(fg.Row, 8, _okStyle)
                                fg.SetCellStyle(fg.Row, 9, _okStyle)
                                fg.AutoSizeCols(e.Row, e.Col, e.Row, e.Col, 0, AutoSizeFlags.None)
                                fg.Invalidate(e.Row, e.Col)
                                fg.Update()

                                ' Same entry conditions as the column 9 block, but here
                                ' AssignReferenceNumber is set to True directly.
                                If CaseDocket.ReferenceNumber <= 0 OrElse CaseDocket.CaseID <> _oldCaseID Then
                                    If (CurrentQueueType.AssignReferenceNumbers OrElse CaseDocket.CanAssignReferenceNumber) Then
                                        If _case.CaseDockets.Contains(CaseDocket.CaseDocketID) Then
                                            _case.CaseDockets.Remove(CaseDocket.CaseDocketID)
                                        End If
                                        _case.CaseDockets.Add(CaseDocket)
                                        CaseDocket.ParentCollection = _case.CaseDockets
                                        CaseDocket.AssignReferenceNumber = True
                                        CaseDocket.Save()
                                    End If
                                End If
                            Finally

                                ' Runs for every matched case number, including the early exits
                                ' for missing rights or an unreviewed redaction.
                                UpdateCaseFileLocation(_case, fg.Rows(e.Row))

                                If _case IsNot Nothing Then
                                    If _case.CaseID > 0 Then
                                        CheckFinalizeBatchIfMultiUser()
                                    End If
                                    Globals.CloseGlobalCase(_case, False)
                                End If
                                If _oldCase IsNot Nothing Then
                                    Globals.CloseGlobalCase(_oldCase, False)
                                End If
                            End Try
                        Else

                            ' A zero or negative ID covers both no match and several matches.
                            ' Choosing Search leaves the cell styling to whatever the search does.
                            If MessageBox.Show("Invalid Case Number or Multiple Matches Found, would you like to Search?", _
                                  "Invalid Case Number", MessageBoxButtons.YesNo, MessageBoxIcon.Error, _
                                  MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                                ShowCaseNumberSearch(String.Empty, String.Empty, Nothing, Nothing, False)
                            Else
                                ' On No, only column 5 is marked with the error style, and the
                                ' case display is cleared.
                                fg.SetCellStyle(fg.Row, 5, _errorStyle)
                                fg.AutoSizeCols(e.Row, e.Col, e.Row, e.Col, 0, AutoSizeFlags.IgnoreHidden)
                                fg.Invalidate(fg.Row, 5)
                                fg.Update()

                                btnCaseStyle.Text = "No Case Selected"
                                btnCaseAlerts.Visible = False
                            End If
                        End If
                    Else
                        ' Clearing the case number detaches the docket from its case, both on
                        ' CaseDocket and on the scan batch's entry for it, and clears the CCIS
                        ' sequence numbers.
                        CaseDocket.CaseID = 0
                        CaseDocket.CCISSequenceNumber = 0

                        If ScanBatch IsNot Nothing Then
                            ' The batch entry is changed only when the indexer returns something
                            ' for this docket ID.
                            If ScanBatch.CaseDockets(CaseDocket.CaseDocketID) IsNot Nothing Then
                                ScanBatch.CaseDockets(CaseDocket.CaseDocketID).CaseID = 0
                                ScanBatch.CaseDockets(CaseDocket.CaseDocketID).CCISSequenceNumber = 0
                            End If
                        End If

                        fg.SetCellStyle(fg.Row, 5, _okStyle)
                        fg.AutoSizeCols(e.Row, e.Col, e.Row, e.Col, 0, AutoSizeFlags.IgnoreHidden)
                        fg.Invalidate(fg.Row, 5)
                        fg.Update()
                    End If
                ' Column 10 is the docket code. The value comes from the _docketTextBox2 editor
                ' text and is written back into the cell first.
                Case 10
                    ' set the grid text box to the typed value...
                    fg.Rows(fg.Row).Item(10) = _docketTextBox2.Text

                    ' Validation applies only when the batch type names a non-blank docket code
                    ' group.
                    If (ScanBatch IsNot Nothing) AndAlso (ScanBatch.ScanBatchType IsNot Nothing) AndAlso (Not ScanBatch.ScanBatchType.DocketCodeGroup.Trim.Length() = 0) Then

                        ' does the code xxyy exist within a docket group.
                        Dim xxyy As String = CStrFromObj(_docketTextBox2.Text.Trim())

                        ' A blank code, or no loaded _docketGroupDockets list, skips validation.
                        ' Otherwise the code must match a DocketCode in that list exactly.
                        If (xxyy.Length > 0) AndAlso (Not _docketGroupDockets Is Nothing) _
                           AndAlso _docketGroupDockets.Where(Function(m) m.DocketCode = xxyy).FirstOrDefault Is Nothing Then

                            ' invalid code.
                            MessageBox.Show(xxyy & " is not a valid docket code for docket group " & ScanBatch.ScanBatchType.DocketCodeGroup, "Invalid Code", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)

                            ' The editor and cell are cleared, e.Cancel keeps the cell in edit
                            ' mode, and the exit skips the save and the cascade.
                            _docketTextBox2.Text = "" : fg.Rows(fg.Row).Item(10) = ""
                            e.Cancel = True 'keeps the cell in edit mode surprisngly
                            Exit Sub 'need to exit here
                        End If
                    End If

                    ' need to short circuit the textbox.text changed event.
                    Dim lDC As New cDocketCode(DataLayer.DataBase, DataLayer.Globals)
                    ' The docket code is loaded with a query built from the trimmed editor text.
                    ' Single quotes are doubled so the value stays inside the SQL string literal:
                    ' O'X becomes O''X.
                    lDC.Load(String.Format("SELECT {0} FROM {1} WHERE DocketCode='{2}'", lDC.GetCSVListofDBFields, lDC.GetTableName, _docketTextBox2.Text.Trim.Replace("'", "''")))
                    ' A positive DocketCodeID means the code exists. An unknown code puts the
                    ' docket's current code back into the cell.
                    If lDC.DocketCodeID > 0 Then
                        fg.Rows(fg.Row).Item(11) = lDC.DocketText


                        _docketTextBox.DocketCodeID = lDC.DocketCodeID
                        ' Holds the docket text from before the code change, because setting
                        ' DocketCodeID can overwrite DocketText.
                        Dim s As String = CaseDocket.DocketText

                        ' Property Change Event did not reset the texbox2 text as expected. It changed the DocketText as well as DocketTextbox2.Text. Thus....
                        CaseDocket.DocketCodeID = lDC.DocketCodeID

                        ' Only a real code change replaces the text with the code's default text.
                        ' Setting the same code again puts the saved text back into the editor.
                        If CaseDocket.HasFieldChanged("DocketCodeID") Then
                            _docketTextBox.Text = lDC.DocketText
                            CaseDocket.DocketText = lDC.DocketText
                        Else
                            _docketTextBox.Text = s
                        End If

                        ' now that we have changed the value, lets see if we need to alter the rest of the batches.
                        If CurrentQueueType.EditDocketInfo AndAlso ViewStyle = eViewStyle.Document Then
                            'Validate EditModeInfo
                            'Find First row of current batch
                            Dim FirstBatchRow As Integer = -1
                            If CurrentDocument IsNot Nothing Then
                                ' PageSequence starts at 1, so this finds the current document's
                                ' first grid row. Row 12 showing page 3 gives first row 10.
                                FirstBatchRow = fg.Row - (CurrentDocument.PageSequence - 1)
                            Else
                                FirstBatchRow = fg.Row
                            End If

                            Dim myNewDocketCode As String = lDC.DocketCode

                            Dim MaxDocketRow As Integer = FirstBatchRow
                            For r As Integer = FirstBatchRow To fg.Rows.Count - 1

                                ' Each row's UserData is treated as a cDocument. The walk stops at
                                ' the first later row whose page sequence is 1, which is where the
                                ' next document begins.
                                If (r > FirstBatchRow) AndAlso CType(CType(fg.Rows(r), C1.Win.C1FlexGrid.RowCol).UserData, cDocument).PageSequence = 1 Then Exit For
                                fg.Rows(r).Item(10) = myNewDocketCode
                                MaxDocketRow = MaxDocketRow + 1
                            Next
                            ' MaxDocketRow ends one past the last row written and is capped at the
                            ' last grid row. For rows 10–12 it ends at 13, and rows 10–13 are
                            ' repainted.
                            If MaxDocketRow > fg.Rows.Count - 1 Then MaxDocketRow = fg.Rows.Count - 1

                            fg.Invalidate(FirstBatchRow, 10, MaxDocketRow, 10)
                            fg.Update()

                        End If
                        ' set docket description

                        If CaseDocket.CaseID > 0 Then
                            Dim _case As cCase = Nothing
                            Try
                                ' The case's own collection holds a separate docket object. Its
                                ' code and text are copied from CaseDocket and saved so the case
                                ' matches the batch.
                                _case = Globals.OpenGlobalCase(CaseDocket.CaseID)

                                If _case IsNot Nothing Then
                                    If _case.CaseDockets.Contains(CaseDocket.CaseDocketID) = True Then

                                        Dim _dock As cCaseDocket = _case.CaseDockets(CaseDocket.CaseDocketID)

                                        _dock.DocketCodeID = CaseDocket.DocketCodeID
                                        _dock.DocketText = CaseDocket.DocketText
                                        _dock.Save()
                                    End If
                                End If

                                ' Only sets the flag. The reference-number handler near the end of
                                ' the method acts on it.
                                If CurrentQueueType.AssignReferenceNumbers OrElse CaseDocket.CanAssignReferenceNumber Then
                                    'If docket code doesn't have ReqNum flag.....Don't mess with the case
                                    CaseDocket.AssignReferenceNumber = True
                                End If

                            Catch ex As Exception
                                ' Exceptions are passed on to the caller; the Finally block still
                                ' closes the case.
                                Throw ' never handle
                            Finally
                                If _case IsNot Nothing Then
                                    Globals.CloseGlobalCase(_case, False)
                                End If
                            End Try
                        End If

                        ' Saves the docket and moves the selection to the text column, so entering
                        ' a code leads straight into its text.
                        CaseDocket.Save()
                        fg.Rows(fg.Row).Item(11) = _docketTextBox.Text
                        fg.Select(e.Row, 11, True)


                        ' An "@" after the first character opens the text cell for editing with
                        ' the first "@" selected. An "@" at position 0 does not trigger this.
                        If _docketTextBox.Text.IndexOf("@") > 0 Then
                            Grid.StartEditing(e.Row, 11)
                            _docketTextBox.SelectionStart = _docketTextBox.Text.IndexOf("@")
                            _docketTextBox.SelectionLength = 1
                        End If

                    Else
                        ' An unknown code puts the docket's current code back into the cell.
                        fg.Rows(fg.Row).Item(10) = CaseDocket.DocketCode
                    End If

                ' Column 11 is the docket text, taken from the _docketTextBox editor. A blank
                ' editor leaves the docket's code and text unchanged.
                Case 11

                    fg.Rows(fg.Row).Item(11) = _docketTextBox.Text
                    Dim _case As cCase = Nothing
                    Try

                        If _docketTextBox.Text.Trim <> "" Then
                            'We have docket text in the doc text ctrl.....Check to assign 777
                            If CaseDocket.DocketCodeID = 0 AndAlso CaseDocket.DocketText <> "" Then CaseDocket.DocketCodeID = Globals.DocketCodes.GetFreeTypeID

                            ' A code carried by the editor overrides the one on the docket. The
                            ' code cell is then refreshed to match.
                            If _docketTextBox.DocketCodeID <> 0 Then 'reset the docket code just in case it changed.
                                CaseDocket.DocketCodeID = _docketTextBox.DocketCodeID
                                fg.Rows(fg.Row).Item(10) = CaseDocket.DocketCode
                            End If

                            CaseDocket.DocketText = _docketTextBox.Text
                        End If

                        'Update the docket info in the grid. and cascade down if its multiple docket info
                        If (Not CurrentQueueType Is Nothing) AndAlso CurrentQueueType.EditDocketInfo AndAlso _
                           ViewStyle = eViewStyle.Document Then
                            'Validate EditModeInfo
                            'Find First row of current batch
                            Dim FirstBatchRow As Integer = -1
                            If CurrentDocument IsNot Nothing Then
                                ' Same first-row calculation as the code column: current row minus
                                ' (page sequence - 1).
                                FirstBatchRow = fg.Row - (CurrentDocument.PageSequence - 1)
                            Else
                                FirstBatchRow = fg.Row
                            End If

                            Dim MaxDocketRow As Integer = FirstBatchRow
                            For r As Integer = FirstBatchRow To fg.Rows.Count - 1 'Assume just until the end

                                ' Use the Userdata to check the first row instead of ptgcodes enumeration... Why the heck was i looking for equality....
                                If (r > FirstBatchRow) AndAlso CType(CType(fg.Rows(r), C1.Win.C1FlexGrid.RowCol).UserData, cDocument).PageSequence = 1 Then Exit For
                                fg.Rows(r).Item(11) = CaseDocket.DocketText
                                MaxDocketRow = MaxDocketRow + 1
                            Next
                            ' The last repainted row is capped at the grid's last row.
                            If MaxDocketRow > fg.Rows.Count - 1 Then MaxDocketRow = fg.Rows.Count - 1

                            fg.Invalidate(FirstBatchRow, 11, MaxDocketRow, 11)
                            fg.Update()
                        End If

                        If CaseDocket.CaseID > 0 Then
                            ' The case's own copy of the docket gets the new code and text and is
                            ' saved, as in the code column.
                            _case = Globals.OpenGlobalCase(CaseDocket.CaseID)

                            If _case IsNot Nothing Then
                                If _case.CaseDockets.Contains(CaseDocket.CaseDocketID) = True Then

                                    Dim _dock As cCaseDocket = _case.CaseDockets(CaseDocket.CaseDocketID)

                                    _dock.DocketCodeID = CaseDocket.DocketCodeID
                                    _dock.DocketText = CaseDocket.DocketText
                                    _dock.Save()
                                End If
                            End If

                            ' The reference-number flag is raised only when the docket has no
                            ' number or its case differs from _oldCaseID.
                            If CaseDocket.ReferenceNumber <= 0 OrElse CaseDocket.CaseID <> _oldCaseID Then
                                If ((CurrentQueueType IsNot Nothing) AndAlso CurrentQueueType.AssignReferenceNumbers) OrElse CaseDocket.CanAssignReferenceNumber Then
                                    'If docket code doesn't have ReqNum flag.....Don't mess with the case
                                    CaseDocket.AssignReferenceNumber = True
                                End If
                            End If
                        End If
                        CaseDocket.Save()
                    Catch ex As Exception
                        ' Unlike the code column, errors here are shown to the user instead of
                        ' passed on. The Finally block still closes the case.
                        ShowError(ex, "")
                    Finally
                        If _case IsNot Nothing Then
                            Globals.CloseGlobalCase(_case, False)
                        End If
                    End Try

                ' The docket date is stored without its time part. The row is read from Grid.Row
                ' rather than e.Row.
                Case 4 ' docket date

                    'Docket Date Change..... Needs to come before 3 and reset the sequence numbers
                    CaseDocket.DocketDate = CDateFromObj(fg.Rows(Grid.Row).Item(4)).Date

                    If CaseDocket.CaseID > 0 Then

                        ' A new sequence number is taken only for a docket that has a case, and
                        ' only if it has no number yet or the date text differs from _oldvalue.
                        If CaseDocket.DocketSequenceNumber <= 0 OrElse cellText <> _oldvalue Then
                            CaseDocket.DocketSequenceNumber = _
                                cCase.SetGetNextDocketSequenceNumber(CaseDocket.CaseID, _
                                                                      CaseDocket.DocketDate.Date, CaseDocket.CaseDocketID)
                        End If

                    End If

                Case 13 ' expected image count. set in the doket, not the document.
                    ' The expected image count belongs to the docket, not the document. The cell
                    ' value is converted with CIntFromObj.
                    CaseDocket.ExpectedImageCount = CIntFromObj(fg.Rows(e.Row).Item(e.Col))

            End Select


            ' Runs after every column, including ones with no branch above. Batch mode is set from
            ' the current queue type and the docket is saved again.
            If CaseDocket IsNot Nothing Then
                CaseDocket.SetBatchMode(CurrentQueueType)
                CaseDocket.Save()

            End If
        End If

        ' Runs whenever AssignReferenceNumber is set, whether by this edit or earlier. The
        ' reference-number handler is called directly with Me and EventArgs.Empty.
        If CaseDocket IsNot Nothing AndAlso CaseDocket.AssignReferenceNumber Then
            Dim bTmp As Boolean = False
            Try
                Dim tempRefNumber As Decimal = CaseDocket.ReferenceNumber
                bTmp = (CaseDocket.CaseID > 0) And (tempRefNumber = 0D)
            Catch
                ' Do Nothing
            End Try

            _caseDocket_ReferenceNumberChanged(Me, EventArgs.Empty)
        End If

        Select Case e.Col


            ' Only edits to the date, case-number and text columns can change what a label shows,
            ' so only they trigger the print check. Columns 10 and 13 do not.
            Case 4, 5, 6, 7, 8, 9, 11
                CheckToPrintLabel()
        End Select

        'Verified batch aren't included in IsDirty because of Docket Status change but we need to to be saved anyway
        SetOptionsInActionDropDown() ' added to correctly update Action Menu when qc

        ' Reached only by edits that pass all early exits. It ends the editing state this form
        ' tracks.
        _isEditing = False

    End Sub

#End Region ' DESIGNER METHODS

End Class
