' Turns the case list grid's selection into the working set of cases and copies edits made on the
' first (primary) selected case to the matching items in each other selected case.
' LoadCaseFrombsList saves the case on screen and checks access for the current row and every
' selected row. It then builds CurrentCaseSelection through SelectedCases, displays the first case
' and moves focus with SetLocation's dotted location code. SelectedCases wires the child events of
' the primary case only, so its saved changes reach UpdateChildInSelectedCases. UpdateChild and
' AddChild gate propagation on mostly shared rules: two or more cases, a saved non-audit item, no
' auto-docketing and a primary parent. RefreshPrintReports shows or hides the batch-print menu
' entries for the current selection.
#Region "Imports"

Imports System.Runtime.InteropServices
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Core
Imports FENRIZA.DradaNo
Imports FENRIZABusinessLayer = FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Utilities
Imports FENRIZA.Court.Data
Imports FENRIZA.Court
Imports FENRIZALib.Conversion
Imports FENRIZALib.StringUtils

#End Region 'Imports

Partial Public Class frmCaseInformation
    Inherits FENRIZAForm

#Region "Member Variables"

    'SAME AS Viewer.FlexGrid.Rows IN THE LTCOnViewerFilesLst FRAME... BUT CROSS REFERENCES THE CaseID WITH THE Case OBJECT

    Private WithEvents _case As FENRIZABusinessLayer.cCase
    ''' <summary>
    ''' Holds the first case of the latest selection built by SelectedCases, the one case there
    ''' whose NewChildSaved, ChildRemoved and ChildChanged events are left wired to the multi-case
    ''' handlers.
    ''' </summary>
    Private WithEvents mcAddCase As FENRIZABusinessLayer.cCase

#End Region 'Member Variables

#Region "Methods"

    ''' <summary>
    ''' Walks a dot-separated location code from left to right, selecting tabs, a charge row and a
    ''' citation field in turn. For example, "frmCaseInformation(42).ucCharges(7).citations.***X"
    ''' checks that case 42 is shown, opens the charges tab and selects case charge 7, remembers
    ''' that charge's citation, opens the details tab named citations, and raises
    ''' FocusCitationField("X"). An empty code does nothing.
    ''' </summary>
    Private Sub SetLocation(ByVal pLocationCode As String)
        If pLocationCode.Length = 0 Then Exit Sub
        Dim strings() As String = pLocationCode.Split(".".ToCharArray)
        Dim intIndex As Integer = -1
        Dim intSubIndex As Integer = 0
        Dim fName As String = String.Empty
        Dim firstCitation As FENRIZABusinessLayer.cCitation = Nothing
        Dim displayForFocus As String

        For Each s As String In strings
            ' A "***" segment only raises the focus event if an earlier ucCharges(n) segment found
            ' a charge with a citation, so it must come after that segment.
            If s.IndexOf("***") = 0 Then
                displayForFocus = s.Substring(3)
                If Not IsNothing(firstCitation) Then RaiseEvent FocusCitationField(displayForFocus)
            Else
                intIndex = s.IndexOf("(")
                ' The index is read only when "(" comes after at least one character. A segment
                ' that starts with "(" is taken whole as the name.
                If intIndex > 0 Then intSubIndex = CIntFromString(GetTextWithin(s, "(", ")")(0))
                If intIndex > 0 Then
                    fName = s.Substring(0, intIndex).ToLower
                Else
                    fName = s.ToLower
                End If
                Select Case fName
                    Case "frmcaseinformation"
                        ' A mismatch stops the walk, so a code meant for another case moves no
                        ' focus. A segment with no parentheses compares against 0.
                        If Me._case.CaseID <> intSubIndex Then
                            Exit For
                        End If
                    Case "uccharges"
                        utcCase.Tabs(fName).Selected = True
                        ' The tab is selected even with no index. Row and citation selection need
                        ' a positive case charge ID.
                        If intSubIndex > 0 AndAlso _ucCharges IsNot Nothing Then
                            'set the selected row based on this
                            _ucCharges.SelectChargeRowByCaseChargeID(intSubIndex)

                            'now try to select the citation, if one exists
                            If (Me._case.CaseCharges.Contains(intSubIndex)) Then
                                With Me._case.CaseCharges(intSubIndex)
                                    If .CitationID > 0 Then
                                        firstCitation = Me._case.Citations(.CitationID)
                                    End If
                                End With
                            End If
                        End If
                    Case "ucchargedetails"
                        If utcCase.Tabs.Exists(fName) Then utcCase.Tabs(fName).Selected = True

                        If _ucCharges IsNot Nothing Then
                            _ucCharges.Details.SetFocusToTabControl()
                            If _ucCharges.Notes IsNot Nothing Then
                                _ucCharges.Notes.SetFocusToTabControl()
                            End If
                        End If
                    ' These names are tab keys inside the charge details control. The notes
                    ' control is reset to its first tab.
                    Case "initial", "citations", "court", "sentencing" 'ucCharges Tabs
                        If _ucCharges IsNot Nothing Then
                            If _ucCharges.Details IsNot Nothing Then _ucCharges.Details.SelectATab(fName)
                            If _ucCharges.Notes IsNot Nothing Then _ucCharges.Notes.SelectATab(0)
                        End If
                End Select
                ' Resets the index so that a later segment without parentheses does not reuse the
                ' previous segment's number.
                intSubIndex = 0
            End If
        Next
        firstCitation = Nothing
    End Sub
    ''' <summary>
    ''' Refreshes the batch-print options for the selected grid rows, then sets the visibility of
    ''' each report entry in the batch-print drop-down by asking _batchPrintOptions.Show with the
    ''' parts of the entry's name. The grid must have a CaseID column; otherwise the menu is left as
    ''' it was.
    ''' </summary>
    Private Sub RefreshPrintReports()
        If fgList.Cols.Contains("CaseID") = False Then Exit Sub
        Dim menuStrip As ToolStripDropDownButton = Me.mnuBatchPrint
        Dim menuItem As ToolStripMenuItem = Nothing
        Dim reportItems() As String
        ' Must run before the Show calls below, which read the list it maintains.
        _batchPrintOptions.MaintainStandingListOfValidReportsPerSelectedCase(Me.fgList, CourtDocketManager)
        Dim hasVisibleDropDownItems As Boolean
        'loop through each option within the tool strip dropdown
        For idx As Integer = 0 To menuStrip.DropDownItems.Count - 1
            ' Entries that are not ToolStripMenuItem, such as separators, keep their visibility.
            If TypeOf (menuStrip.DropDownItems(idx)) Is ToolStripMenuItem AndAlso Not DirectCast(menuStrip.DropDownItems(idx), ToolStripMenuItem).HasDropDownItems Then
                'this menu item does not have sub items, get the name of the report
                menuItem = menuStrip.DropDownItems(idx)
                ' The name is split on underscores, so a name with two underscores passes three
                ' parts to Show.
                reportItems = menuItem.Name.Split("_")
                menuItem.Visible = _batchPrintOptions.Show(reportItems)

            ElseIf TypeOf (menuStrip.DropDownItems(idx)) Is ToolStripMenuItem Then
                'this menu item has sub items (report names)
                'check for possible empty item

                'each menu item is a report
                Dim dropdownItem As ToolStripMenuItem = menuStrip.DropDownItems(idx)
                'assume it is empty
                hasVisibleDropDownItems = True
                'now loop through all the options (sub-items) in the drop down
                For idx2 As Integer = 0 To dropdownItem.DropDownItems.Count - 1
                    If TypeOf (dropdownItem.DropDownItems(idx2)) Is ToolStripMenuItem Then
                        'add the sub-item to the sub-menu list
                        menuItem = dropdownItem.DropDownItems.Item(idx2)
                        reportItems = menuItem.Name.Split("_")
                        menuItem.Visible = _batchPrintOptions.Show(reportItems)

                        'hide the main menu-item when no visible sub items exist
                        If menuItem.Visible Then hasVisibleDropDownItems = False
                    End If
                Next
                ' The flag stays True until some sub-item turns out visible. True therefore means
                ' no report is visible, and the parent entry is hidden.
                If hasVisibleDropDownItems Then
                    dropdownItem.Visible = False
                Else
                    dropdownItem.Visible = True
                End If
            End If

        Next
    End Sub
    ''' <summary>
    ''' Closes the open images of the case that owns the image being deleted. Events with no parent
    ''' case are ignored.
    ''' </summary>
    Private Sub HandleImageDeletion(sender As Object, e As DeletingImageEventArgs)
        If e.ParentCase IsNot Nothing Then
            Me.CloseImagesInMultiCase(e.ParentCase.CaseID)
        End If
    End Sub
    ''' <summary>
    ''' Moves the form to the case at the binding source's current row, or to the first case of a
    ''' multi-row grid selection. It then positions focus from pLocationCode, or from the grid's
    ''' ErrorLocation column when no code is passed. Every exception is shown to the user instead of
    ''' being thrown.
    ''' </summary>
    Private Sub LoadCaseFrombsList(Optional ByVal pLocationCode As String = "")
        Try
            If bsList Is Nothing OrElse bsList.Current Is Nothing Then
                LogMessage("LoadCaseFrombsList called, but bsList or Current was nothing", Nothing, TraceEventType.Warning, False)
                Exit Sub
            End If

            ' This CaseID is used for the access check below and as the case to load when the grid
            ' has no selected case.
            Dim intPreviousCaseID As Integer = CIntFromObj(DirectCast(bsList.Current, DataRowView)("CaseID"))
            If _case IsNot Nothing Then
                ' Only a case that already has an ID is saved. The save runs before any access
                ' check, so its edits are kept even if the next case is denied.
                If _case.CaseID > 0 Then
                    Dim previousCaseID As Integer = _case.CaseID
                    _case.Save()
                End If
            End If
            Dim selectedCase As FENRIZABusinessLayer.cCase = Nothing
            Dim errmsg As String = String.Empty
            ' Access is checked for the current row and every selected row before the
            ' selection is replaced or anything is displayed. On denial, the previous case
            ' remains on screen.
            If CanAccessCase(intPreviousCaseID, errmsg) = False Then
                ShowAccessDeniedBox(errmsg)
                Exit Sub
            End If
            If Me.fgList.Cols.Contains("CaseID") Then
                For Each row As Row In Me.fgList.Rows
                    ' Only rows that are both selected and visible are checked, the same rows
                    ' SelectedCases turns into the selection.
                    If row.Selected AndAlso row.IsVisible AndAlso CanAccessCase(CIntFromObj(row.Item("CaseID")), errmsg) = False Then
                        ShowAccessDeniedBox(errmsg)
                        Exit Sub
                    End If
                Next
            End If
            CurrentCaseSelection = SelectedCases(Me.fgList)
            ' Exits after CurrentCaseSelection has already been replaced, so the new selection
            ' stands even though nothing is displayed.
            If _cancelDisplay Then Exit Sub
            If CurrentCaseSelection.Count > 0 Then
                selectedCase = CurrentCaseSelection(0)
            Else
                ' Used when no selected row maps to a listed case; a fresh object is loaded from
                ' the database by ID.
                selectedCase = New FENRIZABusinessLayer.cCase(CourtGlobal.Database, Globals)
                selectedCase.Load(intPreviousCaseID)
            End If
            Me.DisplayCase(selectedCase, True)

            If Me.fgList.Cols.Contains("ErrorLocation") Then
                ' A code passed in by the caller takes precedence over the ErrorLocation value of
                ' the grid's current row.
                If pLocationCode.Length = 0 Then
                    pLocationCode = Me.fgList.Rows(Me.fgList.Row)("ErrorLocation").ToString
                End If
            End If
            SetLocation(pLocationCode)
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Decides access by passing the current user and the results of two rights lookups, for
    ''' viewing sealed and expunged cases, to cCase.UserCanAccessCase. The denial text comes back
    ''' through msg.
    ''' </summary>
    Public Function CanAccessCase(ByVal caseID As Integer, ByRef msg As String) As Boolean
        Dim allowViewSealedCase As String = "AllowViewSealedCase"
        Dim allowViewExpungedCase As String = "AllowViewExpungedCase"

        Return FENRIZABusinessLayer.cCase.UserCanAccessCase(caseID, CurrentUser, Rights.OnlyCanAccess(allowViewSealedCase), Rights.OnlyCanAccess(allowViewExpungedCase), msg)
    End Function

    ''' <summary>
    ''' Returns the index of every grid row whose CaseID maps, through mCurrentListCases, to a case
    ''' with the given ID. Hidden and unselected rows are included. The list is empty when nothing
    ''' matches.
    ''' </summary>
    Public Function GetCaseRowIndexes(ByVal caseID As Integer) As IEnumerable(Of Integer)
        Dim rows As New List(Of Integer)
        Dim pCase As FENRIZABusinessLayer.cCase
        For Each row As Row In Me.fgList.Rows
            ' The lookup key is the CaseID text of the row. Rows for which the lookup gives
            ' Nothing are skipped.
            pCase = CType(Me.mCurrentListCases(CIntFromObj(row.Item("CaseID")).ToString), FENRIZABusinessLayer.cCase)
            If pCase IsNot Nothing AndAlso pCase.CaseID = caseID Then
                rows.Add(row.Index)
            End If
        Next
        Return rows
    End Function

    ''' <summary>
    ''' Builds the multi-case selection in grid row order from the selected, visible rows. The first
    ''' case found is marked as the primary multi-case and wired to the three child-event handlers;
    ''' every later case is marked non-primary and unwired. Without a CaseID column the result is an
    ''' empty list.
    ''' </summary>
    Public Function SelectedCases(ByRef pcFlexGrid As C1FlexGrid) As List(Of FENRIZABusinessLayer.cCase)
        If pcFlexGrid.Cols.Contains("CaseID") = False Then Return New List(Of FENRIZABusinessLayer.cCase)

        ' Detaches the handlers from the cases of the earlier selection so that a case that is no
        ' longer primary stops fanning out its changes.
        For Each igCase As FENRIZABusinessLayer.cCase In Me._ListOfSelectedCases
            RemoveHandler igCase.NewChildSaved, AddressOf AddNewChildToSelectedCases
            RemoveHandler igCase.ChildRemoved, AddressOf RemoveItemFromSelectedCases
            RemoveHandler igCase.ChildChanged, AddressOf UpdateChildInSelectedCases
        Next
        Dim alCases As New List(Of FENRIZABusinessLayer.cCase)

        Try
            Dim addCase As FENRIZABusinessLayer.cCase
            For Each row As Row In pcFlexGrid.Rows
                If row.Selected AndAlso row.IsVisible Then

                    addCase = CType(mCurrentListCases(CIntFromObj(row.Item("CaseID")).ToString), FENRIZABusinessLayer.cCase)
                    If addCase IsNot Nothing Then
                        ' The first case added becomes the primary. UpdateChild and AddChild only
                        ' propagate items whose parent case carries this flag.
                        If alCases.Count = 0 Then
                            mcAddCase = addCase
                            ' Removing before adding keeps the handlers from being subscribed
                            ' twice, which would run each propagation twice per event.
                            RemoveHandler mcAddCase.NewChildSaved, AddressOf AddNewChildToSelectedCases
                            AddHandler mcAddCase.NewChildSaved, AddressOf AddNewChildToSelectedCases
                            RemoveHandler mcAddCase.ChildRemoved, AddressOf RemoveItemFromSelectedCases
                            AddHandler mcAddCase.ChildRemoved, AddressOf RemoveItemFromSelectedCases
                            RemoveHandler mcAddCase.ChildChanged, AddressOf UpdateChildInSelectedCases
                            AddHandler mcAddCase.ChildChanged, AddressOf UpdateChildInSelectedCases
                            mcAddCase.PrimaryMultiCase = True
                            alCases.Add(mcAddCase)

                        ElseIf addCase IsNot Nothing Then
                            ' Secondary cases are unwired, so saving the copied items in them does
                            ' not trigger a further round of propagation.
                            RemoveHandler addCase.NewChildSaved, AddressOf AddNewChildToSelectedCases
                            RemoveHandler addCase.ChildRemoved, AddressOf RemoveItemFromSelectedCases
                            RemoveHandler addCase.ChildChanged, AddressOf UpdateChildInSelectedCases
                            addCase.PrimaryMultiCase = False
                            alCases.Add(addCase)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' After an error, the cases collected up to that point are still returned.
            ShowError(ex, "")
        End Try
        Return alCases

    End Function

#End Region 'Methods

#Region "MultiCase"
    ''' <summary>
    ''' Returns whether a change to an item should be copied to the other selected cases. It returns
    ''' False for a selection of fewer than two cases, for a missing or deleted item, while
    ''' auto-docketing, and for an auto-docket case docket. It also returns False for an unsaved
    ''' item (ID 0 or less), an audit record, an item whose parent is not the primary case, and a
    ''' field whose default is marked MultiCaseIgnoreUpdate.
    ''' </summary>
    Private Function UpdateChild(ByVal pEvent As BaseItemChangedEventArgs) As Boolean
        Dim blnUpdateChild As Boolean = True
        Try
            If Me.CurrentCaseSelection Is Nothing OrElse Me.CurrentCaseSelection.Count < 2 Then
                blnUpdateChild = False
            ElseIf pEvent Is Nothing OrElse pEvent.Item Is Nothing OrElse pEvent.Item.IsDeleted Then
                blnUpdateChild = False
            ElseIf Globals.AutoDocketing Then
                blnUpdateChild = False
            ElseIf TypeOf (pEvent.Item) Is cCaseDocket AndAlso CType(pEvent.Item, cCaseDocket).DocketCodeObject IsNot Nothing AndAlso CType(pEvent.Item, cCaseDocket).DocketCodeObject.AutoDocket Then
                blnUpdateChild = False
            ElseIf pEvent.Item.ID <= 0 OrElse TypeOf (pEvent.Item) Is cAudit Then
                blnUpdateChild = False
            Else
                Dim theCase As cCase = GetParentCase(pEvent.Item)
                If theCase Is Nothing OrElse Not theCase.PrimaryMultiCase Then
                    blnUpdateChild = False
                End If
                ' The field default is found by the changed property's name and the item's table,
                ' so the opt-out can be set per field.
                Dim fd As cFieldDefault = Globals.FieldDefaults_GetByFieldNameFieldTableName(pEvent.PropertyName, pEvent.Item.GetTableName)
                If fd IsNot Nothing AndAlso fd.MultiCaseIgnoreUpdate Then blnUpdateChild = False
                fd = Nothing

            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return blnUpdateChild
    End Function

    ''' <summary>
    ''' Handles ChildChanged from the primary case. For each other selected case it finds the
    ''' matching item, asks the user to choose when several match, copies the changed field or
    ''' image, and saves the item. It returns early when multi-edit is disabled or suppressed, for
    ''' query-save and sentence items, and when UpdateChild says no.
    ''' </summary>
    Private Sub UpdateChildInSelectedCases(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        Try
            'If this is not multicase, exit quickly
            If _disableMultiEditForCourtDocket Then Exit Sub
            If Globals.SuppressMultiEdit Then Exit Sub
            If TypeOf (e.Item) Is cQuerySave OrElse TypeOf (e.Item) Is cQuerySaveHeader OrElse TypeOf (e.Item) Is cCaseChargeSentence Then
                Exit Sub
            End If

            If Not (UpdateChild(e)) Then Exit Sub
            Dim strOriginalImageFile As String = String.Empty

            If TypeOf (e.Item) Is cDocument AndAlso _eventLastImageOperation IsNot Nothing Then
                ' The image of the last image operation is written to a fixed temp file only if it
                ' is not already there. That one file is then copied into the documents of every
                ' other case.
                strOriginalImageFile = Globals.AppTempFolder & "ImageToCopyToNewDocuments." & _eventLastImageOperation.Extension
                If Not System.IO.File.Exists(strOriginalImageFile) Then
                    Globals.StreamToFile(_eventLastImageOperation.ImageStream, strOriginalImageFile, True, False, False)
                End If
            End If

            ' The chain built from the changed item is what GetItemsThatMatch uses to locate the
            ' equivalent item in each other case.
            Dim aryItems() As FENRIZABaseClassItem = CreateChain(e.Item)

            Dim itemType As System.Type = e.Item.GetType
            Dim intCount As Integer = 0
            Dim intTotalCases As Integer = Me.CurrentCaseSelection.Count

            For Each c As cCase In Me.CurrentCaseSelection
                intCount += 1
                ' The first case in the selection is the primary one, which already holds the
                ' change, so it is skipped.
                If intCount > 1 Then
                    ' With three cases the label reads "MULTIPLE CASES (3): Updating 2 of 3" and
                    ' then "3 of 3".
                    Me.lblMultipleCases.Text = String.Concat("MULTIPLE CASES (", intTotalCases, "): Updating ", intCount, " of ", intTotalCases)

                    Dim al As New List(Of FENRIZABaseClassItem)
                    Dim foundItem As FENRIZABaseClassItem = Nothing
                    Dim foundDocs As IPTGBaseClassCollection = Nothing

                    If TypeOf (e.Item) Is cDocument Then

                        If Not c.SelectedImageClass Is Nothing Then
                            foundItem = GetCorrespondingDocument(c.SelectedImageClass, e)
                            foundDocs = c.SelectedImageClass.Documents(0)
                            al.Add(foundItem)
                        Else
                            ' With no image class selected in the target case, the match is made
                            ' on the type of the item that owns the changed document.
                            Dim parentCollectionItemType As System.Type = e.Item.ParentCollection.ParentItem.GetType
                            al = GetItemsThatMatch(aryItems, c, parentCollectionItemType)
                        End If
                    Else
                        al = GetItemsThatMatch(aryItems, c, itemType)
                    End If

                    ' No match leaves foundItem as it is, one match is taken directly, and several
                    ' matches go to the user to choose from.
                    Select Case al.Count
                        Case 0
                        Case 1
                            foundItem = al.Item(0)
                        Case Else
                            If TypeOf (e.Item) Is cDocument Then
                                If TypeOf (foundItem) Is cDocument Then
                                    Dim parentItemList As New List(Of FENRIZABaseClassItem)
                                    For Each itm As FENRIZABaseClassItem In al
                                        parentItemList.Add(itm.ParentCollection.ParentItem)
                                    Next
                                    foundItem = DisplayItemsForUserToChoose(parentItemList)
                                Else

                                    foundItem = DisplayItemsForUserToChoose(al)
                                End If
                                If foundItem IsNot Nothing Then
                                    foundDocs = DirectCast(foundItem, IImageClass).Documents(0)
                                    If foundDocs.Count = 0 Then
                                        foundItem = Nothing
                                    Else
                                        Dim pDoc As cDocument = e.Item
                                        ' Within the chosen owner's documents, the target is the
                                        ' document with the same document sequence and page
                                        ' sequence as the changed one.
                                        foundItem = DirectCast(foundDocs, cDocuments).GetByDocumentSequencePageSequence(pDoc.DocumentSequence, pDoc.PageSequence)
                                    End If
                                End If

                            Else
                                foundItem = DisplayItemsForUserToChoose(al)
                            End If
                    End Select

                    'try to use the first document if pdf was updated, but document was not selected to replace
                    If TypeOf (e.Item) Is cDocument AndAlso TypeOf (foundItem) Is IImageClass Then
                        foundDocs = CType(foundItem, IImageClass).Documents(0)
                        foundItem = GetCorrespondingDocument(CType(foundItem, IImageClass), e)
                    End If
                    If foundItem Is Nothing Then
                        ' The comparison ignores case.
                        If String.Compare(e.PropertyName, "imageupdated", True) = 0 Then
                            'this is a special property that triggers an "insert" in instances where
                            'the user created a new document in Case(1) and the Select-All placed it in
                            'Case(2). With no corresponding document, we do not want to update, we want to insert.
                            foundItem = AddItemInsteadOfReplace(CType(foundDocs, cDocuments), e)
                            If foundItem Is Nothing Then
                                'insert failed because the document exists, but the parent (document class) wasn't created in Case(2)
                                mCasesToSkip.Add(c)
                            End If
                        End If
                        ' A case with no target item is left unchanged and nothing is saved for
                        ' it.
                        If foundItem Is Nothing Then Continue For
                    End If

                    'deleting replaced images when it is both insert and update
                    'cases such as scan/transmit, collect doc, replace mode...
                    If Not _eventLastImageOperation Is Nothing _
                            AndAlso TypeOf (e.Item) Is cDocument Then
                        ' Extra pages are deleted only when the target holds more documents than
                        ' the last operation produced, the changed document is page 1, and the
                        ' operation was a Replace in Insert mode.
                        If foundDocs.Count > _eventLastImageOperation.TotalImages Then
                            Dim pDoc As cDocument = e.Item
                            If pDoc.PageSequence = 1 AndAlso _eventLastImageOperation.ActionMode = ucImage.eActionMode.Replace AndAlso _eventLastImageOperation.ReplaceMode = ucImage.eReplaceMode.Insert Then
                                DeleteExtraImages(pDoc.DocumentSequence, CType(foundDocs, cDocuments))
                            End If

                        End If
                    End If



                    If TypeOf (e.Item) Is cDocument Then
                        c.SelectedImageClass = CType(CType(foundItem, cDocument).ImageParent, IImageClass)
                        Dim myCorresDocument As cDocument = foundItem
                        ' A stamping change does not copy the image file. It only re-stamps case
                        ' docket images with the new file date, and only when FileDate is the
                        ' changed property.
                        If CType(e.Item, cDocument).Stamping Then
                            'skip loading try to stamp the image on screen
                            If String.Compare(e.PropertyName, "filedate", True) = 0 Then
                                If TypeOf (c.SelectedImageClass) Is cCaseDocket Then
                                    CType(c.SelectedImageClass, cCaseDocket).Documents(0).StampImagesAsync(CType(e.Item, cDocument).FileDate)
                                End If

                            End If
                        Else
                            ' Images open for the target case are closed before its document image
                            ' is overwritten. The source table and ID are then taken from the
                            ' document's parent in the target case, not from the primary's.
                            Me.CloseImagesInMultiCase(c.CaseID)
                            myCorresDocument.SourceTableName = myCorresDocument.ImageParent.GetTableName
                            myCorresDocument.SourceTableID = myCorresDocument.ImageParent.ID
                            With myCorresDocument
                                .Save()
                                .SaveImage(strOriginalImageFile, True, False)
                                .Save()
                            End With
                        End If
                    ElseIf TypeOf (foundItem) Is cCaseCharge AndAlso e.PropertyName = "ProsecutorStatuteDescription" Then
                        'If the ProsecutorStatuteDescription did not equal the InitialStatuteDescription of the charge, do not update
                        If CType(CType(foundItem, cCaseCharge), Court.Business.cBaseCaseCharge).InitialStatuteDescription.Equals(CType(CType(e.Item, cCaseCharge), Court.Business.cBaseCaseCharge).InitialStatuteDescription) Then
                            foundItem.FieldByName(e.PropertyName) = e.Item.FieldByName(e.PropertyName)
                        End If
                    ElseIf foundItem.FieldExists(e.PropertyName) Then
                        ' A property that the target item lacks is not copied.
                        foundItem.FieldByName(e.PropertyName) = e.Item.FieldByName(e.PropertyName)
                    End If
                    ' The save runs for every target found, including a charge whose statute
                    ' description did not match and so received no new value.
                    foundItem.Save()
                End If
            Next

            ' The chain array is emptied once all cases have been processed.
            Array.Clear(aryItems, 0, aryItems.Length - 1)
            Array.Resize(aryItems, 0)
        Catch ex As Exception
            ' Errors are shown to the user, and the cases not yet reached in the loop are not
            ' updated.
            ShowError(ex, "")
        End Try
    End Sub


    ''' <summary>
    ''' Returns whether a newly saved item should also be added to the other selected cases. It uses
    ''' the same case-count, primary-parent, auto-docketing, saved-ID and audit gates as
    ''' UpdateChild, and also rejects case dockets with no docket code or with a source table ID.
    ''' Any exception is shown and gives False.
    ''' </summary>
    Private Function AddChild(ByRef pItemToAdd As FENRIZABaseClassItem) As Boolean
        Try
            'exit if first load child exists; this is so that we do not prematurely default and load first load children (charges, activities, init info)
            If CurrentCaseSelection Is Nothing OrElse CurrentCaseSelection.Count < 2 Then
                Return False
            End If

            Dim theCase As cCase = GetParentCase(pItemToAdd)
            If theCase Is Nothing OrElse Not theCase.PrimaryMultiCase Then
                Return False
            End If
            If Globals.AutoDocketing Then
                Return False
            ElseIf TypeOf (pItemToAdd) Is cCaseDocket _
                AndAlso CType(pItemToAdd, cCaseDocket).DocketCodeObject IsNot Nothing _
                AndAlso CType(pItemToAdd, cCaseDocket).DocketCodeObject.AutoDocket Then
                Return False
            ElseIf pItemToAdd.ID <= 0 _
            OrElse TypeOf (pItemToAdd) Is cAudit Then
                Return False
            ElseIf TypeOf (pItemToAdd) Is cCaseDocket Then
                Dim mcCaseDocket As cCaseDocket = CType(pItemToAdd, cCaseDocket)
                If mcCaseDocket.DocketCodeID = 0 OrElse mcCaseDocket.SourceTableID <> 0 Then
                    'first load case-docket (init info, orders, etc) or docket was added to the case via rule-for process or schedule-output
                    Return False
                End If
            End If

        Catch ex As Exception
            ShowError(ex, "")
            ' Returns False so that a failed check never causes items to be added to other cases.
            Return False
        End Try
        Return True
    End Function


#End Region 'MultiCase
End Class
