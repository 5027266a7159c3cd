' Prints the document for one case process action after checking that it has charges where the
' court type requires them and that a query is configured under its process action type code.
' Queries with a document template go to the Word form. All others build a report tied to the
' action's auto docket, and can either reopen a saved report header or discard it and start fresh.
' The saved header, the docket's documents and the case's header collection form shared state:
' regenerating detaches the header, deletes the docket images and marks the docket, and the case's
' headers are refreshed at the end.
Option Strict On
Option Explicit On

Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.CourtDataLayer
Imports FENRIZA.SharedRemoting

Public Class PrintDoc
    Private Sub New()
    End Sub

    Public Shared Sub PrintDocument(processAction As cCaseProcessAction, Optional ByVal showFormDialog As Boolean = True)
        If processAction Is Nothing Then
            MessageBox.Show("Please select a process action before printing.", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Pending edits on the action are saved before its charges, docket and events are read for
        ' the report.
        processAction.Save()
        Dim chargeCount As Integer = 0
        For Each charge As cCaseCharge In processAction.ParentCase.CaseCharges
            ' A charge counts if it points at this action directly or is listed in the action's
            ' charge links, so either form of link is enough.
            If charge.CaseProcessActionID = processAction.CaseProcessActionID OrElse processAction.CaseProcessActionCaseCharges.ContainsCaseChargeID(charge.ID) Then
                chargeCount += 1
            End If
        Next
        If chargeCount = 0 Then

            ' An action with no charges is refused only when the case's court type presentation
            ' has charges switched on; otherwise it may print without any.
            If processAction.ParentCase IsNot Nothing AndAlso processAction.ParentCase IsNot Nothing AndAlso processAction.ParentCase.CourtTypePresentation IsNot Nothing AndAlso processAction.ParentCase.CourtTypePresentation.Charges Then
                MessageBox.Show("There are no charges selected for this Process Action.", "Select Charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
        End If

        Dim doc As cCaseDocket = processAction.ParentCase.CaseDockets.FindAutoDocket(processAction.ToBaseItem, processAction.ProcessActionType.ProcessActionTypeCode)

        Dim q As cQuery = Globals.Queries.GetQueryByKey(processAction.ProcessActionType.ProcessActionTypeCode)
        If q Is Nothing Then
            MessageBox.Show("This Report has not been configured.", "Report Not Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' A positive template ID sends the action to the Word form with the case event linked to
        ' it (or none), skipping the docket, header and report steps below.
        If q.DocumentTemplateID > 0 Then
            Dim pae As cCaseEvent = processAction.ParentCase.CaseEvents.GetByCaseProcessAction(processAction)
            Dim ev As cEvent = Nothing
            If pae IsNot Nothing Then ev = pae.ParentEvent

            Call frmWordForm.HandleWordQuery(q, (New List(Of FENRIZABaseClassItem) From {processAction}).ToArray, processAction.ParentCase, ev)
        Else

            Dim clk As New cParty(DataBaseShared, GlobalsShared)
            clk.Load(DataBaseShared.CurrentUser.PartyID)

            Dim jdgObj As New cParty(Database, Globals)
            If processAction.PartyJudgeID > 0 Then
                jdgObj.Load(processAction.PartyJudgeID)
            Else
                jdgObj.Load(processAction.ParentCase.JudgeID)
            End If

            Dim qsh As cQuerySaveHeader = Nothing
            If doc IsNot Nothing Then
                ' A saved header can only be found through a docket, so without an auto docket
                ' every print counts as a new report.
                qsh = processAction.ParentCase.QuerySaveHeaders.GetBySourceTableNameSourceTableIDQueryID(doc.GetTableName, doc.ID, q.QueryID)
            End If

            Dim NewReport As Boolean = qsh Is Nothing



            If qsh IsNot Nothing Then
                Dim sbDeleteMsg As New StringBuilder
                sbDeleteMsg.AppendLine(String.Format("This report has already been started and has a status of {0}.", qsh.eFinalizeStatus.ToString))
                sbDeleteMsg.AppendLine("Would you like to regenerate this report?")
                sbDeleteMsg.AppendLine("")
                sbDeleteMsg.AppendLine("Choosing 'Yes' will delete all current information (including signatures)")
                sbDeleteMsg.AppendLine("AND delete any images on the docket.")
                sbDeleteMsg.AppendLine("")
                sbDeleteMsg.AppendLine("Choosing 'No' will display the existing report.")
                Dim result As DialogResult = MessageBox.Show(sbDeleteMsg.ToString, "Report Already Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    ' Negating the source and case IDs means the header no longer matches this
                    ' docket or case in later lookups, but it is still saved as a record.
                    qsh.SourceTableID *= -1
                    qsh.CaseID *= -1


                    ' This will insulate you from calling the same Report more than once.
                    If qsh.ParentCollection IsNot Nothing AndAlso TypeOf qsh.ParentCollection.ParentItem Is cCase AndAlso CType(qsh.ParentCollection.ParentItem, cCase).QuerySaveHeaders.Contains(qsh) Then
                        CType(qsh.ParentCollection.ParentItem, cCase).QuerySaveHeaders.Remove(qsh)
                    End If


                    qsh.Save()

                    ' The docket is known to exist here, since a header is only looked up when one
                    ' was found.
                    For Each d As cDocument In doc.Documents.ToList

                        d.Delete(True)

                    Next
                    doc.Documents.Save()
                    doc.Documents.Clear()
                    doc.DocumentCount = -1
                    doc.Save()

                    qsh = Nothing
                    NewReport = True

                Else
                    NewReport = False

                End If

            End If
            Dim lCaseEventAdded As Boolean = False

            ' A new report asks for a case event when any query field's object name contains
            ' "caseevent" (any case) and the case has no saved header yet for this docket and
            ' query.
            If NewReport Then
                If doc IsNot Nothing Then
                    For Each ef In q.QueryFields
                        If ef.FieldObject.ToLower.IndexOf("caseevent") >= 0 AndAlso Not processAction.ParentCase.QuerySaveHeaders.HasQuerySaveHeader(doc.ToBaseItem, q.QueryID) Then
                            lCaseEventAdded = True
                            Exit For
                        End If
                    Next
                End If
            Else
                lCaseEventAdded = False
                ' Reopening an existing report restores the field values from its saved entries
                ' instead of asking for an event.
                q.QueryFields.LoadQueryFieldsFromQuerySaves(qsh.QuerySaves)
            End If


            Dim rpt As IReport = bReport.CreateReport(q, doc, processAction, qsh)

            rpt.QuerySaveHeader = qsh
            If lCaseEventAdded Then

                Using ef As New frmCaseEvents(processAction.ParentCase)
                    ' The wait cursor is turned off so the event picker can be used, then turned
                    ' back on whatever it was before.
                    Application.UseWaitCursor = False
                    If ef.ShowDialog = DialogResult.OK AndAlso ef.SelectedEvent IsNot Nothing Then
                        rpt.AddBaseItem(ef.SelectedEvent.ToBaseItem, True)

                    End If
                    Application.UseWaitCursor = True
                End Using

            End If
            Dim pactCaseEvent As cCaseEvent = Nothing
            Dim pactEvent As cEvent = Nothing


            Select Case processAction.ParentCase.CourtTypeCode
                Case "CF"

            End Select
            Try
                Dim ptypes As cCourtTypeProcessActionType = Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(processAction.ParentCase.CourtTypeID, processAction.ProcessActionTypeID)
                Dim Signature As Boolean = ptypes.RequiredSignature
            Catch ex As Exception

            End Try

            ' Only new reports get the action, case, clerk and judge attached; a reopened report
            ' takes its data from the saved header.
            If NewReport Then
                ' need to add the cpa to the report
                rpt.AddBaseItem(processAction.ToBaseItem, False)
                rpt.AddBaseItem(processAction.ParentCase.ToBaseItem, False)
                rpt.AddBaseItem(clk.ToBaseItem, "CLKPartyID", True, True)
                rpt.AddBaseItem(jdgObj.ToBaseItem, "JDGPartyID", True, True)

                pactCaseEvent = processAction.ParentCase.CaseEvents.GetByCaseProcessAction(processAction)
                If pactCaseEvent IsNot Nothing Then pactEvent = pactCaseEvent.ParentEvent

            End If
            Printing.ClearPrintVariables()
            Printing.Print(rpt, processAction.ParentCase, pactEvent, showFormDialog, Nothing, False)
        End If
        ' Runs on both the template and report paths so the case sees any header created, saved or
        ' detached above.
        processAction.ParentCase.QuerySaveHeaders.Refresh()
    End Sub
End Class
