' Builds and resets the appeal record editor: it loads the appeal's cases, gathers their docket
' and evidence documents, and groups them into index entries in the record grid. SetupDisplay
' drives setup: it fills listCases through AddCase, which calls LoadDocuments(pcase) to put unused
' page documents into MainDocuments and MainDocuments.Evidences. It then either restores a saved
' grid from RecordXML or calls CreateBaseEntries, which turns runs of documents into cIndexEntry
' rows. The loading and loadingcombo flags are raised during these bulk changes so that check and
' selection handlers, such as HandleCheckChanged, ignore them. ClearControl saves the record, then
' empties the same collections and controls.
Imports C1.Win.C1FlexGrid
Imports System.IO.Path
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing
Imports CourtConstants.CourtConstants
Imports FENRIZA.Interfaces
Imports System.ComponentModel.DescriptionAttribute
Imports System.ComponentModel.ToolboxItemAttribute
Imports Drarivan.ImagXpressSdk
Imports CourtGlobal
Imports FENRIZA.CourtControls
Imports FENRIZA.Court.Business
Imports CourtDataLayer
Imports GalsaLix
Imports DradaNo
Imports TXTextControl

Partial Public Class ucAppealRecord
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "IXVIEW"
#End Region

    ''' <summary>
    ''' Does nothing for Nothing or for a case already in listCases, so a case is never added to
    ''' TheRecord or loaded twice. A new case is added to TheRecord with its primary flag, the combo
    ''' is rebound to include it, and its documents are loaded.
    ''' </summary>
    Private Sub AddCase(pcase As cCase, bPrimary As Boolean)
        If pcase IsNot Nothing Then
            If Not listCases.Contains(pcase) Then
                listCases.Add(pcase)
                TheRecord.AddCase(pcase, bPrimary)
                LoadCboCases()
                LoadDocuments(pcase)
            End If
        End If
    End Sub

    Private Sub SetupDisplay()

        ' loading stays True for the whole setup and is reset in Finally, so checkbox changes made
        ' here, including the two toggles below, do not run HandleCheckChanged.
        Try
            loading = True
            chkToggleSkipAll.Checked = True
            chkToggleAutoNumberAll.Checked = True

            pdf.Checked = TheRecord.GeneratePDF
            chkOCRPDF.Checked = TheRecord.OCRPDF

            'load appeal cases and appeal record
            If Appeal IsNot Nothing Then
                Dim c As cCase = Nothing
                For Each appealCase As cAppealCase In Appeal.AppealCases
                    ' Opens each case through the global case cache. A case already in listCases
                    ' is closed again straight away, so only the first opening is kept.
                    c = CourtGlobal.Globals.OpenGlobalCase(appealCase.CaseID)
                    If c IsNot Nothing Then
                        If Not listCases.Contains(c) Then
                            AddCase(c, appealCase.PrimaryCase)

                        Else
                            CourtGlobal.Globals.CloseGlobalCase(c, False)
                        End If
                    Else
                        MessageBox.Show(String.Format("CaseID = {0} no longer exists in the database.", appealCase.CaseID), "Missing Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Next appealCase
            Else
                ' With no appeal, every case in listCases is closed in the global cache.
                For Each c In listCases
                    CourtGlobal.Globals.CloseGlobalCase(c, False)
                Next
            End If


            ' Until the form has loaded, combo binding is only flagged through bLoadCombos.
            If bFormLoaded Then
                LoadCboCases()
            Else
                bLoadCombos = True
            End If

            If Appeal IsNot Nothing Then
                ' A non-empty RecordXML means a record was saved before, so the checkboxes come
                ' from that record; otherwise redaction falls back to the global setting.
                If Appeal.RecordXML.Length > 0 Then
                    chkMerge.Checked = TheRecord.IntegratedCases
                    chkIncludeEvidence.Checked = TheRecord.IncludeEvidence
                    chkRedact.Checked = TheRecord.UseRedactedImages
                Else
                    chkRedact.Checked = CourtGlobal.Globals.Settings.UseRedactedImages
                End If
            Else
                chkRedact.Checked = CourtGlobal.Globals.Settings.UseRedactedImages
            End If

            ' Unmerged view: selecting the first case in the combo decides which documents are
            ' shown. Merged view: documents are loaded without choosing a case.
            If chkMerge.Checked = False Then
                If listCases.Count > 0 Then
                    If bFormLoaded Then
                        cboCases.SelectedValue = listCases(0).CaseID
                    End If
                End If
            Else
                LoadDocuments()
            End If
            If Appeal IsNot Nothing Then

                If Appeal.RecordXML.Length > 0 Then
                    ' A saved record rebuilds the grid from its XML and is saved again when
                    ' FillGrid returns True. A new or missing appeal builds entries from every
                    ' document instead, starting at index 0.
                    If TheRecord.FillGrid(CourtGlobal.Globals) Then

                        Appeal.SaveRecord()
                    End If
                    MarkImagesAsUsed()
                Else
                    CreateBaseEntries(0)
                End If
            Else
                CreateBaseEntries(0)
            End If


            ' Runs after the grid is built so the checkbox and the IncludeEvidence field both
            ' match what TheRecord holds, and TheRecord takes the redaction choice shown on
            ' screen.
            chkIncludeEvidence.Checked = TheRecord.IncludeEvidence
            IncludeEvidence = TheRecord.IncludeEvidence
            TheRecord.UseRedactedImages = chkRedact.Checked
            fgEntry.Focus()
            Me.SetDocumentCount()
            SetIncludeProgressDocketButton()

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            loading = False
        End Try

    End Sub

    Private Sub SetDocumentCount()
        ' Shows TheRecord.DocumentCount in the toolbar caption, for example "12 Documents".
        Me.utmRecord.Tools.Item("DocumentCount").SharedProps.Caption = String.Format("{0} Documents", Me.TheRecord.DocumentCount)
    End Sub

    Private Sub SetIncludeProgressDocketButton()
        ' The state is shown only by a check image on the toolbar tool: Check_16 when on, no image
        ' when off.
        If TheRecord.IncludeProgressDocket Then
            Me.utmRecord.Tools.Item("IncludeProgressDocket").SharedProps.AppearancesSmall.Appearance.Image = My.Resources.Check_16
        Else
            Me.utmRecord.Tools.Item("IncludeProgressDocket").SharedProps.AppearancesSmall.Appearance.Image = Nothing
        End If
    End Sub

    Private Sub ToggleIncludeProgressDocket()
        ' Flips the flag on TheRecord, then redraws the tool so the check image matches.
        TheRecord.IncludeProgressDocket = Not TheRecord.IncludeProgressDocket
        SetIncludeProgressDocketButton()
    End Sub

    Private Sub HandleCheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkToggleSkipAll.CheckedChanged, chkToggleAutoNumberAll.CheckedChanged
        Dim colToUse As enumfgCol
        Dim theIndex As cIndexEntry = Nothing
        ' Ignores changes made in code while loading is True, such as the defaults set in
        ' SetupDisplay.
        If Me.loading Then
            Exit Sub
        End If

        Dim chk As CheckBox = TryCast(sender, CheckBox)
        ' The skip toggle is the default. Only the checkbox named chkToggleAutoNumberAll switches
        ' to the auto-number column.
        colToUse = enumfgCol.SkipEntry

        If chk IsNot Nothing Then
            If chk.Name = "chkToggleAutoNumberAll" Then
                colToUse = enumfgCol.AutoNumber
            End If

            Me.fgEntry.SuspendLayout()
            ' Starts at row 1, so row 0 of the grid is never read as an entry. Rows whose UserData
            ' is not a cIndexEntry are passed over.
            For nRow As Integer = 1 To fgEntry.Rows.Count - 1
                theIndex = TryCast(fgEntry.Rows(nRow).UserData, cIndexEntry)
                If theIndex IsNot Nothing Then
                    ' Only Header and HeaderExtra entries are changed. Every other entry keeps
                    ' its own skip and numbering.
                    If theIndex.EntryType = cIndexEntry.enumRecordEntryType.Header OrElse theIndex.EntryType = cIndexEntry.enumRecordEntryType.HeaderExtra Then
                        If colToUse = enumfgCol.SkipEntry Then
                            ' Skip works in reverse: a checked toggle sets Hide to False, so the
                            ' headers are shown.
                            theIndex.Hide = (Not chk.Checked)
                        ElseIf colToUse = enumfgCol.AutoNumber Then
                            theIndex.RenumberPages = chk.Checked
                            ' When auto-numbering is turned off, StartPage and EndPage are both
                            ' set to -1.
                            If theIndex.RenumberPages = False Then
                                theIndex.StartPage = -1
                                theIndex.EndPage = -1
                            End If
                        End If
                        Me.RefreshRow(fgEntry.Rows(nRow), theIndex)
                    End If
                End If


            Next

            ' Page numbers are recalculated once after the loop, and only for the auto-number
            ' toggle. Changing skip does not paginate.
            If colToUse = enumfgCol.AutoNumber Then
                Me.TheRecord.Paginate()
            End If
            Me.fgEntry.ResumeLayout()
        End If

    End Sub

    ''' <summary>
    ''' Groups unused documents into index entries and adds them to TheRecord. A new entry starts
    ''' whenever ShouldStartANewEntry returns True. The entry being built is added only when the
    ''' next one starts, or after the loop ends. For example, pages with docket IDs 5, 5, 8 give two
    ''' entries: one holding two pages and one holding one page.
    ''' </summary>
    Private Sub CreateBaseEntries(ByVal pStartIndex As Integer, Optional ByVal newItems As Boolean = False, Optional ByVal paginate As Boolean = True)

        Dim sLastDocketText As String = String.Empty
        Dim nLastDocketID As Integer = 0
        Dim bLastIsEvidence As Boolean = False
        Dim theIndex As cIndexEntry = Nothing
        Dim theDocket As cCaseDocket = Nothing
        Dim theEvidence As cCaseEvidence = Nothing
        Dim theDocument As cRecordDocument = Nothing

        ' The main list is read from pStartIndex, so earlier documents are left alone. The
        ' evidence list below is always read from 0.
        If pStartIndex <= MainDocuments.Count - 1 Then

            For i As Integer = pStartIndex To MainDocuments.Count - 1
                theDocument = MainDocuments(i)

                If theDocument.Used = False Then

                    If ShouldStartANewEntry(nLastDocketID, bLastIsEvidence, theDocument) Then

                        If theIndex IsNot Nothing Then
                            Me.TheRecord.AddIndexEntry(theIndex, False, False)
                        End If

                        nLastDocketID = theDocument.CaseDocketID
                        bLastIsEvidence = theDocument.IsEvidence

                        ' Volume numbering style is taken from TheRecord when the entry is
                        ' created.
                        theIndex = New cIndexEntry(cIndexEntry.enumRecordEntryType.DocumentEntry, TheRecord.UseArabicNumbersForVolumes)
                        With theIndex
                            .NewItem = newItems
                            .CaseNumber = theDocument.CaseNumber
                            .CaseDocketID = theDocument.CaseDocketID
                            .CaseDocketDate = theDocument.CaseDocketDate
                            .CaseDocketSequence = theDocument.CaseDocketSequence

                            .ItemDate = .CaseDocketDate
                            If Not theDocument.IsEvidence Then
                                theDocket = GetListCase(theDocument.CaseNumber).CaseDockets.GetByCaseDocketID(theDocument.CaseDocketID)
                                .CaseDocketText = theDocket.DocketText
                                ' A docket entry is confidential if the docket is sealed, if
                                ' HideFromWeb is 1 or 2, or if its first document has hidden
                                ' pages. Flags set by one check are never cleared by a later one.
                                If theDocket.IsSealed Then
                                    .Confidential = True
                                End If
                                Select Case theDocket.HideFromWeb
                                    Case 1, 2
                                        .Confidential = True
                                    Case Else

                                End Select
                                .Confidential = .Confidential Or (theDocket.Documents(0) IsNot Nothing AndAlso theDocket.Documents(0).HiddenPageCount > 0)

                            Else
                                theEvidence = GetListCase(theDocument.CaseNumber).CaseEvidences.GetByEvidenceID(theDocument.CaseDocketID)
                                .CaseDocketText = theEvidence.GetAppealEntryText
                            End If
                            .DateText = .CaseDocketDate.ToShortDateString
                            ' The marker goes before or after the docket text, depending on the
                            ' setting. Trim removes the spare space when there is no marker, so
                            ' "Motion" stays "Motion" and a confidential one becomes
                            ' "*CONFIDENTIAL* Motion".
                            Dim confText As String = String.Empty
                            If .Confidential Then confText = "*CONFIDENTIAL*"
                            If CourtGlobal.Globals.Settings.AppealsConfidentialTextAtTheEnd = False Then
                                .Text = String.Format("{0} {1}", confText, .CaseDocketText).Trim
                            Else
                                .Text = String.Format("{0} {1}", .CaseDocketText, confText).Trim
                            End If
                        End With
                    End If

                    ' Every unused document, whether it started the entry or not, joins the
                    ' current entry and is marked Used, so a later call passes over it.
                    theIndex.Documents.AddAnItem(theDocument, True)
                    theDocument.Used = True
                End If

            Next
        End If

        If theIndex IsNot Nothing Then
            Me.TheRecord.AddIndexEntry(theIndex, False, False)
            theIndex = Nothing
        End If
        ' The grouping state is reset, so the evidence pass never continues an entry from the main
        ' pass.
        nLastDocketID = 0
        bLastIsEvidence = False

        For i As Integer = 0 To MainDocuments.Evidences.Count - 1
            theDocument = MainDocuments.Evidences(i)
            If theDocument.Used = False Then
                If ShouldStartANewEntry(nLastDocketID, bLastIsEvidence, theDocument) Then

                    If theIndex IsNot Nothing Then
                        ' Evidence entries are added with the third argument True, unlike the
                        ' False used for main documents.
                        Me.TheRecord.AddIndexEntry(theIndex, False, True)
                    End If

                    nLastDocketID = theDocument.CaseDocketID
                    bLastIsEvidence = theDocument.IsEvidence

                    theIndex = New cIndexEntry(cIndexEntry.enumRecordEntryType.DocumentEntry, TheRecord.UseArabicNumbersForVolumes)
                    With theIndex
                        .NewItem = newItems
                        .CaseNumber = theDocument.CaseNumber
                        .CaseDocketID = theDocument.CaseDocketID
                        .CaseDocketDate = theDocument.CaseDocketDate
                        .CaseDocketSequence = theDocument.CaseDocketSequence

                        .ItemDate = .CaseDocketDate
                        ' This pass takes only the docket or evidence text. It applies no
                        ' confidential check or marker.
                        If Not theDocument.IsEvidence Then
                            theDocket = GetListCase(theDocument.CaseNumber).CaseDockets.GetByCaseDocketID(theDocument.CaseDocketID)
                            .CaseDocketText = theDocket.DocketText
                        Else
                            theEvidence = GetListCase(theDocument.CaseNumber).CaseEvidences.GetByEvidenceID(theDocument.CaseDocketID)
                            .CaseDocketText = theEvidence.GetAppealEntryText
                        End If
                        .DateText = .CaseDocketDate.ToShortDateString
                        .Text = .CaseDocketText
                    End With
                End If
                theIndex.Documents.AddAnItem(theDocument, True)
                theDocument.Used = True
            End If

        Next
        If theIndex IsNot Nothing Then
            Me.TheRecord.AddIndexEntry(theIndex, False, True)
            theIndex = Nothing
        End If
        ' Pagination runs only when an appeal is loaded and the caller has not turned it off with
        ' paginate.
        If Me.Appeal IsNot Nothing Then
            If paginate Then
                Me.TheRecord.Paginate()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns True when the document's evidence flag or its docket ID differs from the previous
    ''' one. For example, last (12, False) and a document with (12, True) start a new entry, while
    ''' (12, False) joins the current one.
    ''' </summary>
    Private Function ShouldStartANewEntry(ByVal lastCaseDocketID As Integer, ByVal lastIsEvidence As Boolean, ByVal recordDoc As cRecordDocument) As Boolean
        Dim startANewEntry As Boolean
        If lastIsEvidence <> recordDoc.IsEvidence Then
            startANewEntry = True
        ElseIf lastCaseDocketID <> recordDoc.CaseDocketID Then
            startANewEntry = True
        Else
            startANewEntry = False
        End If
        Return startANewEntry
    End Function

    ''' <summary>
    ''' Load cboCases with a reference to all the cases.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub LoadCboCases()
        ' -1 stays the index to restore when the form has not loaded yet.
        Dim nIndex As Integer = -1

        Try
            loadingcombo = True

            If bFormLoaded Then
                nIndex = cboCases.SelectedIndex
            End If

            With cboCases
                ' DataSource is set to Nothing first, so the combo is bound to listCases again and
                ' shows cases added since the last binding.
                .DataSource = Nothing
                .DisplayMember = "CaseNumber"
                .ValueMember = "CaseID"
                .DataSource = listCases
            End With

            If bFormLoaded Then
                ' Tries to restore the earlier selection. If that index is rejected, it falls back
                ' to the first item, then to no selection.
                Try
                    cboCases.SelectedIndex = nIndex
                Catch ex As Exception
                    Try
                        cboCases.SelectedIndex = 0
                    Catch ex2 As Exception
                        cboCases.SelectedIndex = -1
                    End Try
                End Try
            End If
        Finally
            ' The flag is reset in Finally, so it is cleared even when binding throws.
            loadingcombo = False
        End Try
    End Sub

    Public Sub ClearControl()
        Try
            loading = True
            ' The record is saved before the appeal and record references are dropped. Without an
            ' appeal there is nothing to save, and both fields keep their values.
            If Appeal IsNot Nothing Then
                Appeal.SaveRecord()
                _Appeal = Nothing
                _TheRecord = Nothing
            End If

            ' The null-conditional operator disposes the viewer images only if they exist.
            IXDoc.Image?.Dispose()
            IXMain.Image?.Dispose()

            ClearCases()
            MainDocuments.Clear()
            MainDocuments.Evidences.Clear()
            evidences.Clear()
            docs.Clear()

            ' Errors from rebinding or deselecting the combo are swallowed, so they do not stop
            ' the rest of the clearing.
            Try
                loadingcombo = True
                cboCases.DataSource = listCases
                cboCases.SelectedIndex = -1
            Catch ex As Exception
            Finally
                loadingcombo = False
            End Try

            ClearFgEntry()
            ClearControls()
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            loading = False
        End Try

    End Sub

    Private Sub ClearControls()
        Try
            loading = True
            ' Clears value fields on the detail panel only. Labels whose name contains "Label"
            ' keep their text, and date pickers are set to the current time.
            For Each c As Control In pnlspRightHorizontal_Top_Base_Fill_Panel.Controls
                If TypeOf c Is TextBox Then
                    DirectCast(c, TextBox).Text = String.Empty
                ElseIf TypeOf c Is Label Then
                    If c.Name.Contains("Label") = False Then
                        DirectCast(c, Label).Text = String.Empty
                    End If
                ElseIf TypeOf c Is DateTimePicker Then
                    DirectCast(c, DateTimePicker).Value = Now
                End If
            Next
            chkMerge.Checked = False
            chkTranscript.Checked = False
            chkHideUnused.Checked = False
            chkIncludeEvidence.Checked = False
            ' Redaction falls back to the global default rather than to unchecked.
            chkRedact.Checked = CourtGlobal.Globals.Settings.UseRedactedImages
        Catch ex As Exception
        Finally
            loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Linear search of colCases. Returns the first case with a matching ID, or Nothing when none
    ''' matches.
    ''' </summary>
    Private Function GetColCase(ByVal pcaseID As Integer) As cCase
        For i As Integer = 0 To colCases.Count - 1
            If colCases.Item(i).CaseID = pcaseID Then
                Return colCases.Item(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Same search on colCases, but matched by case number.
    ''' </summary>
    Private Function GetColCase(ByVal pCaseNumber As String) As cCase
        For i As Integer = 0 To colCases.Count - 1
            If colCases.Item(i).CaseNumber = pCaseNumber Then
                Return colCases.Item(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Searches listCases, the cases loaded into this record. CreateBaseEntries uses it to find a
    ''' document's docket or evidence.
    ''' </summary>
    Private Function GetListCase(ByVal pCaseID As Integer) As cCase
        For i As Integer = 0 To listCases.Count - 1
            If listCases.Item(i).CaseID = pCaseID Then
                Return listCases.Item(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Search by case number. Returns the first match, or Nothing.
    ''' </summary>
    Private Function GetListCase(ByVal pCaseNumber As String) As cCase
        For i As Integer = 0 To listCases.Count - 1
            If listCases.Item(i).CaseNumber = pCaseNumber Then
                Return listCases.Item(i)
            End If
        Next
        Return Nothing
    End Function

    Private Sub AddPDFToList(ByVal docketDate As Date, ByVal docketSequenceNumber As Integer, ByVal pcase As cCase, ByVal doc As cDocument, ByVal docs1 As Dictionary(Of String, cRecordDocument), ByVal evidence As Boolean)
        ' A zero PageCount is filled in from the PDF and saved, so the lookup is stored only once.
        If doc.PageCount = 0 Then
            doc.PageCount = doc.PDFPageCount
            doc.Save()
        End If

        ' Adds one record document for each PDF page, with 1-based page numbers and the key
        ' "DocumentID|page". For example, document 57 with three pages gives "57|1" to "57|3". A
        ' key already in docs is not added again, so reloading a case adds no duplicate pages.
        For I As Integer = 0 To doc.PDFPageCount - 1
            If Not docs.ContainsKey(doc.DocumentID.ToString & "|" & (I + 1).ToString) Then
                Dim d As New cRecordDocument(doc, docketDate, pcase.CaseNumber, docketSequenceNumber, evidence, I + 1)
                docs.Add(doc.DocumentID.ToString & "|" & (I + 1).ToString, d)

                docs1.Add(doc.DocumentID.ToString & "|" & (I + 1).ToString, d)
            End If
        Next
    End Sub

    Private Sub LoadDocuments(pcase As cCase)
        Dim doOK As Boolean = True
        Dim i As Integer = 0
        Dim docsCase As New Dictionary(Of String, cRecordDocument)
        Dim evidenceCase As New Dictionary(Of Integer, cRecordDocument)
        Dim evidenceDate As Date
        Dim docketDate As Date
        If pcase IsNot Nothing Then
            ' Evidence and dockets are merged by date. Before each docket, every evidence item
            ' whose ExhibitDate falls on an earlier day is filled. For example, evidence dated 3/1
            ' and 5/1 with a docket dated 4/1 gives evidence 3/1, then the docket, and leaves 5/1
            ' for a later docket. With no evidence, evidenceDate is Date.MaxValue, so the loop
            ' never runs.
            pcase.CaseEvidences.Sort("CreateDate ASC")
            If pcase.CaseEvidences.Count > 0 Then
                evidenceDate = pcase.CaseEvidences.Items(i).ExhibitDate
            Else
                evidenceDate = Date.MaxValue
            End If
            pcase.CaseDockets.Sort("DocketDate ASC, DocketSequenceNumber ASC")
            For Each d As cCaseDocket In pcase.CaseDockets

                ' A docket with no date (Date.MinValue) is treated as Date.MaxValue, so every
                ' pending evidence item with an earlier date is filled before it.
                docketDate = CDate(IIf(d.DocketDate.Date = Date.MinValue, Date.MaxValue, d.DocketDate))
                Do While evidenceDate.Date < docketDate.Date
                    FillEvidence(pcase, doOK, pcase.CaseEvidences.Items(i), docsCase, evidenceCase)
                    i = i + 1
                    evidenceDate = If(pcase.CaseEvidences.Count > i, pcase.CaseEvidences.Items(i).ExhibitDate, Date.MaxValue)
                Loop

                For x As Integer = 0 To d.Documents.Count - 1
                    ' When MultiAppealIndexType is 2, only documents for this appeal or with
                    ' AppealID 0 are taken. Otherwise doOK keeps its current value.
                    If CourtGlobal.Globals.Settings.MultiAppealIndexType = 2 Then
                        doOK = d.Documents.Items(x).AppealID = Appeal.AppealID OrElse d.Documents.Items(x).AppealID = 0
                    End If
                    If doOK Then
                        ' A non-PDF document is one record document, keyed by its DocumentID
                        ' alone. It is skipped when docs already holds that key.
                        If d.Documents.Items(x).eDocumentExtension <> eImageType.PDF Then
                            If Not docs.ContainsKey(d.Documents.Items(x).DocumentID.ToString) Then
                                Dim de As New cRecordDocument(d.Documents.Items(x), d.DocketDate, pcase.CaseNumber, d.DocketSequenceNumber, False, 0)
                                docs.Add(d.Documents.Items(x).DocumentID.ToString, de)
                                docsCase.Add(d.Documents.Items(x).DocumentID.ToString, de)
                            End If
                        End If


                        If d.Documents.Items(x).eDocumentExtension = eImageType.PDF Then
                            'Only add PageCount if it hasn't been done yet. Just do all of this once.
                            AddPDFToList(d.DocketDate, d.DocketSequenceNumber, pcase, d.Documents.Items(x), docsCase, False)
                        End If
                    End If
                Next
            Next
        End If
        ' Evidence dated after the last docket is added here, in sorted order.
        If pcase.CaseEvidences.Count > i Then
            For i2 As Integer = i To pcase.CaseEvidences.Count - 1
                FillEvidence(pcase, doOK, pcase.CaseEvidences.Items(i2), docsCase, evidenceCase)
            Next
        End If

        ' Documents gathered for this case are appended to the shared main and evidence lists
        ' without being marked Used, so CreateBaseEntries can group them later.
        For Each dr As cRecordDocument In docsCase.Values
            Me.MainDocuments.AddAnItem(dr, False)
        Next
        For Each dr As cRecordDocument In evidenceCase.Values
            Me.MainDocuments.Evidences.AddAnItem(dr, False)
        Next
        If Me.MainDocuments.Count = 0 Then
            ' The backing field is set to -1 before the property is set to 0, so the property
            ' never starts from 0. With no documents at all, LoadDocument is called with Nothing.
            Me._CurrentDocumentIndex = -1
            LoadDocument(Nothing, Nothing)
        Else
            Me._CurrentDocumentIndex = -1
            CurrentDocumentIndex = 0
        End If

    End Sub
End Class
