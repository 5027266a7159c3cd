' Opens the in-court touch window from the case information form and handles the requests that
' window raises. ShowInCourtTouch creates the window and routes each of its events to a handler
' method in this class. The handlers open dialogs for process actions, special and scheduled
' events, docket code lookups, case search, docket images, prosecutor recommendations and
' estreature payments, then save the objects they changed. Case search results build up in the
' shared _incourtCaseList field: HandleShowCases fills it and InCourt_ShowCaseSearch hands it back
' by reference.
Imports FENRIZA.Court.InCourt
Imports FENRIZA.Court.lookups
Imports FENRIZA.Court.Datalayer
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports FENRIZA.Court.ReportServices
Imports System.Text
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.Common
Imports FENRIZA.Common.Interfaces

Partial Public Class frmCaseInformation
    Inherits DradaNo.FENRIZAForm

    ''' <summary>
    ''' Only one window is opened: this does nothing unless the In Court button is enabled and
    ''' _inCourtWindows exists and is empty. Once a window is in the list, later calls return
    ''' without opening another.
    ''' </summary>
    Private Sub ShowInCourtTouch()
        System.Windows.Forms.Application.UseWaitCursor = False
        If btnInCourt.Enabled AndAlso _inCourtWindows IsNot Nothing AndAlso _inCourtWindows.Count = 0 Then
            Try
                If (_inCourtWindows IsNot Nothing) Then
                    Me.SuspendLayout()
                    Dim form As New FENRIZA.Court.InCourt.frmMain(CourtDocketManager)
                    ' The form is added to the list before any handler is wired, so the list count
                    ' blocks a second window from this point on.
                    _inCourtWindows.Add(form)
                    AddHandler form.PrintForm, AddressOf PrintInCourtForm
                    ' PrintForm and PrintInCourtForm both go to the same handler.
                    AddHandler form.PrintInCourtForm, AddressOf PrintInCourtForm
                    AddHandler form.ClearChosenEvents, AddressOf ClearChosenEvents
                    AddHandler form.SelectionChanged, AddressOf InCourt_SelectionChanged
                    AddHandler form.ShowReleaseBond, AddressOf InCourt_ShowReleaseBonds
                    AddHandler form.FormClosed, AddressOf InCourt_Closed
                    AddHandler form.ShowManageWaives, AddressOf InCourt_ShowManageWaives
                    AddHandler form.ShowManageLiens, AddressOf InCourt_ShowManageLiens
                    AddHandler form.ShowAddCaseEvent, AddressOf InCourt_ShowAddCaseEvent
                    ' The post-bond event uses the same handler as a plain case event; its
                    ' optional caseBond argument is how the new event gets linked to a bond.
                    AddHandler form.ShowAddPostBondEvent, AddressOf InCourt_ShowAddCaseEvent
                    AddHandler form.PayEstreature, AddressOf InCourt_PayEstreature
                    AddHandler form.ReleaseBond, AddressOf InCourt_ReleaseBond
                    AddHandler form.MotionBond, AddressOf InCourt_MotionBond
                    AddHandler form.Override, AddressOf InCourt_Override
                    AddHandler form.SelectRelease, AddressOf InCourt_SelectRelease
                    AddHandler form.ShowAddSpecialCaseEvent, AddressOf InCourt_ShowAddSpecialCaseEvent
                    AddHandler form.ShowProcessAction, AddressOf InCourt_ShowProcessAction
                    AddHandler form.ShowDocketLookups, AddressOf InCourt_ShowDocketLookups
                    AddHandler form.ShowDocketImages, AddressOf InCourt_ShowDocketImages
                    AddHandler form.ShowRecommendation, AddressOf InCourt_ShowProsecutorRecommendation
                    AddHandler form.ShowSearchCase, AddressOf InCourt_ShowCaseSearch
                    AddHandler form.PrintCPA_Type, AddressOf InCourt_PrintCPA_Type
                    AddHandler form.PrintInCourtFormWithItems, AddressOf InCourt_PrintInCourtFormWithItems
                    AddHandler form.ClearAttachments, AddressOf InCourt_ClearAttachments
                    AddHandler form.SendEmail, AddressOf InCourt_SendEmail
                    AddHandler form.AddCaseToDocket, AddressOf ICPAddCaseToDocket
                    AddHandler form.RemoveCaseFromDocket, AddressOf ICPRemoveCaseFromDocket
                    AddHandler form.ShowCaseHistory, AddressOf ICPShowCaseHistory
                    AddHandler form.ShowAddLien, AddressOf ICPAddLien
                    AddHandler form.SupplyGenericForm, AddressOf ICP_SupplyGenericForm
                    AddHandler form.ShowCaseNotes, AddressOf ICPShowCaseNotes
                    AddHandler form.OpenSingleCase, AddressOf ICPOpenSingleCase
                    AddHandler form.ShowPendingDocuments, AddressOf ICPShowPendingDocuments
                    AddHandler form.RefreshDocketScreen, AddressOf ICPRefreshDocket

                    ' The button is disabled before the window is shown, which is the second guard
                    ' against opening a duplicate.
                    btnInCourt.Enabled = False
                    form.Show()
                    Me.ResumeLayout()
                End If
            Catch ex As Exception
                Throw
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A processActionID of -1 creates a new process action; any other value picks an existing one
    ''' from the case's collection. A new action gets the case's judge, the case ID and the
    ''' database's current time as its order date. Its other defaults come from the first court-type
    ''' process action type whose court type and action type both match. If no entry matches, the
    ''' new action keeps only those three values.
    ''' </summary>
    Private Sub InCourt_ShowProcessAction(ByVal currentCase As cCase, ByVal processActionID As Integer, Optional ByVal processActionTypeID As Integer = 0)
        Dim processAction As cCaseProcessAction = Nothing
        Dim newWarrant As Boolean = False
        If (processActionID = -1) Then
            processAction = currentCase.CaseProcessActions.CreateNew
            processAction.PartyJudgeID = currentCase.CaseProcessActions.ParentCase.JudgeID
            processAction.CaseID = currentCase.CaseID
            processAction.OrderDate = DataBase.GetCurrentDateTime
            For Each pType As cCourtTypeProcessActionType In CourtGlobal.Globals.CourtTypeProcessActionTypes
                If (pType.CourtTypeID = currentCase.CourtTypeID) AndAlso (pType.ProcessActionTypeID = processActionTypeID) Then
                    With processAction
                        ' The issued-to party is set only when the type names a party type and the
                        ' case has a party of that type.
                        If (pType.IssueToPartyType.Length > 0) AndAlso (currentCase.CaseParties.GetByCasePartyType(pType.IssueToPartyType) IsNot Nothing) Then
                            .IssuedToPartyID = currentCase.CaseParties.GetByCasePartyType(pType.IssueToPartyType).PartyID
                        End If
                        .ProcessActionTypeID = pType.ProcessActionTypeID
                        .ProcessActionReasonCode = pType.DefaultProcessActionReasonCode
                        .ExecuteStatusCode = pType.InitialStatusCode
                        ' The execute date comes from the local clock, while the order date above
                        ' comes from the database.
                        .ExecuteDate = Date.Now
                        .Method = pType.Method
                        .ExecuteAgencyPartyID = pType.ExecutingAgencyPartyID
                        .ExecuteOfficerPartyID = pType.ExecutingOfficerPartyID
                        .SetBondAmount = pType.BondAmount
                        .ReleaseOptions = pType.ReleaseOptions
                        ' Every case charge is attached to the action and given the type's release
                        ' option and extradition radius.
                        For Each cc As cCaseCharge In currentCase.CaseCharges
                            .AddCPACaseCharge(cc)
                            .SetReleaseOptionOnCPACC(cc, pType.ChargeReleaseOptions)
                            .SetExtraditionRadiusOnCPACC(cc, pType.ChargeExtraditionRadius)
                        Next
                    End With
                    ' Only the first matching type is applied.
                    Exit For
                End If
            Next
            ' A new action is saved before the dialog opens, so a cancel has to undo that save
            ' (see below).
            processAction.Save()
            newWarrant = True
        Else
            processAction = currentCase.CaseProcessActions(processActionID)
        End If
        If processAction IsNot Nothing Then
            Using form As New frmAddEditWarrant(processAction)
                ' The dialog takes on this form's read-only state.
                form.ReadOnly = Me.ReadOnly
                If form.ShowDialog = DialogResult.OK Then
                    processAction.Save()
                    If currentCase IsNot Nothing Then
                        ' Charge edits made in the dialog are saved only when the case's court
                        ' type presents charges.
                        If currentCase.CourtType.CourtTypePresentation.Charges Then
                            form.ucCaseProcessAction.SaveCaseCharges()
                        End If
                    End If
                ElseIf newWarrant Then
                    ' Cancelling a newly created action deletes it and clears CaseProcessActionID
                    ' on the charges linked to this action.
                    Dim deletedActionID As Integer = processAction.CaseProcessActionID
                    processAction.Delete(True)
                    currentCase.CaseProcessActions.Save()
                    For Each cc As cCaseCharge In currentCase.CaseCharges
                        If cc.CaseProcessActionID = deletedActionID Then
                            cc.CaseProcessActionID = 0
                            cc.Save()
                        End If
                    Next
                End If
                ' The case is saved whatever the dialog result, including a cancel on an existing
                ' action.
                currentCase.Save()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts with the case's judge and lists only special events for the case's court
    ''' type. On OK the event is activated, saved, scheduled on the case and disposed, and then the
    ''' case events are saved. A cancel saves nothing.
    ''' </summary>
    Private Sub InCourt_ShowAddSpecialCaseEvent(ByVal currentCase As cCase)
        Using form As New frmAddSpecialEvent
            form.EventObject.JudgeID = currentCase.JudgeID
            form.SpecialEventsControl.DisplayForCourtTypeID = currentCase.CourtTypeID
            If form.ShowDialog = DialogResult.OK Then
                With form.EventObject
                    .Active = True
                    .Save()
                    currentCase.ScheduleCaseEvent(form.EventObject)
                    .Dispose()
                End With
                currentCase.CaseEvents.Save()
            End If
        End Using
    End Sub

    Public Sub InCourt_ShowDocketLookups(ByVal caseDockets As cCaseDockets, ByVal docketTextBox As FENRIZA.Court.CourtControls.DocketEntryTextBox)
        Dim frm As DradaNo.frmLookup
        ' InitLookupForm returns Nothing when field defaults for tblCaseDocket are missing; that
        ' leads to the warning below.
        frm = InitLookupForm("tblCaseDocket", "DocketCodeID")
        If frm IsNot Nothing Then
            ' The choices are the case's court-type docket codes when a court type is set (ID
            ' greater than 0), otherwise the global list.
            If (caseDockets.ParentCase.CourtTypeID > 0) Then
                frm.DataSource = caseDockets.ParentCase.CourtType.DocketCodes
            Else
                frm.DataSource = CourtGlobal.Globals.DocketCodes
            End If
            If frm.ShowDialog = DialogResult.OK Then
                ' The selected ID is looked up in the global docket codes even when the choices
                ' came from the court type's list.
                Dim docket As cDocketCode = Globals.DocketCodes(FENRIZALib.Conversion.CIntFromObj(frm.SelectedValue))
                docketTextBox.SetDocketCode(docket.DocketCode)
                ' The text box fills in its own DocketCodeID from the code. Its text is replaced
                ' with the docket text only when that ID is positive and a fresh load of the
                ' record returns a positive result.
                If docketTextBox.DocketCodeID > 0 Then
                    Dim docketObj As New cDocketCode(Globals.Database, Globals)
                    If docketObj.Load(docketTextBox.DocketCodeID) > 0 Then
                        docketTextBox.Text = docketObj.DocketText
                    End If
                End If
            End If
        Else
            MessageBox.Show("Cannot Launch Docket Code Lookup." & vbNewLine & "Field Defaults Have not been set up for tblCaseDocket.DocketCode!", "tblFieldDefaults Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Opens the case search set to search at once by the given party, with several rows selectable
    ''' and the buttons relabelled Add and Close. Each time the dialog raises ShowCases,
    ''' HandleShowCases adds to _incourtCaseList, and the handler is removed after the dialog
    ''' closes.
    ''' </summary>
    Public Sub InCourt_ShowCaseSearch(partyID As Integer, ByRef listResults As List(Of Integer))
        Using form As New frmSearchCase(Nothing)
            form.AutoSearch = True
            form.AutoSearchType = frmSearchCase.CaseSearchType.Party
            form.PartyPIN = partyID
            form.ReturnOnOne = False
            form.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
            form.btnOK.Text = "Add"
            form.btnCancel.Text = "Close"
            form.SearchMode = frmSearchCase.eSearchMode.Standard
            AddHandler form.ShowCases, AddressOf HandleShowCases
            form.ShowDialog()
            RemoveHandler form.ShowCases, AddressOf HandleShowCases
        End Using
        ' listResults receives the shared list itself, not a copy. Nothing here clears the list,
        ' so IDs build up across searches. If no case was ever added, the field may still be
        ' Nothing.
        listResults = _incourtCaseList
    End Sub

    ''' <summary>
    ''' The list is created on first use, and IDs already in it are skipped. For example, a list of
    ''' {5, 7} and an event with {7, 9} gives {5, 7, 9}.
    ''' </summary>
    Private Sub HandleShowCases(sender As Object, ev As CaseSearchEventArgs)
        If _incourtCaseList Is Nothing Then
            _incourtCaseList = New List(Of Integer)
        End If

        For Each caseID As Integer In ev.CaseIDs
            If Not _incourtCaseList.Contains(caseID) Then
                _incourtCaseList.Add(caseID)
            End If
        Next
    End Sub

    Public Sub InCourt_ShowDocketImages(cd As cCaseDocket, pcase As cCase)
        ' The form switches to the given case only when no case is shown or a different case is
        ' shown.
        If (_case Is Nothing) OrElse (_case.CaseID <> pcase.CaseID) Then
            DisplayCase(pcase, False)
        End If

        ' The tab key is compared in lower case, so a differently cased key still counts as the
        ' docket tab.
        If (Me.utcCase.SelectedTab Is Nothing) OrElse (utcCase.SelectedTab.Key.ToLower <> "uccasedocketgridcontrol") Then
            DisplayTab("uccasedocketgridcontrol")
        End If

        ' The selection is the docket row whose ID matches the given entry, or Nothing when no row
        ' matches; the flyout then opens.
        _ucCaseDocketGridControl.DocketSelection = _ucCaseDocketGridControl.CaseDockets.Where(Function(bo) bo.CaseDocketID = cd.CaseDocketID).FirstOrDefault
        _ucCaseDocketGridControl.Flyout_Flyin(300, 200)

    End Sub

    Public Sub InCourt_ShowProsecutorRecommendation(cc As cCaseCharge, pcase As cCase)
        ' A null charge is ignored. On OK, the recommendation is copied into the charge's sentence
        ' and then the charge is saved.
        If Not cc Is Nothing Then
            Using ucrec As New frmProsecutorRecommendation(cc)
                If (ucrec.ShowDialog = DialogResult.OK) Then
                    cc.ApplyRecommendationToSentence()
                    cc.Save()
                End If
            End Using
        End If
    End Sub

    Private Sub InCourt_ShowAddCaseEvent(ByVal currentCase As cCase, Optional ByVal caseBond As cCaseBond = Nothing)
        Dim partyjudge As cPartyJudge = Nothing
        ' The judge is looked up only for a positive JudgeID; otherwise the dialog gets Nothing.
        If currentCase.JudgeID > 0 Then
            partyjudge = CourtGlobal.Globals.PartyJudges(currentCase.JudgeID)
        End If
        Dim ev As cCaseEvent = Nothing
        Dim be As cEvent = Nothing
        Using form As New frmNextEvent2(partyjudge, be, currentCase.CourtTypeID, 0, False)
            form.DisplayMode = frmNextEvent2.eDisplayMode.SelectEvents
            form.CaseToScheduleEventFor = currentCase
            If form.ShowDialog() = DialogResult.OK Then
                ' Every selected event is scheduled, and ev keeps only the last one.
                For Each evnt As cEvent In form.SelectedEvents
                    ev = currentCase.ScheduleCaseEvent(evnt)
                Next
            End If
        End Using
        ' Case events are saved even when the dialog was cancelled.
        currentCase.CaseEvents.Save()
        ' A bond, when one is passed, is linked to the last event scheduled, and only when at
        ' least one was scheduled.
        If Not caseBond Is Nothing AndAlso ev IsNot Nothing Then
            caseBond.CaseEventID = ev.CaseEventID
            caseBond.Save()
        End If
    End Sub

    Private Sub InCourt_PayEstreature(caseBond As cCaseBond)
        Try
            Dim paymentTypeID As Integer = 0
            Dim refNumber As String = String.Empty
            Dim pay As cTransactionPayment = Nothing
            ' A payment is taken only when the bond type does not save a pay-estreature
            ' transaction and the bond amount is above zero. The amount is fixed at the bond
            ' amount, and a cancel leaves the method before any estreature is recorded.
            If caseBond.BondType.SavePayEstreatureTransaction = False AndAlso caseBond.BondAmount > 0D Then
                Using paymentForm As New frmAddPayment(caseBond.BondAmount, New List(Of cCase))
                    paymentForm.btnAdd.Visible = False
                    paymentForm.txtPaymentAmount.ReadOnly = True
                    If paymentForm.ShowDialog = DialogResult.OK Then
                        paymentTypeID = paymentForm.Payment.PaymentTypeID
                        refNumber = paymentForm.Payment.ReferenceNumber
                        pay = paymentForm.Payment
                    Else
                        Exit Sub
                    End If
                End Using
            End If


            ' With no payment taken, the payment type ID stays 0 and the reference stays empty,
            ' and these values are passed on as they are.
            Dim tran As cTransaction = caseBond.PayEstreature(CourtGlobal.Globals.PaymentTypes.GetByPaymentTypeID(paymentTypeID), refNumber, pay)
            ' The immediate-payment result is handled only when a payment type was actually
            ' chosen. Every other path, including a zero bond amount where no payment was taken,
            ' shows the pending-transaction message.
            If caseBond.BondType.SavePayEstreatureTransaction = False AndAlso paymentTypeID > 0 Then
                If tran IsNot Nothing AndAlso tran.eStatus = eTransactionStatus.Failure Then
                    MessageBox.Show(tran.Comment, "Failed Payment", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf Not tran Is Nothing AndAlso MessageBox.Show("Print Receipt?", "Print Receipt?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The receipt is printed from the "Receipt" query with the transaction as the
                    ' only item, one copy.
                    Printing.Print(Globals.Queries.GetQueryByKey("Receipt"), New List(Of SharedRemoting.FENRIZABaseClassItem)({tran.ToBaseItem}).ToArray, caseBond.ParentCase, Nothing, Nothing, "", 1S, True, False, False, Nothing)
                End If
            Else
                Dim sb As New StringBuilder
                sb.AppendLine("A pending transaction has been created for this bond")
                sb.AppendLine("When the transaction is cashiered, this bond's status will change appropriately.")
                MessageBox.Show(sb.ToString, "Pending Transaction Created", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' The exception is rethrown unchanged, so the caller sees the original error.
            Throw
        End Try
    End Sub

End Class
