' Lets the user pick which case record an update should apply to, and keeps the grid rows in step
' when court results change. The two chooser routines fill the tree of a frmChooseItem dialog.
' Each node key is the table name without "tbl" followed by the record ID, and each node's Tag
' holds the item it shows. One routine lists the parent items of several collections as a flat
' list. The other rebuilds each item's ancestry from its cCase downward, so items that share
' ancestors share branches. Handlers on the lazily created docket manager write new descriptions
' into matching fgList rows, and a shared routine produces Word documents for court-result
' reports.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win
Imports FENRIZA.Court.Business.cBaseCase
Imports FENRIZALib

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Declarations"
#End Region

#Region "Event Operations"
    ''' <summary>
    ''' Returns the collection whose ParentItem the user picks. The result is Nothing when the list
    ''' is empty, the dialog is cancelled, no parent matches the pick, or an error is reported
    ''' through ShowError. Node keys follow the table-plus-ID rule: for a table "tblCaseFee" and ID
    ''' 12, the key is "CaseFee12" and the label starts "CaseFee: ".
    ''' </summary>
    Private Shared Function DisplayCollectionParentItemsForUserToChoose(ByRef pList As List(Of IPTGBaseClassCollection)) As IPTGBaseClassCollection

        Try

            Dim mchooseList As New List(Of FENRIZABaseClassItem)
            For Each mitem As IPTGBaseClassCollection In pList
                mchooseList.Add(mitem.ParentItem)
            Next

            ' Returning here avoids opening an empty dialog.
            If mchooseList.Count = 0 Then Return Nothing

            Using mfrmChooseItem As New frmChooseItem
            mfrmChooseItem.Text = "Which Item Should Be Updated?"
            With mfrmChooseItem.tvItems
                For Each mitem As FENRIZABaseClassItem In mchooseList
                    Dim mnode As TreeNode = Nothing
                    Dim instr As String = String.Empty
                    ' Select Case True runs the first branch whose TypeOf test holds. Dockets,
                    ' charges and fees look up their display code in the Globals tables by the ID
                    ' stored in the named field.
                    Select Case True
                        Case TypeOf mitem Is cCaseDocket
                            instr = "DocketCodeID"
                            mnode = .Nodes.Add(mitem.GetTableName.Replace("tbl", "") & mitem.ID, mitem.GetTableName.Replace("tbl", "") & ": " & Globals.DocketCodes(CIntFromObj(mitem.FieldByName(instr))).DocketCode)

                        Case TypeOf mitem Is cCaseEvent
                            instr = "EventID"
                            ' The event record is loaded only to read its type code and judge name
                            ' for the label, and is disposed once the node exists.
                            Dim mcaseevent As New cEvent(Database, Globals)
                            mcaseevent.Load(CIntFromObj(mitem.FieldByName(instr)))
                            mnode = .Nodes.Add(mitem.GetTableName.Replace("tbl", "") & mitem.ID, mitem.GetTableName.Replace("tbl", "") & ": " & mcaseevent.EventTypeCode & " Judge: " & mcaseevent.JudgeName)
                            mcaseevent.Dispose()
                        Case TypeOf mitem Is cCaseCharge
                            instr = "StatuteID"
                            mnode = .Nodes.Add(mitem.GetTableName.Replace("tbl", "") & mitem.ID, mitem.GetTableName.Replace("tbl", "") & ": " & Globals.Statutes(CIntFromObj(mitem.FieldByName(instr))).StatuteShortDescription)
                        Case TypeOf mitem Is cCaseFee
                            instr = "FeeID"
                            mnode = .Nodes.Add(mitem.GetTableName.Replace("tbl", "") & mitem.ID, mitem.GetTableName.Replace("tbl", "") & ": " & Globals.Fees(CIntFromObj(mitem.FieldByName(instr))).FeeCode)
                    End Select

                    mnode.Tag = mitem
                Next

            End With

            If mfrmChooseItem.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim mselectedItem As FENRIZABaseClassItem = mfrmChooseItem.SelectedItem

                ' The chosen item is mapped back to its collection by Equals on ParentItem. If
                ' nothing matches, the loop ends and control reaches the final Return Nothing.
                For Each mItem As IPTGBaseClassCollection In pList
                    If mItem.ParentItem.Equals(mselectedItem) Then
                        Return mItem
                    End If
                Next
            Else
                Return Nothing
            End If
            End Using

        Catch ex As Exception
            Call ShowError(ex, "")
        End Try
        Return Nothing

    End Function

    ''' <summary>
    ''' Builds a tree from each non-Nothing item up to its owning cCase and returns the item the
    ''' user selects. An item whose parent chain ends before reaching a cCase is left out entirely.
    ''' Nodes are found by key before being added, so a case or charge shared by several items
    ''' appears once, with all of their branches beneath it.
    ''' </summary>
    Private Shared Function DisplayItemsForUserToChoose(ByRef pListOfBaseItems As List(Of FENRIZABaseClassItem)) As FENRIZABaseClassItem
        Dim mResultItem As FENRIZABaseClassItem = Nothing
        Try

            Using mfrmChooseItem As New frmChooseItem
            mfrmChooseItem.Text = "Which Item Should Be Updated?"
            With mfrmChooseItem.tvItems
                For Each mFENRIZABaseClassitem As FENRIZABaseClassItem In pListOfBaseItems
                    If mFENRIZABaseClassitem IsNot Nothing Then
                        Dim myBaseItem As FENRIZABaseClassItem = mFENRIZABaseClassitem
                        Dim myBaseItemList As New List(Of FENRIZABaseClassItem)
                        ' The chain is collected from the item upward. For example, a fee owned by
                        ' a charge owned by a case gives the list [fee, charge, case].
                        Do Until TypeOf myBaseItem Is cCase
                            myBaseItemList.Add(myBaseItem)
                            ' Jumping past the rest of the loop body throws away the partial
                            ' chain, so none of its nodes are added.
                            If myBaseItem.ParentCollection Is Nothing OrElse myBaseItem.ParentCollection.ParentItem Is Nothing Then
                                GoTo NextFENRIZABaseItem
                            End If
                            myBaseItem = myBaseItem.ParentCollection.ParentItem
                        Loop

                        myBaseItemList.Add(myBaseItem)
                        ' Walking the list backwards adds the case first. In the example, index 2
                        ' (case) becomes the root, then the charge goes under it, then the fee
                        ' under the charge.
                        Dim myStart As Integer = myBaseItemList.Count - 1
                        Dim mnode As TreeNode = Nothing
                        For myIndex As Integer = myStart To 0 Step -1
                            Dim myFENRIZABaseClassItem As FENRIZABaseClassItem = myBaseItemList(myIndex)
                            Dim displayNode As TreeNode = Nothing
                            Dim instr As String = String.Empty

                            ' Once a parent node exists, only its children are searched by key. An
                            ' existing node is reused, so a second item under the same charge
                            ' joins the charge's branch.
                            If mnode IsNot Nothing Then

                                displayNode = mnode.Nodes(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID)
                                If displayNode Is Nothing Then
                                    Select Case True
                                        Case TypeOf myFENRIZABaseClassItem Is cCaseDocket
                                            instr = "DocketCodeID"
                                            Dim myDocket As cCaseDocket = myFENRIZABaseClassItem
                                            displayNode = mnode.Nodes.Add(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID, myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & ": " & myDocket.DocketDate & ", " & Globals.DocketCodes(myDocket.DocketCodeID).DocketCode & ", " & myDocket.DocketText)
                                        Case TypeOf myFENRIZABaseClassItem Is cCaseEvent
                                            instr = "EventID"
                                            Dim myEvent As New cEvent(Database, Globals)
                                            myEvent.Load(CIntFromObj(myFENRIZABaseClassItem.FieldByName(instr)))
                                            displayNode = mnode.Nodes.Add(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID, myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & ": " & myEvent.EventTypeCode & " Judge: " & myEvent.JudgeName)
                                            myEvent.Dispose()

                                        Case TypeOf myFENRIZABaseClassItem Is cCaseCharge
                                            ' Charges are labelled from the item's
                                            ' CurrentPhaseStatuteDescription field rather than
                                            ' through a Statutes lookup as in the flat chooser.
                                            instr = "CurrentPhaseStatuteID"
                                            displayNode = mnode.Nodes.Add(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID, myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & ": " & myFENRIZABaseClassItem.FieldByName("CurrentPhaseStatuteDescription").ToString)
                                        Case TypeOf myFENRIZABaseClassItem Is cCaseFee
                                            instr = "FeeID"
                                            displayNode = mnode.Nodes.Add(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID, myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & ": " & Globals.Fees(CIntFromObj(myFENRIZABaseClassItem.FieldByName(instr))).FeeCode)
                                        ' A cCase below the top of a chain is added to the root
                                        ' nodes, not under the current node.
                                        Case TypeOf myFENRIZABaseClassItem Is cCase
                                            instr = "CaseNumber"
                                            displayNode = .Nodes.Add(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID, myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & ": " & myFENRIZABaseClassItem.FieldByName(instr).ToString)
                                        Case TypeOf myFENRIZABaseClassItem Is cCaseParty
                                            instr = "DisplayName"
                                            displayNode = mnode.Nodes.Add(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID, myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & ": " & (CType(myFENRIZABaseClassItem, cCaseParty)).Party.DisplayName)
                                        Case Else
                                            ' Any other type is labelled by its ID alone, so
                                            ' parents of unlisted types still appear in the path.
                                            displayNode = mnode.Nodes.Add(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID, myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & ": " & myFENRIZABaseClassItem.ID.ToString)
                                    End Select
                                    ' The Tag carries the item itself, and the Name repeats the
                                    ' key so that later Nodes(key) lookups find this node.
                                    displayNode.Tag = myFENRIZABaseClassItem
                                    displayNode.Name = myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID
                                End If
                            Else
                                ' With no current node, this element is the chain's top, the
                                ' cCase. It is looked up among the root nodes and labelled with
                                ' its CaseNumber.
                                displayNode = .Nodes(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID)
                                If displayNode Is Nothing Then
                                    instr = "CaseNumber"
                                    displayNode = .Nodes.Add(myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID, myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & ": " & myFENRIZABaseClassItem.FieldByName(instr).ToString)
                                    displayNode.Tag = myFENRIZABaseClassItem
                                    displayNode.Name = myFENRIZABaseClassItem.GetTableName.Replace("tbl", "") & myFENRIZABaseClassItem.ID
                                End If
                            End If
                            ' The node becomes the parent for the next, lower item in the chain.
                            mnode = displayNode

                        Next
                    End If
NextFENRIZABaseItem:
                Next
            End With
            ' Expanding every branch shows each candidate item together with its full path from
            ' the case.
            mfrmChooseItem.tvItems.ExpandAll()

            ' OK returns the dialog's SelectedItem. Cancel returns Nothing, and an exception is
            ' reported and then also yields Nothing.
            If mfrmChooseItem.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                mResultItem = mfrmChooseItem.SelectedItem

                Return mResultItem
            Else
                Return Nothing
            End If
            End Using

        Catch ex As Exception
            Call ShowError(ex, "")
        End Try
        Return mResultItem
    End Function

    ''' <summary>
    ''' Returns the one item in the collection that Globals.ComparesTo matches with
    ''' pCompareBaseItem. No match, or more than one, gives Nothing rather than an arbitrary pick.
    ''' </summary>
    Private Shared Function SelectBaseItem(ByRef pBaseCollection As IPTGBaseClassCollection, ByRef pCompareBaseItem As FENRIZABaseClassItem) As FENRIZABaseClassItem

        Try
            Dim myList As New List(Of FENRIZABaseClassItem)
            For Each baseItem As FENRIZABaseClassItem In pBaseCollection.InnerList()
                If Globals.ComparesTo(baseItem, pCompareBaseItem) Then
                    myList.Add(baseItem)
                End If
            Next
            If myList.Count = 1 Then
                Return myList.Item(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Call ShowError(ex, "")
        End Try
        Return Nothing

    End Function


    ''' <summary>
    ''' Declared WithEvents so its events can be handled with Handles clauses in the form.
    ''' </summary>
    Protected WithEvents _selectedEvent As cEvent

#End Region

#Region "Court Search"

    Private WithEvents _courtDocketManager As cCourtDocketManager
    ''' <summary>
    ''' Created on first access. Because the backing field is WithEvents, assigning it here attaches
    ''' the Handles routines below.
    ''' </summary>
    Public ReadOnly Property CourtDocketManager As cCourtDocketManager
        Get
            If _courtDocketManager Is Nothing Then
                _courtDocketManager = New cCourtDocketManager
            End If
            Return _courtDocketManager
        End Get
    End Property

    ''' <summary>
    ''' Copies the event's CourtResultDescription into every row whose CaseEventID equals the
    ''' event's ID. The value goes into a "CourtResult" column when the grid has one, or otherwise
    ''' into the column that the manager maps from "CourtResult". The early exits cover a
    ''' notification that arrives after the grid is disposed or before it has rows.
    ''' </summary>
    Private Sub _courtDocketManager_CourtResultChanged(pcaseEvent As cCaseEvent, e As EventArgs) Handles _courtDocketManager.CourtResultChanged
        If fgList.IsDisposed OrElse fgList.Disposing Then Exit Sub
        If fgList.Rows Is Nothing Then Exit Sub
        If fgList.Cols.Contains("CourtResult") OrElse CourtDocketManager.OrginalQueryFieldMappedTo("CourtResult").Length > 0 Then
            ' Without a CaseEventID column the rows cannot be matched, so nothing is written.
            If fgList.Cols.Contains("CaseEventID") Then
                ' Every row is scanned, since several rows can show the same case event.
                For index As Integer = 0 To fgList.Rows.Count - 1
                    If CIntFromObj(fgList.Rows(index)("CaseEventID")) = pcaseEvent.ID Then
                        If fgList.Cols.Contains("CourtResult") Then
                            fgList.Rows(index)("CourtResult") = pcaseEvent.CourtResultDescription
                        Else
                            fgList.Rows(index)(CourtDocketManager.OrginalQueryFieldMappedTo("CourtResult")) = pcaseEvent.CourtResultDescription
                        End If
                    End If
                Next index
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same matching and column choice as the court-result handler, but writes the
    ''' event's Remark.
    ''' </summary>
    Private Sub _courtDocketManager_RemarkChanged(pcaseEvent As cCaseEvent, e As EventArgs) Handles _courtDocketManager.RemarkChanged
        If fgList.IsDisposed OrElse fgList.Disposing Then Exit Sub
        If fgList.Rows Is Nothing Then Exit Sub
        If fgList.Cols.Contains("Remark") OrElse CourtDocketManager.OrginalQueryFieldMappedTo("Remark").Length > 0 Then
            If fgList.Cols.Contains("CaseEventID") Then
                For index As Integer = 0 To fgList.Rows.Count - 1
                    If CIntFromObj(fgList.Rows(index)("CaseEventID")) = pcaseEvent.ID Then
                        If fgList.Cols.Contains("Remark") Then
                            fgList.Rows(index)("Remark") = pcaseEvent.Remark
                        Else
                            fgList.Rows(index)(CourtDocketManager.OrginalQueryFieldMappedTo("Remark")) = pcaseEvent.Remark
                        End If
                    End If
                Next index
            End If
        End If

    End Sub
    ''' <summary>
    ''' Charges are matched on CaseChargeID. The target column is the standard "CourtActionTaken"
    ''' when present, otherwise the mapped original query field, and the charge's
    ''' CourtActionTakenDescription is written there.
    ''' </summary>
    Private Sub _courtDocketManager_CourtActionTakenChanged(pCaseCharge As cCaseCharge, e As EventArgs) Handles _courtDocketManager.CourtActionTakenChanged
        If fgList.IsDisposed OrElse fgList.Disposing Then Exit Sub
        If fgList.Rows Is Nothing Then Exit Sub
        If fgList.Cols.Contains("CourtActionTaken") OrElse CourtDocketManager.OrginalQueryFieldMappedTo("CourtActionTaken").Length > 0 Then
            If fgList.Cols.Contains("CaseChargeID") Then
                For index As Integer = 0 To fgList.Rows.Count - 1
                    If CIntFromObj(fgList.Rows(index)("CaseChargeID")) = pCaseCharge.ID Then
                        ' The column is chosen per matched row. The grid's "CourtActionTaken"
                        ' column takes precedence over the mapped name whenever both exist.
                        Dim actionTakenField As String = If(fgList.Cols.Contains("CourtActionTaken"), "CourtActionTaken", CourtDocketManager.OrginalQueryFieldMappedTo("CourtActionTaken"))
                        fgList.Rows(index)(actionTakenField) = pCaseCharge.CourtActionTakenDescription
                    End If
                Next index
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same charge matching as the action-taken handler, writing CourtFinalPleaDescription
    ''' into "CourtFinalPlea" or its mapped column.
    ''' </summary>
    Private Sub _courtDocketManager_CourtFinalPleaChanged(pCaseCharge As cCaseCharge, e As EventArgs) Handles _courtDocketManager.CourtFinalPleaChanged
        If fgList.IsDisposed OrElse fgList.Disposing Then Exit Sub
        If fgList.Rows Is Nothing Then Exit Sub
        If fgList.Cols.Contains("CourtFinalPlea") OrElse CourtDocketManager.OrginalQueryFieldMappedTo("CourtFinalPlea").Length > 0 Then
            If fgList.Cols.Contains("CaseChargeID") Then
                For index As Integer = 0 To fgList.Rows.Count - 1
                    If CIntFromObj(fgList.Rows(index)("CaseChargeID")) = pCaseCharge.ID Then
                        Dim finalPleaField As String = If(fgList.Cols.Contains("CourtFinalPlea"), "CourtFinalPlea", CourtDocketManager.OrginalQueryFieldMappedTo("CourtFinalPlea"))
                        fgList.Rows(index)(finalPleaField) = pCaseCharge.CourtFinalPleaDescription
                    End If
                Next index
            End If
        End If
    End Sub

    ''' <summary>
    ''' Produces Word output through frmWordForm.HandleWordQuery according to CaseEventUse. With 0,
    ''' one document uses the case and the given caseEvent, with that event's parent event. With 1,
    ''' one document uses only the first chosen event. With 2, one document is made per chosen
    ''' event. Any other value produces nothing.
    ''' </summary>
    Public Shared Sub HandleCourtResultDocumentTemplate(caseEvent As cCaseEvent, newCase As cCase, query As cQuery, CTCRR As cCourtTypeCourtResultReport, chosenEvents As IEnumerable(Of cEvent))

        Select Case CTCRR.CaseEventUse
            Case 0
                Dim items As New List(Of FENRIZABaseClassItem)
                items.Add(newCase.ToBaseItem)
                items.Add(caseEvent.ToBaseItem)
                frmWordForm.HandleWordQuery(query, items.ToArray, newCase, caseEvent.ParentEvent)
            Case 1
                Dim items As New List(Of FENRIZABaseClassItem)
                items.Add(newCase.ToBaseItem)
                ' When no events were chosen, option 1 produces no document.
                If chosenEvents.Count > 0 Then
                    ' The case's own case-event record for the chosen event is found by EventID,
                    ' so the document receives the case's copy rather than the bare cEvent.
                    items.Add(newCase.CaseEvents.GetByEventID(chosenEvents.First.EventID))
                    frmWordForm.HandleWordQuery(query, items.ToArray, newCase, chosenEvents.First)
                    ' The jump lands at the end of the routine, past any later Select branch.
                    GoTo teststop

                End If
            Case 2
                ' A fresh item list per event keeps each document limited to the case and that one
                ' event.
                For Each cevent As cEvent In chosenEvents
                    Dim items As New List(Of FENRIZABaseClassItem)
                    items.Add(newCase.ToBaseItem)
                    items.Add(newCase.CaseEvents.GetByEventID(cevent.EventID))
                    frmWordForm.HandleWordQuery(query, items.ToArray, newCase, cevent)
                Next
        End Select
teststop:
    End Sub
#End Region

End Class
