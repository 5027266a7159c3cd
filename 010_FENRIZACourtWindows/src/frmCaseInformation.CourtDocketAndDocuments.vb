' Runs the court-docket and pending-document actions of the case form. OpenCourtDocket resets
' per-docket state and calls SelectCourtDocket to show the event picker. On OK the chosen events
' go into CourtDocketManager, the docket is built, and the form moves to the case selected in the
' list grid. DisplayDocuments gathers cases from the selected grid rows or from the current case.
' For each case, GetDisplayDocumentCase collects the saved query headers that match the requested
' finalize status, and DisplayDocuments shows them in one report, then closes every case it
' opened.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion
Imports DradaNo.FENRIZAUtilities
Imports DradaNo.FENRIZATabControl
Imports CourtControls
Imports System.Collections.Specialized
Imports System.Windows.Forms
Imports GalsaLix

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Member Variables "

#End Region

    Private Sub OpenCourtDocket()
        Try
            If Me.ViewMode = eViewMode.Normal Then
                SwitchView("")
            End If
            ' Clear state left from the previous docket, so the new docket starts with no court
            ' type (0) and no remembered event.
            SetOtherActiveProcessCases(Nothing)
            _currentCourtTypeComboCourtTypeID = 0
            _previousSelectedEvent = Nothing

            ' On Cancel, the only step that runs is setting _listCancelled.
            If Me.SelectCourtDocket() = System.Windows.Forms.DialogResult.OK Then
                If Me.MdiParent IsNot Nothing Then
                    Me.MdiParent.ResumeLayout(True)
                    Me.MdiParent.Refresh()
                    Me.MdiParent.Invalidate()
                End If
                ' The grid's row 0 is its header, so Rows.Count > 1 means at least one data row
                ' exists.
                If fgList.Rows.Count > 1 Then
                    Dim rowIndex As Integer = fgList.Selection.r1
                    If rowIndex > 0 AndAlso fgList.Cols.Contains("CaseID") Then
                        Dim caseID As Integer = CIntFromObj(fgList.Rows(rowIndex)("CaseID"))

                        ' The list cases are keyed by the case ID as text, so ID 42 is looked up
                        ' as "42".
                        Dim tCase As cCase = CType(mCurrentListCases(caseID.ToString), cCase)

                        If tCase Is Nothing Then
                            ' Returning here also skips RefreshPrintReports and the style setup
                            ' below.
                            Exit Sub
                        End If
                        Me._case = tCase
                        Me.DisplayTopMostCaseTab(tCase)
                        If tCase IsNot Nothing Then
                            Me.ReadOnly = tCase.IsReadOnly()
                        End If
                        Me.UpdateActiveProcess()
                        Me.SetHistoryCases()
                    End If
                End If
                Me.RefreshPrintReports()
                Me.InitializeTimeStyle()
                Me.InitializeCheckInStyle()
            Else
                _listCancelled = True
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the picker's result. The docket manager is loaded and CreateCourtDocket runs only
    ''' when that result is OK.
    ''' </summary>
    Private Function SelectCourtDocket(Optional ByVal judge As cPartyJudge = Nothing) As DialogResult

        Dim returnResult As DialogResult
        Dim nextCourtEvent As cEvent = Nothing
        Using frm As New frmNextEvent2(judge, nextCourtEvent, 0, 0, False)
            frm.DisplayMode = frmNextEvent2.eDisplayMode.SelectEvents
            returnResult = frm.ShowDialog()

            If returnResult = System.Windows.Forms.DialogResult.OK Then
                CourtDocketManager.Initialize()
                ' SelectedEvents is read inside the Using block, before the picker is disposed.
                CourtDocketManager.LoadEvents(frm.SelectedEvents)
                Me.ShowRecorder()
            Else
                Return returnResult
            End If
        End Using

        CreateCourtDocket()

        Return returnResult
    End Function

    ''' <summary>
    ''' pStatus chooses which saved query headers are reported. NotifyIfNoPendingDocuments decides
    ''' whether a message appears when none match.
    ''' </summary>
    Private Sub DisplayDocuments(ByVal pStatus As enumFinalizeStatus, Optional ByVal NotifyIfNoPendingDocuments As Boolean = True)
        Dim tGlobalCases As New cCases(CourtGlobal.Database, CourtGlobal.Globals)
        Try
            Application.UseWaitCursor = True
            Dim QSHList As New List(Of cQuerySaveHeader)
            Dim bCaseAdded As Boolean = False
            Dim currentDate As Date = CourtGlobal.Database.GetCurrentDateTime.Date

            If Me.ViewMode = eViewMode.List Then
                For Each row As C1.Win.C1FlexGrid.Row In fgList.Rows
                    If row.Selected AndAlso row.Index > 0 Then
                        GetDisplayDocumentCase(CIntFromObj(row("CaseID")), tGlobalCases, bCaseAdded, pStatus, QSHList)
                    End If
                Next
            Else
                Me.GetDisplayDocumentCase(Me._case.CaseID, tGlobalCases, bCaseAdded, pStatus, QSHList)
            End If

            If QSHList.Count > 0 Then
                Dim frmReport As New frmReport(QSHList.ToArray(), tGlobalCases)
                ' The wait cursor is cleared before the modal report opens.
                Application.UseWaitCursor = False
                frmReport.ShowDialog()
            Else
                Application.UseWaitCursor = False
                If NotifyIfNoPendingDocuments Then
                    MessageBox.Show("No Documents Pending", "No Records", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            ' The exception goes to the caller unchanged, and the Finally block still closes the
            ' cases.
            Throw
        Finally
            ' Each case opened through OpenGlobalCase is closed whether or not the report was
            ' shown.
            If tGlobalCases.IsDisposed = False Then
                For Each tCase As cCase In tGlobalCases
                    If Not tCase.IsDisposed Then
                        CourtGlobal.Globals.CloseGlobalCase(tCase, False)
                    End If
                Next
                tGlobalCases.Dispose()
            End If
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens the case and always adds it to tGlobalCases, so DisplayDocuments can close it later.
    ''' Each header that passes the filters below is added to listQSH.
    ''' </summary>
    Private Function GetDisplayDocumentCase(ByVal caseid As Integer, ByVal tGlobalCases As cCases, ByRef bCaseAdded As Boolean, ByVal pStatus As enumFinalizeStatus, ByVal listQSH As List(Of cQuerySaveHeader)) As cCase
        Dim tCase As cCase = CourtGlobal.Globals.OpenGlobalCase(caseid)

        tCase.QuerySaveHeaders.Refresh()
        tGlobalCases.Add(tCase)

        For Each tempQuerySaveHeader As cQuerySaveHeader In tCase.QuerySaveHeaders
            Dim tempquery As cQuery = CourtGlobal.Globals.Queries(tempQuerySaveHeader.QueryID)
            ' A header is kept only if its status matches, its query exists globally, one of the
            ' case's dockets uses that query, and the user holds the query's access right.
            If (tempQuerySaveHeader.eFinalizeStatus = pStatus) Then
                If (CourtGlobal.Globals.Queries.Where(Function(x) x.QueryID = tempQuerySaveHeader.QueryID).FirstOrDefault Is Nothing = False) Then
                    If tCase.CaseDockets.Where(Function(x) x.QueryID = tempQuerySaveHeader.QueryID).FirstOrDefault() IsNot Nothing Then
                        'make sure user has rights before adding to report
                        If CourtGlobal.Rights.CanAccess(tempquery.AccessRightName) Then
                            ' bCaseAdded is set only when this branch adds the case.
                            If tGlobalCases.Contains(tCase) = False Then
                                bCaseAdded = True
                                tGlobalCases.Add(tCase)
                            End If
                            listQSH.Add(tempQuerySaveHeader)
                        End If
                    End If
                End If
            End If
        Next

        Return tCase

    End Function

    ''' <summary>
    ''' Has the EventHandler signature. It only sets the cancel flag and never clears it.
    ''' </summary>
    Private Sub NextCalendarEventFormCanceled(ByVal sender As Object, ByVal e As System.EventArgs)
        _calendarEventFormCanceled = True
    End Sub
End Class
