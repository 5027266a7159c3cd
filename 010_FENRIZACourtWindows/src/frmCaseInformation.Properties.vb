' Partial form class holding the case window's properties and its handlers for child-control
' events. Most setters save a value in a backing field and then push it to labels, panels, child
' controls or refresh routines, so setting a property changes the screen at once.
' CurrentCaseSelection keeps the shared Globals.CaseListPartyTracker collection in step with the
' selected cases, so other parties can see which cases from a case-list query this user holds. The
' event handlers re-raise docket and note events as the form's own events, switch tabs for the
' general screen, and reload the payment plan tab when a plan changes for the current case.
Imports FENRIZA.Court.Business
Imports CourtConstants.Constants
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports System.IO

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' The setter saves the flag and then passes it to the docket grid only if pnlDocketGrid
    ''' already holds a control keyed "ucCaseDocketGridControl". If that control has not been added
    ''' yet, the value stays only in the field. The cast assumes the control under that key is a
    ''' ucCaseDocketGridControl.
    ''' </summary>
    Public Property AllowClearAttachments As Boolean
        Get
            Return _AllowClearAttachments
        End Get
        Set(value As Boolean)
            _AllowClearAttachments = value

            If Me.pnlDocketGrid.Controls.ContainsKey("ucCaseDocketGridControl") Then
                Dim gridcontrol As ucCaseDocketGridControl = Me.pnlDocketGrid.Controls.Item("ucCaseDocketGridControl")
                gridcontrol.AllowClearAttachments = _AllowClearAttachments
            End If
        End Set
    End Property


    ''' <summary>
    ''' Backed by _CanPasteImages. The setter passes the value to the docket grid and the notes
    ''' control, but only to those that exist at that moment.
    ''' </summary>
    Public Property EnablePasteImages As Boolean
        Get
            Return _CanPasteImages
        End Get
        Set(value As Boolean)
            _CanPasteImages = value
            If _ucCaseDocketGridControl IsNot Nothing Then
                _ucCaseDocketGridControl.EnablePasteImages = value
            End If
            If _ucNotes IsNot Nothing Then
                _ucNotes.EnablePasteImages = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting this also replaces the text shown in lblTCATSError.
    ''' </summary>
    Private Property TCATSError As String
        Get
            Return _TCATSError
        End Get
        Set(ByVal value As String)
            _TCATSError = value
            lblTCATSError.Text = value
        End Set
    End Property

    Private Property OBTSError As String
        Get
            Return _OBTSError
        End Get
        Set(ByVal value As String)
            _OBTSError = value
            lblTCATSError.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Used by CurrentCaseSelection to limit tracker rows to one case-list query. A value of zero
    ''' or less turns off all tracker checks and inserts.
    ''' </summary>
    Public Property ListQueryID As Integer
        Get
            Return _ListQueryID
        End Get
        Set(value As Integer)
            _ListQueryID = value
        End Set
    End Property

    ''' <summary>
    ''' Written by the ActiveProcess setter: it gets the case's active-process text, or an empty
    ''' string when the flag is cleared.
    ''' </summary>
    Public Property FlashTimerText() As String
        Get
            Return _FlashTimerText
        End Get
        Set(value As String)
            _FlashTimerText = value
        End Set
    End Property
    Public Property OtherActiveProcessCasesText() As String
        Get
            Return _otherActiveProcessCasesText
        End Get
        Set(value As String)

            _otherActiveProcessCasesText = value
        End Set
    End Property

    ''' <summary>
    ''' The setter updates the panel visibility helper first and then the label. The plaintiff text
    ''' replaces the defendant text. When the value is set to False the label is not cleared, only
    ''' the panels are hidden. Setting True reads _case, so a case must already be assigned.
    ''' </summary>
    Private Property IsJuvenile() As Boolean
        Get
            Return _bJuvenile
        End Get
        Set(ByVal value As Boolean)

            Dim wasJuvenile As Boolean = _bJuvenile
            _bJuvenile = value

            SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(_bJuvenile)

            If _bJuvenile = True Then
                lblJuvenile.Text = "       JUVENILE DEFENDANT"
                If _case.IsJuvenileWindowsPlaintiff = True Then
                    lblJuvenile.Text = "       PARTY UNDER 18"
                End If
            End If
            ' The flasher starts only on a False to True change. Setting True when the value is
            ' already True does not restart it.
            If value <> wasJuvenile Then
                If value = True Then
                    StartFlasher()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Uses the same visibility helper as IsJuvenile, so whichever of the two setters runs last
    ''' decides whether those panels show.
    ''' </summary>
    Private WriteOnly Property RedactionNeeded() As Boolean

        Set(ByVal value As Boolean)

            _redactionneeded = value

            SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(value)

        End Set
    End Property

    ''' <summary>
    ''' Unlike IsJuvenile, every assignment of True copies _case.ActiveProcessText into
    ''' FlashTimerText and starts the flasher again, even if the value was already True. Setting
    ''' True therefore needs _case to be set.
    ''' </summary>
    Private Property ActiveProcess() As Boolean
        Get
            Return _ActiveProcess
        End Get
        Set(ByVal value As Boolean)

            _ActiveProcess = value

            SetV_pnl_utbActiveProcess_utbConfidentialAddress(_ActiveProcess)
            If value = True Then
                FlashTimerText = _case.ActiveProcessText
                StartFlasher()
            Else
                FlashTimerText = String.Empty
            End If
        End Set
    End Property


    ''' <summary>
    ''' Returns 0 when no case is loaded, so callers can check for zero instead of catching a null
    ''' reference.
    ''' </summary>
    Public ReadOnly Property CaseID As Integer
        Get
            If _case IsNot Nothing Then
                Return _case.ID
            Else
                Return 0
            End If
        End Get
    End Property

    ' Access to current Case object
    Public Property CaseObject As cCase
        Get
            Return _case
        End Get
        ' Public Set assumes that the Business Object is properly configured
        Set(value As cCase)
            ' The handler is removed from the old case before the swap. Otherwise a refresh of a
            ' case the form no longer shows would still call HandleCaseRefresh.
            If _case IsNot Nothing Then
                RemoveHandler _case.CaseRefreshed, AddressOf HandleCaseRefresh
            End If

            _case = value

            If _case IsNot Nothing Then
                AddHandler _case.CaseRefreshed, AddressOf HandleCaseRefresh
            End If

        End Set
    End Property

    ''' <summary>
    ''' In Detail mode the button reads "List", because it shows the mode the button switches to,
    ''' and docket refresh is turned off. In List mode the juvenile, security and redaction panels
    ''' are hidden. After the Select, every mode reruns the interpreter, active-process, print,
    ''' security and alert routines with the current _case, which may be Nothing.
    ''' </summary>
    Public Property ViewMode As eViewMode
        Get
            Return _ViewMode
        End Get
        Set(ByVal value As eViewMode)
            _ViewMode = value
            Select Case _ViewMode
                Case eViewMode.Detail
                    btnDetails.Text = "      List       "
                    btnRefreshDocket.Enabled = False
                    Call SetCaseSecurity()
                Case eViewMode.List
                    btnDetails.Text = "     Details     "
                    btnRefreshDocket.Enabled = True
                    SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(False)
            End Select

            SetInterpreter(_case)
            SetOtherActiveProcessCases(_case)
            RefreshPrintReports()
            SetCaseSecurity()
            SetPartyDispositionAlerts()
            SetPartyAlerts(_case)
        End Set
    End Property

    ''' <summary>
    ''' Print report choices depend on the open mode, so they are rebuilt on every assignment.
    ''' </summary>
    Public Property OpenMode As eOpenMode
        Get
            Return _OpenMode
        End Get
        Set(ByVal value As eOpenMode)
            _OpenMode = value
            RefreshPrintReports()
        End Set
    End Property

    Public Property CurrentCaseSelection As List(Of cCase)
        Get
            Return _ListOfSelectedCases
        End Get
        Set(ByVal value As List(Of cCase))

            Dim blnRefreshed As Boolean = False
            Dim listOfPartyLocksToRemove As New List(Of cCaseListPartyTracker)
            ' First the user's rows for the old selection are released: rows for this query and
            ' the current party whose case is in the old list are deleted and saved.
            If _ListOfSelectedCases IsNot Nothing Then
                Globals.CaseListPartyTracker.Refresh()
                listOfPartyLocksToRemove = (From x In Globals.CaseListPartyTracker
                                                                                  Where x.QueryID = ListQueryID _
                                                                                      AndAlso x.PartyID = CurrentUser.PartyID _
                                                                                      AndAlso _ListOfSelectedCases.Any(Function(b) b.CaseID = x.CaseID)).ToList


                listOfPartyLocksToRemove.ForEach(Sub(x) x.Delete(False))
                Globals.CaseListPartyTracker.Save()

                blnRefreshed = True
            End If

            If value IsNot Nothing Then
                If blnRefreshed = False Then
                    Globals.CaseListPartyTracker.Refresh()
                End If

                ' The conflict check runs only when a query id is set and Globals.Queries returns
                ' a query for it.
                If ListQueryID > 0 Then
                    Dim qry = Globals.Queries(ListQueryID)

                    If qry IsNot Nothing Then
                        ' A HashSet of case ids makes each Contains check in the query below a
                        ' quick lookup.
                        Dim selectedCaseIDs As New HashSet(Of Integer)(value.Select(Function(x) x.CaseID))
                        Globals.CaseListPartyTracker.Refresh()

                        ' The LINQ query is deferred, so Count, the Select in the message and the
                        ' lock dialog each enumerate the tracker again. It matches rows held by
                        ' other parties on the same query.
                        Dim unavailableCases = From x In Globals.CaseListPartyTracker
                                     Where Not x.PartyID = CurrentUser.PartyID _
                                      AndAlso x.QueryID = ListQueryID _
                                      AndAlso selectedCaseIDs.Contains(x.CaseID)

                        If unavailableCases.Count > 0 Then
                            ' Example: the user selects cases 5 and 7, and another party holds
                            ' case 7 on this query. The prompt lists case 7's number and that
                            ' party's login. On Yes, a user with the "CaseListPartyTrackerUnlock"
                            ' right gets the lock dialog, and a user without it gets a message. In
                            ' both cases the code goes on to take the new selection.
                            If MessageBox.Show("The following Case(s): " & System.Environment.NewLine & String.Join(", ", unavailableCases.Select(Function(x) x.CaseNumber & " (" & x.PartyLogin & ")").ToArray) & System.Environment.NewLine & "is currently in use by another party, in the " & qry.QueryKey & " Case List." & System.Environment.NewLine & "Do you want to access this case(s)?", qry.QueryKey, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
                                If CurrentUser.Rights.CanAccess("CaseListPartyTrackerUnlock") Then
                                    Using frmCaseListPartyLocks As New frmCaseListPartyLocks(unavailableCases)
                                        frmCaseListPartyLocks.ShowDialog()
                                    End Using
                                Else
                                    MessageBox.Show("No rights to release Cases from this Case List.")
                                End If
                            Else
                                ' Answering No leaves _ListOfSelectedCases unchanged. The old
                                ' selection's tracker rows deleted above are added back when no
                                ' row exists for that case, and no rows for the new selection are added.
                                Globals.CaseListPartyTracker.Refresh()
                                ' On No, rows are recreated only for old cases that now have no
                                ' row for any party. The code then sets _cancelDisplay and exits
                                ' before _ListOfSelectedCases is assigned.
                                For Each oldLock In listOfPartyLocksToRemove
                                    If Not Globals.CaseListPartyTracker.Any(Function(cls) cls.CaseID = oldLock.CaseID) Then
                                        Dim clpt = New cCaseListPartyTracker(Globals.Database, Globals)
                                        clpt.PartyID = oldLock.PartyID
                                        clpt.QueryID = oldLock.QueryID
                                        clpt.CaseID = oldLock.CaseID
                                        Globals.CaseListPartyTracker.Add(clpt)
                                    End If
                                Next
                                Globals.CaseListPartyTracker.Save()
                                _cancelDisplay = True
                                Exit Property
                            End If
                        End If
                    End If
                End If

                ' The multiple-cases banner shows only when more than one case is selected, for
                ' example "MULTIPLE CASES (3)".
                If value.Count > 1 Then
                    lblMultipleCases.Text = "MULTIPLE CASES (" & value.Count & ")"
                    utbMultipleCases.Visible = True
                    pnl_utbMultipleCases.Visible = True
                Else
                    utbMultipleCases.Visible = False
                    pnl_utbMultipleCases.Visible = False
                End If


                If ListQueryID > 0 Then
                    Globals.CaseListPartyTracker.Refresh()

                    If value.Count > 0 Then
                        ' Rows are added only for cases that have no tracker row at all. The check
                        ' compares CaseID alone, without party or query. Example: the selection is
                        ' {5, 7} and a row already exists for 7, so only case 5 gets a row, owned
                        ' by the current party.
                        For Each i In (From x In value
                                       Where Not Globals.CaseListPartyTracker.Any(Function(cls) cls.CaseID = x.CaseID)
                                       Select x.CaseID)
                            Dim clpt = New cCaseListPartyTracker(Globals.Database, Globals)
                            clpt.PartyID = CurrentUser.PartyID
                            clpt.QueryID = ListQueryID
                            clpt.CaseID = i
                            Globals.CaseListPartyTracker.Add(clpt)
                        Next

                        Globals.CaseListPartyTracker.Save()

                    End If
                End If

            End If

            ' This line is also reached when value is Nothing. In that case the old rows have been
            ' released and the selection is cleared.
            _ListOfSelectedCases = value

        End Set
    End Property

    ''' <summary>
    ''' Adds "_List" to the base name while fgList is visible, so the list view and the detail view
    ''' are reported under different names.
    ''' </summary>
    Public Overrides ReadOnly Property FENRIZAName As String
        Get
            If fgList.Visible Then
                Return MyBase.FENRIZAName & "_List"
            Else
                Return MyBase.FENRIZAName
            End If
        End Get
    End Property

    ' Expose the general sub-control to public code
    Public ReadOnly Property General As ucGeneralScreen
        Get
            Return _generalScreen
        End Get
    End Property

    ''' <summary>
    ''' Reuses the Activated handler with "CaseClosed" as the sender so the form reloads. Any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub _generalScreen_CaseInformationChanged(sender As Object, e As EventArgs) Handles _generalScreen.CaseInformationChanged
        Try
            Call frmCaseInformation_Activated("CaseClosed", EventArgs.Empty)
            MyBase.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A missing tab key throws, and the empty Catch swallows it, so the request is silently
    ''' ignored.
    ''' </summary>
    Private Sub _generalScreen_ShowCaseDocketsTab(sender As Object, e As EventArgs) Handles _generalScreen.ShowCaseDocketsTab
        Try
            utcCase.Tabs("ucCaseDocketGridControl").Selected = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub _generalScreen_ShowChargesTab(sender As Object, e As EventArgs) Handles _generalScreen.ShowChargesTab
        Try
            utcCase.Tabs("ucCharges").Selected = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Looks through the tabs for the key before selecting it, so a parties tab that is absent is
    ''' skipped without raising an exception.
    ''' </summary>
    Private Sub _generalScreen_ShowPartiesTab(sender As Object, e As EventArgs) Handles _generalScreen.ShowPartiesTab
        Try
            For Each tb In utcCase.Tabs
                If tb.Key = "ucCaseParties" Then
                    utcCase.Tabs("ucCaseParties").Selected = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' These handlers pass child-control events up unchanged as the form's own events, for whatever
    ''' code owns the form.
    ''' </summary>
    Private Sub CopyImages(pCasedocketID As Integer, pDocumentSequence As Integer) Handles _ucCaseDocketGridControl.CopyImages

        RaiseEvent CopyFromThisCaseDocket(pCasedocketID, pDocumentSequence)

    End Sub

    Private Sub PasteImages(pCasedocket As cCaseDocket, pDocumentSequence As Integer) Handles _ucCaseDocketGridControl.PasteImages

        RaiseEvent PasteToThisCaseDocket(pCasedocket, pDocumentSequence)

    End Sub

    Private Sub PasteImagesToNote(pCaseNote As cCaseNote, pDocumentSequence As Integer) Handles _ucNotes.PasteImages

        RaiseEvent PasteToThisCaseNote(pCaseNote, pDocumentSequence)

    End Sub


    Private Sub HandleAddAttachment(pStream As Stream, pName As String, redact As Boolean, docketdesc As String, caseDocketID As Integer) Handles _ucCaseDocketGridControl.AddAttachment
        RaiseEvent AddAttachment(pStream, pName, redact, docketdesc, caseDocketID)
    End Sub


    Private Sub HandleClearAttachments() Handles _ucCaseDocketGridControl.ClearAttachments
        RaiseEvent ClearAttachments()
    End Sub

    Private Sub HandleSendEmail() Handles _ucCaseDocketGridControl.SendEmail
        RaiseEvent SendEmail()
    End Sub

    ''' <summary>
    ''' The plan list is refreshed only when this case's CaseID is in the array. An id that appears
    ''' twice causes two refreshes. The tab shows only while HasPaymentPlan is true.
    ''' </summary>
    Private Sub HandlePaymentPlanCreated(ByVal paryCaseIds As Integer())
        If _case IsNot Nothing Then
            Dim refreshedThisCase As Boolean = False

            For caseIdIndex As Integer = 0 To paryCaseIds.Length - 1
                If paryCaseIds(caseIdIndex) = _case.CaseID Then
                    _case.PaymentPlanCases.Refresh()
                    refreshedThisCase = True
                End If
            Next

            If refreshedThisCase Then
                ' We want to refresh the tab, as a payment plan
                ' will be added to the list of this case's payment plans
                utcCase.Tabs("ucPaymentPlans").Visible = _case.HasPaymentPlan
                LoadPaymentPlanTab()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same matching as the created handler. If deleting a plan leaves the case with none, the
    ''' plans tab is hidden, and the selection is cleared and then set to the General tab. This
    ''' keeps the view off the tab that was just hidden.
    ''' </summary>
    Private Sub HandlePaymentPlanDeleted(ByVal paryCaseIds As Integer())
        If _case IsNot Nothing Then
            Dim refreshedThisCase As Boolean = False

            For caseIdIndex As Integer = 0 To paryCaseIds.Length - 1
                If paryCaseIds(caseIdIndex) = _case.CaseID Then
                    _case.PaymentPlanCases.Refresh()
                    refreshedThisCase = True
                End If
            Next

            If refreshedThisCase Then
                ' We want to refresh the tab, as a payment plan
                ' will be removed from the list of this case's payment plans
                utcCase.Tabs("ucPaymentPlans").Visible = _case.HasPaymentPlan
                LoadPaymentPlanTab()

                If Not _case.HasPaymentPlan Then
                    utcCase.SelectedTab = Nothing
                    utcCase.SelectedTab = utcCase.Tabs("General")
                End If
            End If
        End If
    End Sub

End Class
