' Handles the UI events for editing one court case process action. Typed reason codes are resolved
' to lookup descriptions, OBTS number edits are length-checked and need an override, and notes are
' copied into the object. Toolbar clicks go either to report printing or to a save, link and print
' sequence. The multi-case grid is managed by searching for cases to add, removing them, and
' refreshing the charge grid when the selection changes. All handlers share the CaseProcessAction
' object, the fgCases and fgCharges grids, and the global PreserveUserEnteredValues flag, which is
' held True only around print calls. The process action is always saved before related charges
' receive its ID.
Imports System.ComponentModel
Imports System.Constants
Imports C1.C1Excel
Imports CourtDataLayer.clsConnection
Imports FENRIZA.Core
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Core.cSharedGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion

Partial Public Class ucCaseProcessAction
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

#Region "Source Variables"

    Private Enum eCaseCol
        CaseNumber
        DefendantName
    End Enum

    Private Enum eChargeCol
        CaseNumber
        Related
        ChargeCount
        Statute
        Description
        BondAmount
        ReleaseOptions
        ExtraditionRadius
    End Enum

#End Region

#Region "Properties"

    ''' <summary>
    ''' On losing focus, each non-blank code is looked up in the "ProcessActionReason" group by its
    ''' trimmed value. A match contributes its description, and a miss keeps the raw, untrimmed
    ''' token. The entries are joined with CRLF and written back to both the textbox and
    ''' ProcessActionReasonCode.
    ''' </summary>
    Private Sub txtProcessActionReasonCode_LookupCodes(sender As System.Object, e As System.EventArgs) Handles txtProcessActionReasonCode.LostFocus
        Dim sb As New System.Text.StringBuilder
        ' Splitting on CR, LF and comma separately means a CRLF pair yields an empty token between
        ' the two characters, which the Trim check below skips.
        Dim splitChars = (vbCrLf & ",").ToCharArray
        Dim reasonCodes = txtProcessActionReasonCode.Text.Split(splitChars)
        Dim lCL As cLookup
        ' ix counts every token, blanks included, so a line break goes before any kept entry that
        ' is not the very first token. For ",A", the entry "A" has ix = 1 and gets a leading CRLF.
        Dim ix As Integer = 0

        For Each code In reasonCodes
            If code.Trim.Length > 0 Then
                lCL = CourtGlobal.Globals.Lookups.GetByLookupGroupCode("ProcessActionReason", code.Trim)
                If Not lCL Is Nothing Then
                    If ix > 0 Then sb.Append(vbCrLf)
                    sb.Append(lCL.Description)
                Else
                    If ix > 0 Then sb.Append(vbCrLf)
                    sb.Append(code)
                End If
            End If
            ix += 1
        Next

        txtProcessActionReasonCode.Text = sb.ToString
        txtProcessActionReasonCode.ScrollToCaret()
        CaseProcessAction.ProcessActionReasonCode = txtProcessActionReasonCode.Text

    End Sub

#End Region

#Region "Control Events"

    ''' <summary>
    ''' The trimmed OBTS number must be empty or exactly 10 characters, so "123456789" (9
    ''' characters) is rejected and focus returns to the box. A change to an existing non-empty
    ''' stored number needs an override dialog. OK saves the object at once, and cancel restores the
    ''' stored value. When nothing is stored yet, this handler does not write the typed value back.
    ''' </summary>
    Private Sub txtArrestOBTSNumber_Leave(sender As System.Object, e As System.EventArgs) Handles txtArrestOBTSNumber.Leave

        If txtArrestOBTSNumber.Text.Trim.Length <> 0 AndAlso txtArrestOBTSNumber.Text.Trim.Length <> 10 Then
            MessageBox.Show("OBTS Number must be 10 characters in length", "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtArrestOBTSNumber.Focus()
            Exit Sub
        End If

        If CaseProcessAction.ArrestOBTSNumber.Length > 0 AndAlso txtArrestOBTSNumber.Text.Trim <> CaseProcessAction.ArrestOBTSNumber.Trim Then

            Using frm As New frmOverride(CType(CaseProcessAction.ToBaseItem, FENRIZABaseClassItem), "Edit OBTS Number")
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    CaseProcessAction.ArrestOBTSNumber = txtArrestOBTSNumber.Text.Trim
                    CaseProcessAction.Save()
                Else
                    txtArrestOBTSNumber.Text = CaseProcessAction.ArrestOBTSNumber.Trim
                End If
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Copies the notes into the object on every validation and never sets e.Cancel, so focus is
    ''' always allowed to move on.
    ''' </summary>
    Private Sub SaveDataOnValidating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtIssuanceNotes.Validating
        CaseProcessAction.IssuanceNotes = txtIssuanceNotes.Text
    End Sub

    Private Sub HandleReadOnlyBeingSetBySingleUC(sender As Object, e As ReadOnlyBeingSetEventArgs) Handles Me.ReadOnlyBeingSet
        'this event should not be able to set the "readOnly" parameter to false because users can add cases to multi-case capable process-actions in read only mode
        If e.ReadOnly = False Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' The category comes from the clicked item's AccessibleName and the command from its Name,
    ''' both lowercased, so the "processaction" match is case-insensitive. This handles the
    ''' ToolStrip and both print drop-downs.
    ''' </summary>
    Private Sub toolClick(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked, Print.DropDownItemClicked, mnuPrint.DropDownItemClicked
        Dim toolCategory = CStrFromObj(e.ClickedItem.AccessibleName).ToLower
        Dim iQueryID As Integer
        Dim cCC As cCaseCharge
        Dim commandName As String = e.ClickedItem.Name.ToLower

        If toolCategory = "report" Then
            ' A report item's Name must have at least three underscore-separated parts, with the
            ' third being the query ID. "rpt_x_42" gives 42. Fewer parts or a non-numeric third
            ' part makes the index or CInt throw.
            Dim toolSplit() As String = e.ClickedItem.Name.Split("_"c)

            ' PrintReport clears these variables again just before printing. This earlier call
            ' also clears them when the user cancels the event dialog.
            Printing.ClearPrintVariables()
            ' Holds user-entered values while printing. The flag is reset also when PrintReport
            ' throws.
            CourtGlobal.Globals.PreserveUserEnteredValues = True
            Try
                iQueryID = CInt(toolSplit(2))
                PrintReport(iQueryID)
            Finally
                CourtGlobal.Globals.PreserveUserEnteredValues = False
            End Try

        ElseIf commandName = "processaction" Then
            ' Save the process action first so that CaseProcessActionID exists before related
            ' charges are stamped with it. Any exception is logged and reported to the user, since
            ' a failed save leaves the charges unlinked and nothing printed.
            Try
                System.Windows.Forms.Application.UseWaitCursor = True
                CaseProcessAction.Save()

                cCC = Nothing
                ' Only rows whose "Related" cell converts to True and whose UserData is a
                ' cCaseCharge are stamped and saved. Each charge is saved separately, so an
                ' exception partway leaves the earlier charges already linked.
                For Each row As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                    If CBoolFromObj(row("Related")) Then
                        cCC = TryCast(row.UserData, cCaseCharge)
                        If Not cCC Is Nothing Then
                            cCC.CaseProcessActionID = CaseProcessAction.CaseProcessActionID
                            cCC.Save()
                        End If
                    End If
                Next

                ' The flag is True only for the duration of PrintDocument. The Finally block
                ' resets it as well in case PrintDocument throws.
                CourtGlobal.Globals.PreserveUserEnteredValues = True
                PrintDoc.PrintDocument(CaseProcessAction, True)
                CourtGlobal.Globals.PreserveUserEnteredValues = False


            Catch exp As Exception
                CourtGlobal.LogMessage("Printing ProcessAction Failed", exp, TraceEventType.Error, False)
                MessageBox.Show("The process action could not be saved or printed. Related charges may not have been linked.", "Printing Process Action Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                CourtGlobal.Globals.PreserveUserEnteredValues = False
                System.Windows.Forms.Application.UseWaitCursor = False
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Mirrors toolClick for an Infragistics toolbar, reading the category from
    ''' SharedProps.Category and the report ID from the third "_" part of Tool.Key. In the process
    ''' action branch, failures are only logged, with no message shown to the user.
    ''' </summary>
    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
        Dim toolCategory = e.Tool.SharedProps.Category.ToLower
        Dim iQueryID As Integer
        Dim cCC As cCaseCharge

        If toolCategory = "report" Then
            Dim toolSplit() As String = e.Tool.Key.Split("_"c)

            CourtGlobal.Globals.PreserveUserEnteredValues = True
            iQueryID = CInt(toolSplit(2))
            PrintReport(iQueryID)
            CourtGlobal.Globals.PreserveUserEnteredValues = False

        ElseIf String.Compare(e.Tool.Key, "processaction", True) = 0 Then
            Try
                System.Windows.Forms.Application.UseWaitCursor = True
                CaseProcessAction.Save()

                cCC = Nothing
                For Each row As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                    If CBoolFromObj(row("Related")) Then
                        cCC = TryCast(row.UserData, cCaseCharge)
                        If Not cCC Is Nothing Then
                            cCC.CaseProcessActionID = CaseProcessAction.CaseProcessActionID
                            cCC.Save()
                        End If
                    End If
                Next

                CourtGlobal.Globals.PreserveUserEnteredValues = True
                PrintDoc.PrintDocument(CaseProcessAction, True)
                CourtGlobal.Globals.PreserveUserEnteredValues = False

            Catch exp As Exception
                CourtGlobal.LogMessage("Printing ProcessAction Failed", exp, TraceEventType.Error, False)
            Finally
                System.Windows.Forms.Application.UseWaitCursor = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when no process action is loaded, or when the case events dialog is
    ''' cancelled or closed without a selection. Otherwise it prints the query with the process
    ''' action and the chosen event as items. The parent case and its auto docket are passed only
    ''' when available, and the optional flags are forwarded to Printing.Print.
    ''' </summary>
    Public Function PrintReport(piQueryID As Integer, Optional showDialog As Boolean = True, Optional printWithoutDialog As Boolean = False) As cQuerySaveHeader Implements ICaseProcessAction.PrintReport

        If CaseProcessAction Is Nothing Then
            MessageBox.Show("Please select a process action before printing.", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End If

        ' The query is looked up by ID before the dialog opens, so an unknown ID fails even if the
        ' user would have cancelled.
        Dim query As cQuery = CourtGlobal.Globals.Queries(piQueryID)
        Dim clist As New List(Of FENRIZABaseClassItem)
        Dim lRetValue As cQuerySaveHeader = Nothing
        Using frm As New frmCaseEvents(CaseProcessAction.ParentCase)
            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Not frm.SelectedEvent Is Nothing Then
                clist.Add(CaseProcessAction.ToBaseItem)
                clist.Add(frm.SelectedEvent.ToBaseItem)
                Dim lCase As cCase = Nothing
                ' A CaseID of zero or less means no parent case is passed, and therefore no docket
                ' lookup happens.
                If CaseProcessAction.CaseID > 0 Then lCase = CaseProcessAction.ParentCase
                Dim lDocket As cCaseDocket = Nothing
                If Not lCase Is Nothing Then
                    ' The auto docket is matched against this process action and the query's key.
                    lDocket = lCase.CaseDockets.FindAutoDocket(CaseProcessAction, query.QueryKey)
                End If
                Printing.ClearPrintVariables()
                lRetValue = Printing.Print(query, clist.ToArray, lCase, Nothing, lDocket, , , showDialog, printWithoutDialog)
                clist.Clear()
                clist = Nothing
                query = Nothing
                lCase = Nothing
                lDocket = Nothing
            End If
        End Using
        Return lRetValue

    End Function

    ''' <summary>
    ''' All four type-field handlers call CheckToDisableWarrantNumber so the warrant number state
    ''' follows every path by which the type can change. Only ValueChanged writes the new type ID
    ''' into the object.
    ''' </summary>
    Private Sub ttbProcessActionTypeID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbProcessActionTypeID.LostFocus
        CheckToDisableWarrantNumber()
    End Sub

    Private Sub ttbProcessActionTypeID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbProcessActionTypeID.TextChanged
        CheckToDisableWarrantNumber()
    End Sub

    Private Sub ttbProcessActionTypeID_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbProcessActionTypeID.ValueChanged
        ' CIntFromObj converts the control value into an integer before it is stored.
        CaseProcessAction.ProcessActionTypeID = CIntFromObj(ttbProcessActionTypeID.Value)
        CheckToDisableWarrantNumber()
    End Sub

    Private Sub ttbProcessActionTypeID_ValueChangedByThisControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbProcessActionTypeID.ValueChangedByThisControl
        CheckToDisableWarrantNumber()
    End Sub

    ''' <summary>
    ''' Acts only when warrant status stamping is enabled and CheckForCancelStatus is true. It finds
    ''' the "Report" query keyed by the process action type code, then the saved header for that
    ''' query on the generated warrant docket. If that header's FinalizeStatus is 1 or 2, the user
    ''' is asked whether to finalize and overwrite the image. Choosing No leaves everything
    ''' unchanged.
    ''' </summary>
    Private Sub HandleExecuteStatusChanged(sender As Object, e As EventArgs)

        If CourtGlobal.Globals.Settings.EnableWarrantStatusImageStamping AndAlso Not Me.CaseProcessAction Is Nothing Then

            If Me.CaseProcessAction.CheckForCancelStatus Then
                Dim query As cQuery = Nothing
                Dim processActionCode As String = Nothing

                Dim currentQuerySave As cQuerySaveHeader = Nothing
                Dim currentCaseDocketID = Me.CaseProcessAction.GetGeneratedWarrantCaseDocketID

                Dim execStatusKey = CaseProcessAction.ExecuteStatusCode

                If CaseProcessAction.ProcessActionTypeID > 0 And Not Me.CaseProcessAction.ProcessActionType Is Nothing Then
                    processActionCode = Me.CaseProcessAction.ProcessActionType.ProcessActionTypeCode

                    If Not String.IsNullOrEmpty(processActionCode) Then
                        query = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType(processActionCode, "Report")
                    End If

                End If

                ' All three must be present: the report query, the parent case, and a generated
                ' warrant docket ID greater than zero. Otherwise currentQuerySave stays Nothing
                ' and nothing is prompted.
                If Not query Is Nothing AndAlso Not CaseProcessAction.ParentCase Is Nothing AndAlso currentCaseDocketID > 0 Then
                    currentQuerySave = CaseProcessAction.ParentCase.QuerySaveHeaders.GetBySourceTableNameSourceTableIDQueryID("tblCaseDocket", currentCaseDocketID, query.QueryID)
                    query = Nothing
                End If

                If Not currentQuerySave Is Nothing AndAlso (currentQuerySave.FinalizeStatus = 1 Or currentQuerySave.FinalizeStatus = 2) Then
                    If MessageBox.Show($"Are you sure you want to change the execute status on this active process to {Me.CaseProcessAction.ExecuteStatusCode}-{Me.CaseProcessAction.ExecuteStatusDescription}? {Environment.NewLine}Selecting 'YES' will finalize the image and apply the 'RECALL' stamp.",
                             "Change Status for Active Process with Non-Finalized Image?",
                             MessageBoxButtons.YesNo) = DialogResult.Yes Then

                        ' The report is built from the query that the saved header refers to, not
                        ' from the one found above, which has already been set to Nothing.
                        Using iRpt As IReport = bReport.CreateReport(CourtGlobal.Globals.Queries(currentQuerySave.QueryID))

                            iRpt.QuerySaveHeader = currentQuerySave
                            'this is necessary because sometimes the procaction does not have an actual caseDocket, and 'ProcessWarrant' EventHandler is not wired up, which
                            'means that when Print occurs, it will lookup "SourceTable" and will look for tblCase when we clearly don't want the form.
                            'resetting the parentcollection here with the cProcessAction will update accordingly
                            iRpt.SetDestinationObject(Me.CaseProcessAction.ParentCase)
                            iRpt.FinalizeReport(True, False, True)   'kick out and overwrite the old image.
                            ' The header is detached before the Using block disposes the report.
                            iRpt.QuerySaveHeader = Nothing

                        End Using
                        currentQuerySave = Nothing
                    End If   'stop further processing, the whole point of this is to stop executing processes from having recalls issued on their latest images.

                End If

                processActionCode = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks run in order: a type must be selected, it must allow multiple cases (checked only
    ''' when ProcessActionType resolves), and an issued-to party must be set. The first check that
    ''' fails shows its message and stops.
    ''' </summary>
    Private Sub CaseSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaseSearchButton.Click

        Dim frm As New frmSearchCase(Nothing)

        frm.Owner = Me.ParentForm
        If CaseProcessAction.ProcessActionTypeID <= 0 Then
            MessageBox.Show("Please select a ""Process Action Type"" before adding cases to the active process.", "Process Action Type not Selected!", MessageBoxButtons.OK)
            Exit Sub
        End If

        If Not CaseProcessAction.ProcessActionType Is Nothing Then

            If Not CaseProcessAction.ProcessActionType.EnableMultiCase Then
                MessageBox.Show("Please select a valid ""Process Action Type"" before adding cases to the active process.", "Invalid Process Action Type Selected!", MessageBoxButtons.OK)
                Exit Sub
            End If

        End If

        If CaseProcessAction.IssuedToPartyID <= 0 Then
            MessageBox.Show("Please select an ""Issued To"" party before adding additional cases to the active process.", """Issued To"" Party not Selected!", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Auto-search by the issued-to party runs only when a parent case exists. ReturnOnOne =
        ' False keeps the form open even when the search returns a single case.
        If Not CaseProcessAction Is Nothing AndAlso Not CaseProcessAction.ParentCase Is Nothing AndAlso CaseProcessAction.IssuedToPartyID > 0 Then
            frm.AutoSearch = True
            frm.AutoSearchType = frmSearchCase.CaseSearchType.Party
            frm.PartyPIN = CaseProcessAction.IssuedToPartyID
            frm.ReturnOnOne = False
        End If
        frm.SelectType = SelectType.Extended
        frm.btnOK.Text = "Add"
        frm.btnCancel.Text = "Close"

        ' Show is non-modal. This method does not add any cases itself and returns as soon as the
        ' form is shown.
        frm.Show()

    End Sub

#End Region

    ''' <summary>
    ''' The guards skip selection events that arrive after disposal or with no current row. A
    ''' UserData value that is not a cCase reaches SetChargeInfoForCase as Nothing.
    ''' </summary>
    Private Sub fgCases_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCases.AfterSelChange
        If fgCases.IsDisposed Then Exit Sub
        If fgCases.Row < 0 OrElse fgCases.Rows.Count <= 0 Then Exit Sub

        Dim rowIndex = fgCases.Row
        Dim grdRow = fgCases.Rows(rowIndex)
        If grdRow.UserData IsNot Nothing Then
            Dim lCase = TryCast(grdRow.UserData, cCase)
            SetChargeInfoForCase(lCase)
        End If
    End Sub

    ''' <summary>
    ''' Row 0 and no selection (-1) are both refused. A case is also refused when it is the process
    ''' action's own parent case, or when CheckCaseForCPAsWithWarrantNumber reports it for this
    ''' warrant number.
    ''' </summary>
    Private Sub RemoveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveBtn.Click
        Dim lRowIndex = fgCases.Row
        If lRowIndex <= 0 Then
            ShowErrorRemovingCaseMessage()
            Exit Sub
        End If

        Dim lCase As cCase = TryCast(fgCases.Rows(lRowIndex).UserData, cCase)
        Dim bError = False
        ' Or evaluates both conditions, so the warrant check runs even when the parent-case test
        ' already matches.
        If lCase.CaseID = Me.CaseProcessAction.ParentCase.CaseID Or CheckCaseForCPAsWithWarrantNumber(lCase, CaseProcessAction.WarrantNumber) Then bError = True

        Dim newIndex As Integer

        If lRowIndex <= 0 Then
            bError = True
        Else
            ' After removal, the selection moves to the row above. Removing row 3 selects row 2,
            ' and the charge grid is refreshed for that case.
            newIndex = lRowIndex - 1
        End If

        If bError Then
            ShowErrorRemovingCaseMessage()
            Exit Sub
        End If

        ' Any result other than No removes the case. With YesNo buttons, that means Yes.
        If MessageBox.Show("Are you sure you want to remove Case " & lCase.CaseNumber & " from the active process?", "Remove Case from Active Process?", MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.No Then
            fgCases.RemoveItem(fgCases.Row)
            fgCases.Row = newIndex
            lCase = TryCast(fgCases.Rows(newIndex).UserData, cCase)
            SetChargeInfoForCase(lCase)

        End If

    End Sub

End Class
