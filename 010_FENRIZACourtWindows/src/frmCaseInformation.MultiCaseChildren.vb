' Copies an item that was just added under the displayed case into every other case in
' CurrentCaseSelection. AddNewChildToSelectedCases records the chain of ancestors from the new
' item up to its case with CreateChain. For each other case it walks that chain downward with
' GetItemsThatMatch and GetBaseItemsThatMatch to find the corresponding parent, creates a new
' child there and copies the fields into it. Documents take a separate path: the image is written
' to a temp file, existing pages may be replaced after an overwrite prompt, and image controls
' registered per case in mCurrentImageControls are released before an image is deleted. Cases the
' user declines go into mCasesToSkip, which SkipThisCase checks on later passes; helpers report
' exceptions through CourtGlobal.ShowError rather than rethrowing.
Imports CourtGlobal = FENRIZA.Court.Business.cGlobal
Imports System.Text

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Handles an item-added event and acts only when the sender is a FENRIZABaseClassItem. The
    ''' first case in CurrentCaseSelection is taken as the displayed case that already holds the
    ''' item, so only later cases receive copies. Exceptions are shown through ShowError, and the
    ''' Finally block always turns the wait cursor off.
    ''' </summary>
    Private Sub AddNewChildToSelectedCases(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs)
        Try
            If TypeOf sender Is FENRIZA.SharedRemoting.FENRIZABaseClassItem Then

                ' Each of these guards ends the whole propagation, not just one case: there is no
                ' item, multi-edit is turned off by the docket flag or the global suppress switch,
                ' or the item's type is excluded from multi-case copying.
                If e.ItemAdded Is Nothing Then Exit Sub
                If _disableMultiEditForCourtDocket Then Exit Sub
                If CourtGlobal.Globals.SuppressMultiEdit Then Exit Sub
                'these items should not return parent items when using the child idparent association for multicase
                If TypeOf (e.ItemAdded) Is Court.Business.cQuerySave OrElse TypeOf (e.ItemAdded) Is Court.Business.cQuerySaveHeader Then Exit Sub
                ' Charge sentences are never copied to other cases.
                If TypeOf (e.ItemAdded) Is FENRIZA.Court.Business.cCaseChargeSentence Then Exit Sub

                Dim sTempImageFileName As String

                ' If AddChild returns False, the handler stops before any other case is touched.
                If AddChild(e.ItemAdded) = False Then Exit Sub
                ' The temp file name is only set for a document that arrives with a pending image
                ' operation; other item types never use it.
                sTempImageFileName = String.Empty

                If TypeOf (e.ItemAdded) Is Court.Business.cDocument AndAlso _eventLastImageOperation IsNot Nothing Then
                    'for multiple cases a way to copy the image across cases
                    sTempImageFileName = CourtGlobal.Globals.AppTempFolder & "ImageToCopyToNewDocuments." & _eventLastImageOperation.Extension
                    ' The image stream is written once, to a temp name fixed per extension, and an
                    ' existing file is reused. Every target case then saves its copy from this one
                    ' file instead of reading the stream again.
                    If Not IO.File.Exists(sTempImageFileName) Then
                        CourtGlobal.Globals.StreamToFile(_eventLastImageOperation.ImageStream, sTempImageFileName, True, False, False)
                    End If
                End If

                'Create the chain of the child to give the potential parent to search
                Dim paryChain() As FENRIZA.SharedRemoting.FENRIZABaseClassItem
                ' The chain holds the added item at index 0, followed by each ancestor up to, but
                ' not including, the cCase. GetItemsThatMatch walks it from the highest index
                ' down.
                paryChain = CreateChain(e.ItemAdded)

                'Search for the parent of the child in each of the other cases and add it (if we find one) to that case
                Dim pTargetType As System.Type
                ' The added item's type selects which child collection of the matched parent
                ' receives the copy.
                pTargetType = e.ItemAdded.GetType()

                Dim pParentType As System.Type
                pParentType = Nothing
                If e.ItemAdded.ParentCollection IsNot Nothing AndAlso e.ItemAdded.ParentCollection.ParentItem IsNot Nothing Then
                    pParentType = e.ItemAdded.ParentCollection.ParentItem.GetType()
                End If
                ' An item with no parent item cannot be located in the other cases, so nothing is
                ' propagated.
                If pParentType Is Nothing Then Exit Sub

                Dim piCounter As Integer
                piCounter = 1
                Dim piTotalCases As Integer
                piTotalCases = CurrentCaseSelection.Count
                ' Cases are visited in selection order, and the first pass only advances the
                ' counter.
                For Each pCase As FENRIZA.Court.Business.cCase In CurrentCaseSelection
                    'Skip the first case since this is the one being shown
                    If piCounter > 1 Then
                        'skip if I have decided to not save data to this case
                        If SkipThisCase(pCase) Then
                            Continue For
                        End If

                        ' For example, with three selected cases the second pass shows "Updating 2
                        ' of 3".
                        lblMultipleCases.Text = "MULTIPLE CASES (" & piTotalCases & "): Updating " & piCounter & " of " & piTotalCases

                        Dim pcParentItem As SharedRemoting.FENRIZABaseClassItem = Nothing
                        Dim pcChildItemCollection As FENRIZA.SharedRemoting.IPTGBaseClassCollection = Nothing
                        'For images I have a flag showing that we are replacing images
                        'We need to ask the user if we should overwrite images in certain cases
                        Dim bReplaceImages As Boolean = False

                        'Since this is an image class, just use the documents collection
                        If pCase.SelectedImageClass IsNot Nothing Then
                            ' When the case already has a selected image class, the chain search
                            ' is skipped. The copy goes straight into that class's Documents, and
                            ' bReplaceImages stays False, so a new document is created.
                            pcChildItemCollection = pCase.SelectedImageClass.Documents
                            pcParentItem = TryCast(pCase.SelectedImageClass, SharedRemoting.FENRIZABaseClassItem)
                        Else 'not an image parent
                            Dim plstMatchingBaseItems As List(Of SharedRemoting.FENRIZABaseClassItem)
                            'Get the list of objects that match
                            plstMatchingBaseItems = GetItemsThatMatch(paryChain, pCase, pParentType)
                            ' No match skips this case. One match is used directly. Several
                            ' matches are resolved by DisplayItemsForUserToChoose, and if it
                            ' returns Nothing the case is skipped as well.
                            Select Case plstMatchingBaseItems.Count
                                Case 0
                                    pcParentItem = Nothing
                                Case 1
                                    pcParentItem = plstMatchingBaseItems(0)
                                Case Else
                                    pcParentItem = DisplayItemsForUserToChoose(plstMatchingBaseItems)
                            End Select

                            ' Skips only this case, so the remaining cases in the
                            ' selection are still updated.
                            If pcParentItem Is Nothing Then
                                Continue For
                            End If

                            'check if this is another image being added
                            If TypeOf e.ItemAdded Is Court.Business.cDocument Then
                                Dim pcImageContainer As Court.Business.IImageClass
                                ' The matched parent must implement IImageClass. A failed
                                ' DirectCast lands in the outer Catch, and the Exit Sub below
                                ' stops processing for all remaining cases, unlike the Continue
                                ' For above.
                                pcImageContainer = DirectCast(pcParentItem, Court.Business.IImageClass)
                                If pcImageContainer Is Nothing Then
                                    Exit Sub
                                End If
                                Dim pDocument As Court.Business.cDocument
                                pDocument = DirectCast(e.ItemAdded, Court.Business.cDocument)

                                pcChildItemCollection = pcImageContainer.Documents

                                Dim piImageCount As Integer
                                ' This counts every document in the collection, across all
                                ' DocumentSequence values.
                                piImageCount = pcChildItemCollection.Count

                                'if the document added to multiple cases is a high page sequence number than there are images in another case
                                'the append behavior should be assumed
                                If piImageCount >= pDocument.PageSequence AndAlso _eventLastImageOperation IsNot Nothing Then
                                    Select Case _eventLastImageOperation.ActionMode
                                        Case ucImage.eActionMode.NewDocument
                                            ' For a new document, only page 1 prompts the user.
                                            ' Answering No puts the case in mCasesToSkip, so
                                            ' SkipThisCase drops it for the later pages of the
                                            ' same operation. Answering Yes removes pages beyond
                                            ' the new image count, and later pages are replaced
                                            ' without a prompt.
                                            If pDocument.PageSequence = 1 Then
                                                If DisplayImageOverwriteWarning(pcParentItem, pCase) = System.Windows.Forms.DialogResult.No Then
                                                    Me.mCasesToSkip.Add(pCase)
                                                    Continue For
                                                Else
                                                    'This is a new document operation, delete all page sequences after the document
                                                    DeleteExtraImages(pDocument.DocumentSequence, pcImageContainer.Documents)
                                                End If
                                            End If
                                            'The document is being overwritten
                                            bReplaceImages = True
                                        ' A Replace operation never prompts. It trims the extra
                                        ' pages and marks the existing page for replacement.
                                        Case ucImage.eActionMode.Replace
                                            'Somebody has clicked to change the image, delete all page sequences after the document
                                            DeleteExtraImages(pDocument.DocumentSequence, pcImageContainer.Documents)
                                            bReplaceImages = True
                                    End Select
                                End If

                            Else
                                If pcParentItem IsNot Nothing Then
                                    ' Only the first collection of the target type is used. An
                                    ' empty result raises an exception that the outer Catch
                                    ' reports.
                                    pcChildItemCollection = pcParentItem.GetChildCollection(pTargetType, True)(0)
                                End If
                            End If
                        End If

                        Dim pChildNew As FENRIZA.SharedRemoting.FENRIZABaseClassItem
                        pChildNew = Nothing

                        ' There are three outcomes here. A replacement reuses the existing
                        ' document with the same document and page sequence and clears its image.
                        ' A new document is created in the collection and its parent's
                        ' DocumentCount goes up by one. Any other item type is created in the
                        ' target collection and saved at once.
                        If TypeOf pcChildItemCollection Is Court.Business.cDocuments Then
                            If bReplaceImages = True Then
                                Dim pDoc = DirectCast(e.ItemAdded, Court.Business.cDocument)
                                pChildNew = DirectCast(pcChildItemCollection, Court.Business.cDocuments).GetByDocumentSequencePageSequence(pDoc.DocumentSequence, pDoc.PageSequence)
                                ' Open image controls for this case release their document stream
                                ' and displayed image before the stored image is deleted.
                                CloseImagesInMultiCase(pCase.CaseID)
                                DirectCast(pChildNew, Court.Business.cDocument).DeleteImage()
                            Else
                                pChildNew = DirectCast(pcChildItemCollection.CreateNewSingleItem(True), FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                                DirectCast(pcChildItemCollection.ParentItem, Court.Business.IImageClass).DocumentCount += 1
                            End If
                        ElseIf pcParentItem IsNot Nothing Then
                            ' On the image-class path, pcParentItem is Nothing when the TryCast
                            ' fails. In that case no child is created and this case gets no copy.
                            pChildNew = DirectCast(pcChildItemCollection.CreateNewSingleItem(True), FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                            pChildNew.Save()
                        End If

                        If pChildNew IsNot Nothing AndAlso TypeOf pChildNew Is Court.Business.cDocument Then
                            ' The new document's ImageParent becomes the case's
                            ' SelectedImageClass. Later pages of the same operation then take the
                            ' direct image-class branch above instead of searching the chain
                            ' again.
                            pCase.SelectedImageClass = DirectCast(DirectCast(pChildNew, Court.Business.cDocument).ImageParent, Court.Business.IImageClass)
                        End If

                        If pChildNew IsNot Nothing Then
                            ' Fields are copied only when the types match exactly. The table's
                            ' multi-case ignore-update fields are left out of the copy.
                            If pChildNew.GetType.Equals(e.ItemAdded.GetType) Then
                                e.ItemAdded.CopyTo(pChildNew, CourtGlobal.Globals.FieldDefaults_GetByTablename(e.ItemAdded.GetTableName()).GetArrayOfMultiCaseIgnoreUpdateFields(e.ItemAdded.GetTableName()))
                            End If
                            If TypeOf (e.ItemAdded) Is Court.Business.cDocument Then
                                With DirectCast(pChildNew, Court.Business.cDocument)
                                    ' The document records its parent by table name and ID. For a
                                    ' Replace, it is pointed at the parent matched in this case.
                                    .SourceTableName = .ImageParent.GetTableName
                                    .SourceTableID = pcParentItem.ID
                                    ' Append puts the new page at the count of documents in this
                                    ' DocumentSequence.
                                    If _eventLastImageOperation IsNot Nothing AndAlso _eventLastImageOperation.ActionMode = ucImage.eActionMode.Append Then
                                        .PageSequence = DirectCast(pcChildItemCollection, Court.Business.cDocuments).Count(.DocumentSequence)
                                    End If
                                    ' The record is saved before SaveImage runs, and saved again
                                    ' afterwards along with the final save below.
                                    .Save()
                                    .SaveImage(sTempImageFileName, False, False)
                                    .Save()
                                End With
                            Else
                                'set the parent id on other child items
                                Dim pType As System.Type
                                pType = pChildNew.ParentCollection.ParentItem.GetType()
                                ' The foreign-key field name is the parent type's name without its
                                ' first character, plus "ID". For example, a parent of type
                                ' cCaseParty sets the field "CasePartyID" to the parent's ID.
                                pChildNew.FieldByName(pType.Name.Substring(1) & "ID") = pChildNew.ParentCollection.ParentItem.ID
                            End If
                            pChildNew.Save()
                        End If
                    End If
                    piCounter += 1
                Next
                Array.Clear(paryChain, 0, paryChain.Length - 1)
                ' Redimensioning to -1 leaves a zero-length array.
                ReDim Preserve paryChain(-1)
                ' After the loop, the label goes back to showing only the number of selected
                ' cases.
                lblMultipleCases.Text = "MULTIPLE CASES (" & CurrentCaseSelection.Count & ")"
            End If
        Catch ex As Exception
            'The wait cursor will display and the edit processed cursor will not display if there is an error so it is necessary to set UseWaitCursor to false 
            CourtGlobal.ShowError(ex, "")
        Finally
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try

    End Sub

    ''' <summary>
    ''' Walks ParentCollection.ParentItem upward from the item until it reaches a cCase; the case
    ''' itself is never added. Input of Nothing returns Nothing. If the walk fails, for example on
    ''' an item with no parent collection, the error is shown and the chain built so far is
    ''' returned.
    ''' </summary>
    Private Shared Function CreateChain(ByVal pBaseItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem) As FENRIZA.SharedRemoting.FENRIZABaseClassItem()
        If pBaseItem Is Nothing Then Return Nothing
        Dim pChainArray() As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        pChainArray = Nothing
        Try
            Dim pbType As System.Type
            pbType = pBaseItem.GetType()
            'Add the item
            AddMemberToArray(pChainArray, pBaseItem)

            'Come up with the chain
            Dim pCheck As FENRIZA.SharedRemoting.FENRIZABaseClassItem
            pCheck = pBaseItem.ParentCollection.ParentItem

            Do While (Not TypeOf (pCheck) Is FENRIZA.Court.Business.cCase)
                AddMemberToArray(pChainArray, pCheck)
                pCheck = pCheck.ParentCollection.ParentItem
            Loop
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return pChainArray
    End Function

    ''' <summary>
    ''' Starts with the case as the only entry in the frontier and walks the chain from its top
    ''' ancestor down to the item. At each level, the frontier is replaced by the entries found for
    ''' that chain element, and every entry whose type has the same full name as ptTargetType is
    ''' collected. The case itself is collected when ptTargetType is cCase. A Nothing chain fails at
    ''' GetUpperBound, is reported, and an empty list is returned.
    ''' </summary>
    Private Shared Function GetItemsThatMatch(ByRef paryChain() As FENRIZA.SharedRemoting.FENRIZABaseClassItem, ByVal pcCase As FENRIZA.Court.Business.cCase, ByVal ptTargetType As System.Type) As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        Dim pList As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        pList = New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        Try
            Dim piUpper As Integer
            piUpper = paryChain.GetUpperBound(0)

            Dim pMatchingBaseItems As List(Of SharedRemoting.FENRIZABaseClassItem)
            pMatchingBaseItems = New List(Of SharedRemoting.FENRIZABaseClassItem)

            pMatchingBaseItems.Add(pcCase)

            Dim i As Integer

            If pcCase.GetType.FullName = ptTargetType.FullName Then
                pList.Add(pcCase)
            End If

            ' For example, with the chain [child, party] and target type cParty, level 1 finds the
            ' parties that compare equal in the other case and collects them. Level 0 then finds
            ' their matching children, which are not collected.
            For i = piUpper To 0 Step -1
                Dim pBaseItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem
                pBaseItem = paryChain(i)
                If pBaseItem IsNot Nothing Then
                    Dim pNewMatched As List(Of SharedRemoting.FENRIZABaseClassItem)
                    pNewMatched = GetBaseItemsThatMatch(pMatchingBaseItems, pBaseItem)
                    For Each pItem As SharedRemoting.FENRIZABaseClassItem In pNewMatched
                        If ptTargetType.FullName = pItem.GetType.FullName Then
                            pList.Add(pItem)
                        End If
                    Next pItem
                    ' The frontier is replaced even when it is empty. Once no match is found,
                    ' every lower level also yields nothing.
                    pMatchingBaseItems = pNewMatched
                End If
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return pList
    End Function

    ''' <summary>
    ''' For each frontier entry, an entry of exactly the chain item's type passes through unchanged.
    ''' Any other entry has its child collections of that type searched for children that ComparesTo
    ''' reports equal to the chain item. The ByRef parameters are only read.
    ''' </summary>
    Private Shared Function GetBaseItemsThatMatch(ByRef pBaseItemList As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem), ByRef pcBaseItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem) As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        Dim plstReturn As List(Of SharedRemoting.FENRIZABaseClassItem)
        plstReturn = New List(Of SharedRemoting.FENRIZABaseClassItem)
        Try
            Dim pType As System.Type
            pType = pcBaseItem.GetType()

            For Each pBclass As SharedRemoting.FENRIZABaseClassItem In pBaseItemList
                If pBclass.GetType() Is pcBaseItem.GetType() Then
                    plstReturn.Add(pBclass)
                Else

                    'Sometimes there are instances where a field can be entered but there is nothing in the underlying parent
                    'This is dangerous in multi-edit situations. If the field has not been instantiated it always needs to be 
                    'instantiated at the load of the parent. This trick of "counting" does the trick to instantiate all of the relevant
                    'children.
                    Dim plstChildCollections As List(Of SharedRemoting.IPTGBaseClassCollection)
                    plstChildCollections = New List(Of SharedRemoting.IPTGBaseClassCollection)
                    ' The collection property name is built from the type name without its first
                    ' character. A trailing "y" becomes "ies", so cCaseParty is read as
                    ' "CaseParties". Documents are reached through IImageClass, and
                    ' cCasePartyAddress is left out.
                    If pType.Name.Substring(1) & "s" = "Documents" Then
                        Call DirectCast(pBclass, Court.Business.IImageClass).Documents.Count()
                    ElseIf String.Compare(pType.Name.Substring(pType.Name.Length - 1, 1), "y", True) = 0 Then
                        Call CType(pBclass.FieldByName(pType.Name.Substring(1, pType.Name.Length - 2) & "ies"), SharedRemoting.IPTGBaseClassCollection).Count()
                    Else
                        Try
                            If pType.Name.ToString() <> "cCasePartyAddress" Then
                                Call CType(pBclass.FieldByName(pType.Name.Substring(1) & "s"), SharedRemoting.IPTGBaseClassCollection).Count()
                            End If
                        Catch
                            'Try a catch of 'fieldbyname' if there is nothing there
                        End Try
                    End If

                    ' Count is called on each collection before its inner list is read, so the
                    ' children are loaded before the comparison.
                    plstChildCollections = pBclass.GetChildCollection(pType, True)
                    For Each pcChildCollection As SharedRemoting.IPTGBaseClassCollection In plstChildCollections
                        pcChildCollection.Count()
                        For Each pBChildItem As SharedRemoting.FENRIZABaseClassItem In DirectCast(pcChildCollection.InnerList(), List(Of Object))
                            If CourtGlobal.Globals.ComparesTo(pBChildItem, pcBaseItem) Then
                                If pBChildItem.ParentCollection Is Nothing Then
                                    ' A matched child with no parent collection is attached to the
                                    ' collection it was found in. Later walks upward through
                                    ' ParentCollection, such as in GetParentCase, can then leave
                                    ' it.
                                    pBChildItem.ParentCollection = pcChildCollection
                                End If
                                plstReturn.Add(pBChildItem)
                            End If
                        Next
                    Next
                End If
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

        Return plstReturn
    End Function

    ''' <summary>
    ''' Cases are matched by CaseID rather than by reference, so a different instance of an excluded
    ''' case is still skipped.
    ''' </summary>
    Private Function SkipThisCase(ByRef pcCase As Court.Business.cCase) As Boolean
        Dim bReturn As Boolean
        bReturn = False
        Try
            For Each pCasetoSkip As Court.Business.cCase In mCasesToSkip
                If pCasetoSkip.CaseID = pcCase.CaseID Then
                    bReturn = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' The label drops the type name's first character and any "Case", so cCaseCharge is shown as
    ''' "Charge". The default result is No, so if the dialog fails the caller treats the case as
    ''' declined and skips it.
    ''' </summary>
    Private Shared Function DisplayImageOverwriteWarning(ByRef pcBaseItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem, ByRef pcCase As FENRIZA.Court.Business.cCase) As System.Windows.Forms.DialogResult
        Dim dr As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.No
        Try
            Dim pbuilder As StringBuilder = New StringBuilder()

            Dim sType As String = pcBaseItem.GetType.Name.Substring(1).Replace("Case", "")
            pbuilder.Append("The " & sType & " on case number " & pcCase.CaseNumber & " already has images attached." & vbLf)
            pbuilder.Append("Do you wish to overwrite these images?" & vbLf & vbLf)
            pbuilder.Append("(Choosing no will cause this " & sType & " to be skipped for " & vbLf)
            pbuilder.Append("the rest of this image operation.)")
            dr = System.Windows.Forms.MessageBox.Show(pbuilder.ToString(), "Image Overwrite Warning", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

        Return dr
    End Function

    ''' <summary>
    ''' Removes the pages in the given DocumentSequence whose PageSequence is above the last
    ''' operation's TotalImages. For example, with TotalImages 2 and pages 1 to 4, pages 3 and 4
    ''' lose their images and records, while pages 1 and 2 remain to be overwritten. Callers call it
    ''' only while _eventLastImageOperation is set.
    ''' </summary>
    Private Sub DeleteExtraImages(ByVal piDocumentSequence As Integer, ByRef pcDocuments As Court.Business.cDocuments)
        Try
            For Each pdocument As Court.Business.cDocument In pcDocuments
                If pdocument.DocumentSequence = piDocumentSequence AndAlso pdocument.PageSequence > _eventLastImageOperation.TotalImages Then
                    pdocument.DeleteImage()
                    pdocument.Delete(False)
                End If
            Next
            pcDocuments.Save()
            ' DocumentCount becomes the count of all documents in the collection after the
            ' deletions are saved.
            DirectCast(pcDocuments.ParentItem, Court.Business.IImageClass).DocumentCount = pcDocuments.Count
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Registers an image control under the key "CaseID|source" of the displayed case, for example
    ''' "42|Charge". The dictionary is created on first use. A second control with the same key is
    ''' ignored, so the first registration stays.
    ''' </summary>
    Private Sub AddImagecontrolToCurrentImagecontrolsList(ByRef pucImageControl As ucImage, ByVal psSource As String)
        Try
            If mCurrentImageControls Is Nothing Then
                mCurrentImageControls = New Specialized.ListDictionary()
            End If
            Dim sKey As String
            sKey = _case.CaseID.ToString() & "|" & psSource
            If mCurrentImageControls.Contains(sKey) = False Then
                mCurrentImageControls.Add(sKey, pucImageControl)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    Private Sub CloseImagesInMultiCase(ByVal piCaseID As Integer)
        Try
            If mCurrentImageControls Is Nothing = False Then
                For Each pKey As String In mCurrentImageControls.Keys
                    ' A space is put in front of both the key and the search text so the ID must
                    ' start the key. Case 2 then matches "2|Charge" but not "12|Charge".
                    If (" " & pKey).Contains(" " & piCaseID.ToString() & "|") Then
                        Dim pUcImage As ucImage
                        pUcImage = DirectCast(mCurrentImageControls(pKey), ucImage)
                        ' The document stream and the viewer's image are released, but the control
                        ' stays registered.
                        If pUcImage.CurrentDocument IsNot Nothing Then
                            pUcImage.CurrentDocument.DisposeOfImageStream()
                        End If
                        If pUcImage.IXView.Image IsNot Nothing Then
                            pUcImage.IXView.Image.Dispose()
                            pUcImage.IXView.Image = Nothing
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when at least one list case was present. Each case is saved, has its
    ''' user-active state cleared and is closed globally, and then both the case list and the
    ''' image-control registry are emptied.
    ''' </summary>
    Private Function CloseCurrentListCases() As Boolean
        Dim bReturn As Boolean
        bReturn = False
        Try
            If mCurrentListCases Is Nothing = False Then
                For Each pCase As Court.Business.cCase In mCurrentListCases.Values
                    bReturn = True
                    pCase.Save()
                    pCase.ClearUserActiveCase()
                    CourtGlobal.Globals.CloseGlobalCase(pCase, False)
                Next
                mCurrentListCases.Clear()
                ClearCurrentImageControls()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Only the registrations are removed; the controls and their images are not disposed here.
    ''' </summary>
    Private Sub ClearCurrentImageControls()
        Try
            If mCurrentImageControls Is Nothing = False Then
                mCurrentImageControls.Clear()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Finds the document in the target image class with the same document and page sequence as the
    ''' changed document. If none is found and the stored original page sequence differs, that
    ''' original page is fetched and given the new PageSequence in memory. For example, a page
    ''' renumbered from 3 to 1 finds nothing at 1, so the document at 3 is returned renumbered to 1.
    ''' Any failure in the fallback returns Nothing silently.
    ''' </summary>
    Private Shared Function GetCorrespondingDocument(ByRef pcImageClass As Court.Business.IImageClass, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        Dim pReturn As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        pReturn = Nothing
        Try
            Dim pcCopyFrom As Court.Business.cDocument
            pcCopyFrom = DirectCast(e.Item, Court.Business.cDocument)
            'Because of difficulty to set currently selected image from an unsaved case. Solution is to try
            'to get the currently selected image class from the clone which has already been saved
            pReturn = pcImageClass.Documents.GetByDocumentSequencePageSequence(pcCopyFrom.DocumentSequence, pcCopyFrom.PageSequence)
            If pReturn Is Nothing Then
                Try
                    Dim piOriginalPageSequence As Integer = FENRIZA.Court.Business.cDocuments.GetOriginalPageSequenceForDocument(pcCopyFrom.DocumentID)
                    If pcCopyFrom.PageSequence <> piOriginalPageSequence Then
                        'This is a bit of a hack for the processing of batch images. Because, depending on 
                        'Windows settings the sort order of the Image Management
                        'screen was different, a changed page sequence would cause the wrong page to be shown, 
                        'when a page was edited. Therefore, here we cover that case and actually show the 
                        'edited page which was originally shown.
                        pReturn = pcImageClass.Documents.GetByDocumentSequencePageSequence(pcCopyFrom.DocumentSequence, piOriginalPageSequence)
                        DirectCast(pReturn, Court.Business.cDocument).PageSequence = pcCopyFrom.PageSequence
                    End If
                Catch
                    'In this case there is still a possibility that the connection to the background process has been lost.
                    'This usually happens when I have taken a long break in between adding images
                End Try
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return pReturn
    End Function

    ''' <summary>
    ''' Works only when the last image operation's ReplaceMode is Add and a collection is given;
    ''' otherwise it shows an error message and returns Nothing. The new document takes the source's
    ''' DocumentSequence and extension, and its PageSequence is that sequence's document count read
    ''' after the item is created. The parent's DocumentCount goes up, but nothing is saved here.
    ''' </summary>
    Private Function AddItemInsteadOfReplace(ByRef pcBaseCollection As FENRIZA.SharedRemoting.IPTGBaseClassCollection, ByRef e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        Dim pReturn As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        pReturn = Nothing
        Try
            'Because of difficulty to set currently selected image from an unsaved case.
            '(Ensure) we will not replace an image but add it in if the current page sequence does not have an image
            If Me._eventLastImageOperation IsNot Nothing AndAlso _eventLastImageOperation.ReplaceMode = SharedRemoting.ReplaceModes.Add AndAlso pcBaseCollection IsNot Nothing Then
                pReturn = DirectCast(pcBaseCollection.CreateNewSingleItem(True), FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                Dim pcNewDoc As Court.Business.cDocument
                pcNewDoc = DirectCast(pReturn, Court.Business.cDocument)
                pcNewDoc.DocumentSequence = DirectCast(e.Item, Court.Business.cDocument).DocumentSequence
                pcNewDoc.PageSequence = DirectCast(pcBaseCollection, Court.Business.cDocuments).Count(pcNewDoc.DocumentSequence)
                pcNewDoc.DocumentExtension = DirectCast(e.Item, Court.Business.cDocument).DocumentExtension
                DirectCast(pcBaseCollection.ParentItem, Court.Business.IImageClass).DocumentCount += 1
            Else
                System.Windows.Forms.MessageBox.Show("The image failed to add to the collection. Please try again.", "Unable to Add Image Item!", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

        Return pReturn
    End Function

    ''' <summary>
    ''' The type name is shown without its first character, so cCaseCharge appears as "CaseCharge".
    ''' </summary>
    Private Shared Sub ShowNoCorrespondingItemMessage(ByRef pcCase As FENRIZA.Court.Business.cCase, ByRef pcType As System.Type)
        Try
            Dim psbInfo As StringBuilder = New StringBuilder()
            psbInfo.Append("Case Number " & pcCase.CaseNumber & " does not have a corresponding " & pcType.Name.Substring(1) & " and will be skipped.")
            System.Windows.Forms.MessageBox.Show(psbInfo.ToString(), "UNABLE TO PERFORM OPERATION", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Follows parent items upward until it reaches a cCase; a cCase passed in is returned as it
    ''' is. Returns Nothing as soon as a parent collection or parent item is missing.
    ''' </summary>
    Private Shared Function GetParentCase(ByRef pcBaseItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem) As FENRIZA.Court.Business.cCase
        Dim pcCase As FENRIZA.Court.Business.cCase
        pcCase = Nothing
        Try
            Dim pbTemp As FENRIZA.SharedRemoting.FENRIZABaseClassItem

            pbTemp = pcBaseItem
            Do Until TypeOf pbTemp Is Court.Business.cCase
                If pbTemp.ParentCollection IsNot Nothing AndAlso pbTemp.ParentCollection.ParentItem IsNot Nothing Then
                    pbTemp = pbTemp.ParentCollection.ParentItem
                Else
                    Return Nothing
                End If
            Loop
            pcCase = DirectCast(pbTemp, Court.Business.cCase)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return pcCase
    End Function

    Private Sub RemoveItemFromSelectedCases(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs)
    End Sub

    ''' <summary>
    ''' Filters the list in place, removing each collection whose ParentItem does not compare equal
    ''' to the item. The removals are gathered first and applied afterwards, because removing from a
    ''' List while For Each walks it throws an InvalidOperationException.
    ''' </summary>
    Private Shared Sub RemoveNonComparableParents(ByRef pList As List(Of FENRIZA.SharedRemoting.IPTGBaseClassCollection), ByRef pBaseItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        Try
            Dim plstNonComparables As Microsoft.VisualBasic.Collection
            plstNonComparables = New Microsoft.VisualBasic.Collection()
            For Each pcChildItemCollection As SharedRemoting.IPTGBaseClassCollection In pList
                If CourtGlobal.Globals.ComparesTo(pBaseItem, pcChildItemCollection.ParentItem) = False Then
                    plstNonComparables.Add(pcChildItemCollection)
                End If
            Next
            For Each pChildCollection As SharedRemoting.IPTGBaseClassCollection In plstNonComparables
                pList.Remove(pChildCollection)
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

End Class
