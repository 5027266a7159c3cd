' Acts on requests raised by the in-court window (InCourt frmMain) for the case information form.
' It covers bond release and motions, overrides, release selection, waiver and lien dialogs,
' printing and email attachments, and pushing the window's case selection into the list grid. It
' also holds a case-location toolbar action and a bulk D6 list action. InCourt_Closed detaches
' every in-court handler, drops the window from _inCourtWindows and re-enables btnInCourt. The
' print handlers share form state: _emailCase tells CapturePDF whether a captured PDF belongs to
' an email, and _casesHandled, _reportsToPrint and the Printing variables are reset after each
' print.
Imports System.Text
Imports FENRIZA.Court.InCourt
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.Misc
Imports FENRIZA.Court.Business

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Incourt events"

    ''' <summary>
    ''' Runs a bond release in stages: work out an override right, ask CanRelease, settle the
    ''' release date, confirm an unassigned bond, then release. A cash-behaving bond goes through
    ''' frmReleaseBond. Any other bond has one check written to the depositor. Each stage can end
    ''' the sub early.
    ''' </summary>
    Private Sub InCourt_ReleaseBond(ByVal caseBond As cCaseBond, bondAction As cBondAction)
        Try

            Dim reason As cLookup = Nothing
            Dim override As Boolean = False
            If caseBond.BondType IsNot Nothing Then
                ' An override is sought only when the bond type needs disposed charges and a
                ' charge is still undisposed. The user must also hold the right, whose key is the
                ' bond type code plus "ReleaseUndisposed" (code "ABC" gives
                ' "ABCReleaseUndisposed").
                If caseBond.BondType.RequireChargesDisposedToRelease Then
                    If Not caseBond.ChargeIsDisposed(False) Then
                        If caseBond.BondType IsNot Nothing AndAlso caseBond.BondType.RequireChargeLink OrElse caseBond.CaseCharge IsNot Nothing Then
                            If CourtGlobal.CheckRights(caseBond.ToBaseItem(), "Release with un-disposed charges", caseBond.BondType.BondTypeCode & "ReleaseUndisposed") Then
                                override = True
                            End If
                        End If
                    End If
                End If
            End If
            ' reason goes to CanRelease along with the override flag. It is then checked for the
            ' InCustody lookup key, which selects both the message path and the release-date rule
            ' below.
            Dim reasonCannotRelease = caseBond.CanRelease(reason, override)
            Dim strMsgBox As New StringBuilder
            ' Non-empty text blocks the release. The one exception is a reason whose key matches
            ' "InCustody" (case-insensitive); then the user may still choose to go ahead.
            If reasonCannotRelease.Length > 0 Then
                If reason IsNot Nothing AndAlso String.Compare(reason.LookupKey, "InCustody", True) = 0 Then
                    'form when in custody
                    strMsgBox.Append(reasonCannotRelease.ToString)
                    strMsgBox.AppendLine()
                    strMsgBox.AppendLine(String.Format("However, it appears that the defendant is in custody at {0}.", reason.Description))
                    strMsgBox.Append("Do you wish to release this bond anyway?")
                    If MessageBox.Show(strMsgBox.ToString, "Defendant In Custody", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                        Exit Sub
                    End If
                Else
                    strMsgBox.AppendLine("This bond cannot be released for the following reason(s):")
                    strMsgBox.Append(reasonCannotRelease.ToString)
                    MessageBox.Show(strMsgBox.ToString, "Cannot Release Bond", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            ' When the action prompts for a date, the dialog starts at the database's current
            ' time, and that value is kept if the dialog is cancelled. On the surety path,
            ' cancelling ends the release. Otherwise the bond computes the date, told whether the
            ' defendant is in custody.
            Dim releaseDate As Date = Nothing
            If bondAction.PromptForActionDate Then
                releaseDate = CourtGlobal.Database.GetCurrentDateTime()
                Using frm As New frmGetDate(bondAction.BondAction, releaseDate)
                    If frm.ShowDialog() = DialogResult.OK Then
                        releaseDate = frm.dtpDate.Value
                    End If
                End Using
            Else
                If caseBond.SuretyBondBehavior Then
                    Using frm As New frmGetDate("Release", releaseDate)
                        If frm.ShowDialog() = DialogResult.OK Then
                            releaseDate = frm.dtpDate.Value
                        Else
                            Exit Sub
                        End If
                    End Using
                Else
                    releaseDate = caseBond.GetReleaseDate(reason IsNot Nothing AndAlso String.Compare(reason.LookupKey, "InCustody", True) = 0, "", "")
                End If
            End If
            Dim worning = New StringBuilder
            ' A bond that is not NonCase and has a CaseID of zero or less needs a Yes to continue.
            ' Answering No clears CanReleaseEstreated before leaving.
            If Not caseBond.NonCase AndAlso caseBond.CaseID <= 0 Then
                worning.Append("This bond has not been assigned to a case. Do you still wish to release this bond?")
                If MessageBox.Show(worning.ToString, "Bond Not Assigned", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    worning.Append("This bond has not been assigned to a case. Do you still wish to release this bond?")
                    caseBond.CanReleaseEstreated = False
                    Exit Sub
                Else
                    worning = New StringBuilder
                End If
            End If

            ' Fees are gathered for both paths, but only the cash path passes them to
            ' frmReleaseBond; the list is cleared afterwards.
            Dim fees As List(Of cCaseFee) = caseBond.GetFeesToPay()
            Dim trans As cTransaction = Nothing
            If caseBond.CashBondBehavior Then

                Using releaseForm As New frmReleaseBond(caseBond, fees)
                    releaseForm.BackColor = CourtConstants.Colors.BaseBlue
                    If releaseForm.ShowDialog() = DialogResult.OK Then
                        Me.Cursor = Cursors.WaitCursor

                        ' The PaymentError handler is attached only around this Release call.
                        ' Payment errors raised during it appear as message boxes, and removing it
                        ' afterwards keeps repeat releases from stacking handlers.
                        AddHandler caseBond.PaymentError, AddressOf ReleaseBond_PaymentError
                        trans = caseBond.Release(releaseDate, releaseForm.DisbursementManager, Nothing, bondAction, releaseForm.MasterFinancial)
                        RemoveHandler caseBond.PaymentError, AddressOf ReleaseBond_PaymentError

                    End If
                End Using

            Else

                Me.Cursor = Cursors.WaitCursor

                ' The single check is for the amount available minus pending checks (500 available
                ' with 200 pending gives 300). It is made out to the depositor object when one
                ' exists, otherwise to the depositor name.
                Dim checkRecipient As cCheckRecipient = Nothing
                If caseBond.Depositor IsNot Nothing Then
                    checkRecipient = New cCheckRecipient(caseBond.Depositor, caseBond.BondAmountAvailable - caseBond.AmountOfPendingChecks)
                Else
                    checkRecipient = New cCheckRecipient(caseBond.DepositorName, caseBond.BondAmountAvailable - caseBond.AmountOfPendingChecks)
                End If

                Dim chksToWrite As New Collections.ObjectModel.Collection(Of cCheckRecipient)
                chksToWrite.Add(checkRecipient)
                ' This Release overload returns text, and non-empty text is shown as the reason
                ' the release did not happen.
                Dim str = caseBond.Release(releaseDate, chksToWrite, False, Nothing, bondAction)
                If str.Length > 0 Then
                    MessageBox.Show(str.ToString, "Cannot Release Bond", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                Me.Cursor = Cursors.Default

            End If

            If fees IsNot Nothing Then
                fees.Clear()
                fees = Nothing
            End If

            ' A check on the bond after release triggers the offer to attach an image to it.
            If caseBond.Check IsNot Nothing Then
                If MessageBox.Show("Do you want to attach an image to this bond check?", "Attach Image to Bond?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Using frm As New frmAttachImageToBondCheck(caseBond.ParentCase, caseBond)
                        frm.ShowDialog()
                    End Using
                End If
            End If
            ' trans is set only on the cash path after an OK dialog, so only those releases can
            ' offer a receipt, and only when the bond type asks for one.
            If trans IsNot Nothing Then
                If caseBond.BondType IsNot Nothing AndAlso caseBond.BondType.PropmptForReceiptOnRelease Then
                    If MessageBox.Show("Print Receipt?", "Print Option", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        trans.PrintReceipt()
                    End If
                End If
            End If
        Finally
            ' Restores the cursor on every exit, including the early Exit Sub paths and
            ' exceptions.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InCourt_MotionBond(ByVal caseBond As cCaseBond)

        ' The motion to set aside is applied only on OK, with the amount entered in the dialog;
        ' the Catch rethrows the exception unchanged.
        Using frm As New frmMotionBond(caseBond)
            Try
                If frm.ShowDialog() = DialogResult.OK Then
                    caseBond.MotionToSetAside(frm.Amount)
                End If

            Catch ex As Exception
                Throw
            End Try
        End Using

    End Sub

#Region "ICP Events"


    ''' <summary>
    ''' ext is ByRef: it is set to True when the override dialog is not confirmed, so the caller can
    ''' stop. On OK it is left as passed in.
    ''' </summary>
    Private Sub InCourt_Override(ByRef ext As Boolean, ByVal item As FENRIZA.SharedRemoting.FENRIZABaseClassItem, ByVal str As String)
        Using frm As New frmOverride(item, str)
            If frm.ShowDialog() <> DialogResult.OK Then
                ext = True
            End If
        End Using
    End Sub

    ''' <summary>
    ''' actionTaken keeps the caller's value when the dialog is cancelled.
    ''' </summary>
    Private Sub InCourt_SelectRelease(ByRef actionTaken As cCaseBondActionTaken, ByVal caseBond As cCaseBond)
        Using frm As New frmSelectRelease(caseBond)
            If frm.ShowDialog() = DialogResult.OK Then
                actionTaken = frm.SelectedAction
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Waiver edits are committed on OK and cancelled otherwise.
    ''' </summary>
    Private Sub InCourt_ShowManageWaives(ByVal currentCase As cCase, ByVal feeID As Integer)
        Using frm As New frmManageWaives(currentCase, feeID, Nothing, Nothing)
            If frm.ShowDialog = DialogResult.OK Then
                frm.WaiveControl.CommitChanges(False)
            Else
                frm.WaiveControl.CancelChanges()
            End If
        End Using
    End Sub

    Private Sub InCourt_ShowManageLiens(ByVal currentCase As cCase)
        Using frm As New frmLienJudgement(currentCase, Nothing, Nothing)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Builds a bare, sizable frmGeneric with no button panel and no icon, hosts the given group
    ''' box in its main container, and hands the form back through the ByRef frm.
    ''' </summary>
    Private Sub ICP_SupplyGenericForm(ByRef frm As Form, ugb As UltraGroupBox)
        frm = New frmGeneric()
        frm.Name = "frmGenericForICP"
        Dim g As frmGeneric = TryCast(frm, frmGeneric)
        g.pnlButtons.Visible = False
        g.FormBorderStyle = FormBorderStyle.Sizable
        g.Icon = Nothing

        g.MainContainer.Controls.Add(ugb)

    End Sub
    Private Sub ICPAddLien(ByVal currentCase As cCase)
        Using frm As New frmAddLien(currentCase, CourtGlobal.Globals)
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        End Using
    End Sub

    'ICP has been closed
    Private Sub InCourt_Closed(sender As Object, e As EventArgs)
        ' Only an InCourt frmMain sender is handled. btnInCourt is re-enabled only when the window
        ' was in _inCourtWindows. All handlers are then removed so the closed window holds no
        ' references to this form. PrintInCourtForm is detached from two events, and
        ' InCourt_ShowAddCaseEvent from both add-event events.
        If sender IsNot Nothing AndAlso TypeOf (sender) Is FENRIZA.Court.InCourt.frmMain Then
            Dim main As FENRIZA.Court.InCourt.frmMain = CType(sender, FENRIZA.Court.InCourt.frmMain)
            If Me._inCourtWindows.Contains(main) Then
                _inCourtWindows.Remove(main)
                btnInCourt.Enabled = True
            End If
            RemoveHandler main.PrintForm, AddressOf PrintInCourtForm
            RemoveHandler main.PrintInCourtForm, AddressOf PrintInCourtForm
            RemoveHandler main.ClearChosenEvents, AddressOf ClearChosenEvents
            RemoveHandler main.SelectionChanged, AddressOf InCourt_SelectionChanged
            RemoveHandler main.ShowReleaseBond, AddressOf InCourt_ShowReleaseBonds
            RemoveHandler main.FormClosed, AddressOf InCourt_Closed
            RemoveHandler main.ShowManageWaives, AddressOf InCourt_ShowManageWaives
            RemoveHandler main.ShowManageLiens, AddressOf InCourt_ShowManageLiens
            RemoveHandler main.ShowAddCaseEvent, AddressOf InCourt_ShowAddCaseEvent
            RemoveHandler main.ShowAddPostBondEvent, AddressOf InCourt_ShowAddCaseEvent
            RemoveHandler main.PayEstreature, AddressOf InCourt_PayEstreature
            RemoveHandler main.ReleaseBond, AddressOf InCourt_ReleaseBond
            RemoveHandler main.MotionBond, AddressOf InCourt_MotionBond
            RemoveHandler main.Override, AddressOf InCourt_Override
            RemoveHandler main.SelectRelease, AddressOf InCourt_SelectRelease
            RemoveHandler main.ShowAddSpecialCaseEvent, AddressOf InCourt_ShowAddSpecialCaseEvent
            RemoveHandler main.ShowProcessAction, AddressOf InCourt_ShowProcessAction
            RemoveHandler main.ShowDocketLookups, AddressOf InCourt_ShowDocketLookups
            RemoveHandler main.ShowSearchCase, AddressOf InCourt_ShowCaseSearch
            RemoveHandler main.PrintInCourtFormWithItems, AddressOf InCourt_PrintInCourtFormWithItems
            RemoveHandler main.ClearAttachments, AddressOf InCourt_ClearAttachments
            RemoveHandler main.SendEmail, AddressOf InCourt_SendEmail
            RemoveHandler main.AddCaseToDocket, AddressOf ICPAddCaseToDocket
            RemoveHandler main.RemoveCaseFromDocket, AddressOf ICPRemoveCaseFromDocket
            RemoveHandler main.ShowCaseHistory, AddressOf ICPShowCaseHistory
            RemoveHandler main.ShowAddLien, AddressOf ICPAddLien
            RemoveHandler main.SupplyGenericForm, AddressOf ICP_SupplyGenericForm
            RemoveHandler main.ShowCaseNotes, AddressOf ICPShowCaseNotes
            RemoveHandler main.OpenSingleCase, AddressOf ICPOpenSingleCase
            RemoveHandler main.RefreshDocketScreen, AddressOf ICPRefreshDocket
        End If


    End Sub

    'Clear out events collected.
    Private Sub ClearChosenEvents()
        _chosenEvents.Clear()
    End Sub

    'email case
    Private Sub InCourt_SendEmail(pCase As cCase, e As EventArgs)
        HandleToMainForm.SendEmail(pCase, Nothing)
    End Sub

    'Clear attachments form email
    Private Sub InCourt_ClearAttachments(sender As Object, e As EventArgs)
        HandleToMainForm.ClearAttachmentsNoQuestion()
    End Sub

    Private Sub InCourt_PrintInCourtFormWithItems(query As cQuery, items As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem), pCase As cCase, pEvent As cEvent, pDestinationObject As SharedRemoting.FENRIZABaseClassItem, printwithoutDialog As Boolean, ByRef qsh As cQuerySaveHeader, Optional capturePDFStream As Boolean = False)

        ' A query with a document template goes to Word and returns at once, skipping the print
        ' cleanup below.
        If query.DocumentTemplateID > 0 Then
            frmWordForm.HandleWordQuery(query, items.ToArray, pCase, pEvent)
            Exit Sub
        End If
        ' When a PDF stream is wanted, _emailCase is set and CapturePDF is passed as the callback,
        ' so the PDF becomes an email attachment. Otherwise _emailCase is cleared and no callback
        ' is passed.
        If capturePDFStream Then
            _emailCase = pCase
            qsh = Printing.Print(query, items.ToArray, pCase, pEvent, pDestinationObject, "", 1, True, printwithoutDialog, capturePDFStream, AddressOf CapturePDF)
        Else
            _emailCase = Nothing
            qsh = Printing.Print(query, items.ToArray, pCase, pEvent, pDestinationObject, "", 1, True, printwithoutDialog, capturePDFStream, Nothing)
        End If

        Printing.ClearPrintVariables()

    End Sub

    Private Sub CapturePDF(pdfStream As System.IO.MemoryStream, description As String, e As System.EventArgs)

        ' The stream is attached only while _emailCase is set. Clearing _emailCase in Finally
        ' means later callbacks for the same print are ignored, even if AddAttachment throws.
        If pdfStream IsNot Nothing AndAlso _emailCase IsNot Nothing Then
            Try
                Dim isPDF As Boolean
                HandleToMainForm.AddAttachment(pdfStream, description, isPDF, description, 0)
            Finally
                _emailCase = Nothing
            End Try
        End If

    End Sub

    Private Sub InCourt_PrintCPA_Type(ByVal processAction As cCaseProcessAction, ByVal pshowDialog As Boolean)
        PrintDoc.PrintDocument(processAction, pshowDialog)
    End Sub

    ''' <summary>
    ''' Prints the query straight through without display, then resets the multi-case print counters
    ''' and shared print variables for the next print.
    ''' </summary>
    Private Sub PrintInCourtForm(ByVal queryId As Integer, ByVal pcCase As cCase, ByVal courtEvent As cEvent, ByRef querySaveHeader As cQuerySaveHeader)
        frmMain.PrintReportNoDisplay(queryId, pcCase, courtEvent, "", 1, querySaveHeader)

        _casesHandled = 0
        _reportsToPrint.Clear()

        Printing.ClearPrintVariables()

    End Sub

    ''' <summary>
    ''' Turns off the application wait cursor once the report form is on screen.
    ''' </summary>
    Private Sub HandleFormShown(sender As Object, e As EventArgs)
        If TypeOf sender Is Form Then
            Application.UseWaitCursor = False
        End If
    End Sub

    Private Sub PrintInCourtForm(ByVal aryQuerySaveHeaders() As cQuerySaveHeader, pGlobalCases As cCases)
        Try
            ' The wait cursor covers report building until frmReport is shown; Finally turns it
            ' off even if the report throws.
            Application.UseWaitCursor = True
            Using frm As New frmReport(aryQuerySaveHeaders, pGlobalCases)
                AddHandler frm.Shown, AddressOf HandleFormShown
                frm.ShowDialog()
            End Using
            _casesHandled = 0
            _reportsToPrint.Clear()
            Printing.ClearPrintVariables()
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the in-court window's case selection into fgList, but only while the grid exists, is
    ''' not disposed and the form is not docked. The sender is kept topmost while the selection and
    ''' grid updates run. Afterwards TopMost is restored and frmCaseInformationLoaded is cleared.
    ''' </summary>
    Private Sub InCourt_SelectionChanged(ByRef sender As FENRIZA.Court.InCourt.frmMain, caseIDs As IEnumerable(Of Integer))

        Dim sw As New Stopwatch
        sw.Start()

        'Case selection from ICP to DM

        If Me.fgList IsNot Nothing AndAlso Not Me.fgList.IsDisposed Then

            If Me.ViewMode <> eViewMode.Dock Then
                sender.TopMost = True

                SelectCases(caseIDs)

                If Me.ViewMode = eViewMode.Dock Then
                    Me.CurrentCaseSelection = SelectedCases(Me.fgList)
                End If
                fgList_AfterRowColChange_DoUpdates()


                sender.TopMost = False
                sender.frmCaseInformationLoaded = False
            End If
        End If
    End Sub

    Private Sub InCourt_ShowReleaseBonds(ByRef caseBond As cCaseBond, ByRef summaryItem As ucSummaryItem, ByRef summary As ucSummary, extraCaseFees As List(Of cCaseFee))
        If summary IsNot Nothing Then
            summary.Cursor = Cursors.WaitCursor
        End If
        ' Uses the globally defined "RELEASE" bond action and the shared PaymentError handler. The
        ' summary display is rebuilt afterwards so it reflects the release.
        ucCaseBond.ReleaseBond(CourtGlobal.Globals.BondActions.GetByBondAction("RELEASE"), caseBond, False, Nothing, Nothing, AddressOf ReleaseBond_PaymentError, Nothing)
        If summary IsNot Nothing Then
            summary.SetupDisplay()
            summary.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub ReleaseBond_PaymentError(ByVal sender As Object, ByVal e As String)
        MessageBox.Show(e, "Release Bond", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

#End Region

#End Region

#Region "Toolbar events"


    ''' <summary>
    ''' The configured case tracker type picks the form: a location trail history for the
    ''' CourtPartnerCaseTracker setting, otherwise the case storage items list.
    ''' </summary>
    Private Sub ShowCaseFileLocationTrail()

        If CourtGlobal.Globals.Settings.CaseTrackerEnabled = cBaseSettings.eCaseTrackerTypes.CourtPartnerCaseTracker Then
            Using frm As New frmLocationTrailHistory(Me._case)
                frm.ShowDialog()
            End Using
        Else

            Using locations As New frmCaseStorageItems(Me._case)
                locations.ShowDialog()
            End Using

        End If
    End Sub

#End Region

#Region "D6Cases in List"
    ''' <summary>
    ''' Sends a D6 notice for every case in the list after one confirmation. Rows are handled one at
    ''' a time, so a failing row is counted and logged without stopping the rest.
    ''' </summary>
    Private Sub D6CasesInList()
        If MessageBox.Show("Process D6 for all cases in this list?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Application.UseWaitCursor = True
            ' DoEvents lets the wait cursor appear before the long loop blocks the UI thread; the
            ' grid is disabled so rows cannot change mid-run.
            Application.DoEvents()
            fgList.Enabled = False
            Dim failedRows As Integer = 0
            Try
                'we know the type of list
                Dim pcase As cCase
                ' Starts at row 1, skipping row 0 of the grid, and reads each case's ID from the
                ' "CaseID" column.
                For rowIndex As Integer = 1 To fgList.Rows.Count - 1
                    pcase = Nothing
                    Try
                        pcase = CourtGlobal.Globals.OpenGlobalCase(FENRIZALib.Conversion.CIntFromObj(fgList.Rows(rowIndex)("CaseID")))
                        pcase.SendD6Notice("", False)
                    Catch ex As Exception
                        failedRows += 1
                        LogMessage(ex.Message, ex, TraceEventType.Error, False)
                    Finally
                        ' The case is closed in Finally whenever it was opened, even if
                        ' SendD6Notice failed.
                        If pcase IsNot Nothing Then
                            CourtGlobal.Globals.CloseGlobalCase(pcase, False)
                        End If
                    End Try

                Next
            Catch ex As Exception
                ' Catches errors outside the per-row handling, such as reading the grid, which end
                ' the loop early.
                LogMessage(ex.Message, ex, TraceEventType.Error, False)
            Finally
                fgList.Enabled = True
                Application.UseWaitCursor = False
                ' The completion message is in Finally. It appears even when cases failed and
                ' then tells how many failed; details are in the log.
                If failedRows > 0 Then
                    MessageBox.Show(String.Format("List Action 'Process D6 for All Cases' Complete. {0} row(s) failed; see the log for details.", failedRows), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show(String.Format("List Action 'Process D6 for All Cases' Complete"), "List Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Try
        End If

    End Sub

#End Region

End Class
