' Manages three parts of the foreclosure parcel control: the bankruptcy grid, the grid of
' re-recorded deed-of-trust recordings, and the legal-description attachment, along with a few
' field behaviors for publisher, totals and breach entry. Each grid is rebuilt the same way. Its
' data rows are cleared, one row is added per business object held in the row's UserData, and the
' cells are filled through RefreshRowForFg, which dispatches on the grid's name. While rows load,
' a loading flag makes the selection handler ignore selection events, and the first loaded item
' becomes the selection if none was set. A legal upload finds or creates a single docket, deletes
' its existing documents, stores the chosen file, and then switches the toolbar to a
' Replace/Clear/View state that ClearLegal reverses.
Imports System.IO

Imports FENRIZA.Common
Imports FENRIZA.Court.Business
Imports FENRIZA.Shared
Imports FENRIZA.Shared.ImageConversion

Partial Public Class ucForeclosureParcel
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region "Class Level Variables"


#End Region

#Region "Private Methods"


    ''' <summary>
    ''' Shows the first case party typed "COP" as the winning bidder. If no such party exists, the
    ''' text box keeps whatever it already held.
    ''' </summary>
    Private Sub DisplayCOPHolder()
        Dim lsParties As cCaseParties = Me.CaseObject.CaseParties
        Dim loParty As cCaseParty


        loParty = lsParties.Where(Function(x) x.CasePartyType = "COP").FirstOrDefault
        If Not loParty Is Nothing Then
            tbWinningBidder.Text = loParty.DisplayName
        End If

    End Sub

    ' Added 10/9/2014 - Lookupcode FATTorney
    Private Function GetLawFirmDefaultPublisherPartyID() As Integer
        ' Returns 0 when FATTPartyID is not positive or the loaded party has no agency, so callers
        ' can treat any value above 0 as a usable publisher party ID.
        Dim liPublisherPartyID As Integer = 0

        If FATTPartyID > 0 Then
            Using loParty As New cParty(Globals.Database, Globals)
                loParty.Load(FATTPartyID)
                ' The party's AgencyID is used only when the load produced a party with a positive
                ' PartyID and a positive AgencyID.
                If Not loParty Is Nothing AndAlso loParty.PartyID > 0 AndAlso loParty.AgencyID > 0 Then
                    liPublisherPartyID = loParty.AgencyID
                End If
            End Using
        End If

        Return liPublisherPartyID
    End Function


#Region "Re-Recording And Bankruptcy"
    ''' <summary>
    ''' Clear the rows for a specific grid - includes all rows NOT just the 'blank' one.
    ''' </summary>
    ''' <param name="fg">The Reference to the grid object</param>
    ''' <remarks></remarks>
    Private Sub ClearRowsForFg(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        ' Rows below Rows.Fixed are header rows, so only data rows from index Fixed onward are
        ' removed. For example, with 1 fixed row and 4 rows in total, RemoveRange(1, 3) leaves
        ' just the header.
        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Rows.RemoveRange(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed)
        End If
    End Sub

    ''' <summary>
    ''' Refresh a single row based on information stored in UserData.
    ''' </summary>
    ''' <param name="fg">The grid reference</param>
    ''' <param name="index">The index of the row to be refreshed</param>
    ''' <remarks></remarks>
    Private Sub RefreshRowForFg(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal index As Integer)
        ' Does nothing for a missing grid, an out-of-range index or a row without UserData, so
        ' callers can pass any row they have just added.
        If Not fg Is Nothing Then
            If index >= 0 AndAlso index < fg.Rows.Count Then
                Dim row As C1.Win.C1FlexGrid.Row = fg.Rows(index)

                If Not row Is Nothing Then
                    If Not row.UserData Is Nothing Then
                        ' Dispatch uses the grid's control name in upper case. A grid whose name
                        ' matches neither case has its cells left unfilled.
                        Select Case fg.Name.ToUpper
                            Case "FGBANKRUPTCIES"
                                RefreshRowForFgBankruptcies(row)
                            Case "FGRERECORDING"
                                RefreshRowForFgReRecording(row)
                        End Select
                    End If
                End If
            End If
        End If
    End Sub

#Region "Bankruptcy"

    ''' <summary>
    ''' This is a full rebuild. Clearing first keeps rows from being duplicated when the grid is
    ''' reloaded after an add or delete.
    ''' </summary>
    Private Sub RefreshFgBankruptcies()
        ClearRowsForFg(fgBankruptcies)
        LoadFgBankruptcies()
    End Sub

    Private Sub LoadFgBankruptcies()
        Dim loBankruptcy As cCaseBankruptcy
        Dim row As C1.Win.C1FlexGrid.Row

        Try
            ' This flag makes fgBankruptcies_AfterSelChange ignore selection changes raised while
            ' rows are added. The Finally block resets it even when loading throws.
            _fgBankruptciesLoading = True
            For Each loBankruptcy In CaseObject.CaseBankruptcies
                row = fgBankruptcies.Rows.Add
                row.UserData = loBankruptcy
                RefreshRowForFg(Me.fgBankruptcies, row.Index)
                ' Only the first bankruptcy in collection order is selected, and only when nothing
                ' is selected yet; an existing selection is kept.
                If SelectedBankruptcy Is Nothing Then
                    SelectedBankruptcy = loBankruptcy
                End If
            Next
        Catch ex As System.Exception
            ' Errors are shown to the user rather than propagated, so the grid can be left partly
            ' filled.
            ShowError(ex, "")
        Finally
            _fgBankruptciesLoading = False
        End Try
    End Sub

    Private Sub RefreshRowForFgBankruptcies(ByVal row As C1.Win.C1FlexGrid.Row)
        Dim loUserData As cCaseBankruptcy

        loUserData = TryCast(row.UserData, cCaseBankruptcy)
        If Not loUserData Is Nothing Then
            ' Column 1 holds the ID, column 2 the filing date and column 3 the relief-of-stay
            ' date. Column 0 is not written here.
            row.Item(1) = loUserData.CaseBankruptcyID
            ' A date equal to Nothing, the default Date value, is written as an empty cell so the
            ' grid does not display the minimum date.
            If loUserData.BankruptcyFileDate <> Nothing Then
                row.Item(2) = loUserData.BankruptcyFileDate
            Else
                row.Item(2) = Nothing
            End If
            If loUserData.BankruptcyReliefOfStayDate <> Nothing Then
                row.Item(3) = loUserData.BankruptcyReliefOfStayDate
            Else
                row.Item(3) = Nothing
            End If
        End If
    End Sub

    Private Sub AddBankruptcy()
        ' The new bankruptcy is saved immediately and the grid is then rebuilt from the
        ' collection, which is how the new row appears.
        CaseObject.CaseBankruptcies.CreateNew.Save()
        RefreshFgBankruptcies()
    End Sub

    Private Sub DeleteBankruptcy()
        If Not SelectedBankruptcy Is Nothing Then
            Dim lsMessage As String = "Are you sure you want to delete this bankruptcy?"
            If MessageBox.Show(lsMessage, "Delete Bankruptcy?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' The collection is saved after the item is deleted. The selection is cleared
                ' before the refresh so that LoadFgBankruptcies selects the first remaining
                ' bankruptcy.
                SelectedBankruptcy.Delete(True)
                SelectedBankruptcy = Nothing
                CaseObject.CaseBankruptcies.Save()
                RefreshFgBankruptcies()
            End If
        Else
            MessageBox.Show("Please select a bankruptcy to delete.", "Bankruptcy not selected!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#End Region

#Region "ReRecord"

    Private Sub LoadFgReRecording()
        Dim loReRecord As cCaseRecording
        Dim row As C1.Win.C1FlexGrid.Row

        Try
            _fgReRecordLoading = True
            ' Only recordings whose document type equals _DOTDocType and that are flagged
            ' ReRecorded are listed. Recordings without the flag never appear in this grid.
            For Each loReRecord In CaseObject.CaseRecordings.Where(Function(x) x.RecordDocumentType = _DOTDocType AndAlso x.ReRecorded)
                row = fgReRecording.Rows.Add
                row.UserData = loReRecord
                RefreshRowForFg(Me.fgReRecording, row.Index)

                ' Follows the same first-item selection rule as the bankruptcy grid.
                If SelectedReRecordDOT Is Nothing Then
                    SelectedReRecordDOT = loReRecord
                End If
            Next
        Catch ex As System.Exception
            ShowError(ex, "")
        Finally
            _fgReRecordLoading = False
        End Try
    End Sub

    Private Sub RefreshFgReRecording()
        ClearRowsForFg(fgReRecording)
        LoadFgReRecording()
    End Sub

    Private Sub RefreshRowForFgReRecording(ByVal row As C1.Win.C1FlexGrid.Row)
        Dim loReRecord As cCaseRecording

        If Not row Is Nothing Then
            If Not row.UserData Is Nothing Then
                loReRecord = TryCast(row.UserData, cCaseRecording)

                If Not loReRecord Is Nothing Then
                    ' Column 1 holds the ID, column 2 the recording date and column 3 the
                    ' instrument number. An empty date is written as an empty cell.
                    row.Item(1) = loReRecord.CaseRecordingID
                    row.Item(3) = loReRecord.InstrumentNumber

                    If loReRecord.RecordingDate <> Nothing Then
                        row.Item(2) = loReRecord.RecordingDate
                    Else
                        row.Item(2) = Nothing
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub AddReRecord()
        Dim loReRecord As cCaseRecording

        ' Without a deed of trust there is no parent collection to add to, so nothing happens. The
        ' new recording gets the ReRecorded flag and _DOTDocType so that the filter in
        ' LoadFgReRecording picks it up.
        If Not Me.DeedOfTrust Is Nothing Then
            loReRecord = Me.DeedOfTrust.ParentCaseRecordings.CreateNew()
            loReRecord.ReRecorded = True
            loReRecord.RecordDocumentType = _DOTDocType
            Me.DeedOfTrust.ParentCaseRecordings.Save()
            RefreshFgReRecording()
        End If
    End Sub

    Private Sub DeleteReRecord()
        If Not SelectedReRecordDOT Is Nothing Then
            Dim lsMessage As String = "Are you sure you want to delete this re-record item?"
            If MessageBox.Show(lsMessage, "Delete Re-Record?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                SelectedReRecordDOT.Delete(True)
                ' Clearing the selection before the refresh lets the reload select the first
                ' remaining re-recording.
                SelectedReRecordDOT = Nothing
                Me.DeedOfTrust.ParentCaseRecordings.Save()
                RefreshFgReRecording()
            End If
        Else
            MessageBox.Show("Please select a re-recording to delete.", "Re-Recording not selected!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
#End Region

#End Region


#Region "Legal"

    ''' <summary>
    ''' Finds the first docket code whose DefaultImage is "LEGAL", or returns Nothing when none is
    ''' configured.
    ''' </summary>
    Private Function GetLegalDocketCode() As cDocketCode
        Dim lsDocketCodes As cDocketCodes = Globals.DocketCodes
        Return lsDocketCodes.Where(Function(x) x.DefaultImage = "LEGAL").FirstOrDefault
    End Function

    ''' <summary>
    ''' GetLegalOrFreeDocketCode
    ''' </summary>
    ''' <returns>If there's a LEGAL docket code, returns that cDocketCode. Otherwise, returns FREE</returns>
    Private Function GetLegalOrFreeDocketCode() As cDocketCode
        ' Falls back to the code whose ID equals GetFreeTypeID. The result can still be Nothing if
        ' that lookup also finds no code.
        Dim loDocketCode As cDocketCode = GetLegalDocketCode()
        If loDocketCode Is Nothing Then
            loDocketCode = Globals.DocketCodes.Where(Function(x) x.DocketCodeID = Globals.DocketCodes.GetFreeTypeID).FirstOrDefault
        End If
        Return loDocketCode
    End Function

    ''' <summary>
    ''' Returns Nothing when there is no code or case, or when no docket matches. ClearLegal checks
    ''' for Nothing before using the result.
    ''' </summary>
    Private Function GetLegalDocket() As cCaseDocket
        Dim loDocketCode As cDocketCode = GetLegalOrFreeDocketCode()
        Dim loDocket As cCaseDocket = Nothing

        ' If there's a legal docket code and a current case object and the case has dockets
        '  then attempt to find an existing LEGAL docket.
        If Not loDocketCode Is Nothing AndAlso Not Me.CaseObject Is Nothing AndAlso Not Me.CaseObject.CaseDockets Is Nothing Then
            ' Matches the same LEGAL or FREE fallback code that CreateLegalDocket uses; under the
            ' FREE fallback only a docket with the legal description text is returned.
            loDocket = Me.CaseObject.CaseDockets.Where(Function(x) x.DocketCodeID = loDocketCode.DocketCodeID AndAlso (loDocketCode.DefaultImage = "LEGAL" OrElse x.DocketText = "LEGAL DESCRIPTION")).FirstOrDefault
        End If

        Return loDocket
    End Function

    ''' <summary>
    ''' Uses the same LEGAL-or-FREE code as GetLegalDocket so that the docket can be found again
    ''' later. The "LEGAL DESCRIPTION" text is what lets a FREE-coded docket match in that search.
    ''' </summary>
    Private Function CreateLegalDocket() As cCaseDocket
        Dim loDocketCode As cDocketCode = GetLegalOrFreeDocketCode()
        Dim loCaseDocket As cCaseDocket = Me.CaseObject.CaseDockets.CreateNew()

        loCaseDocket.DocketCodeID = loDocketCode.DocketCodeID
        loCaseDocket.DocketDate = Globals.GetCurrentDateTime
        If String.IsNullOrEmpty(loCaseDocket.DocketText) Then
            loCaseDocket.DocketText = "LEGAL DESCRIPTION"
        End If
        loCaseDocket.Save()

        Return loCaseDocket
    End Function

    Private Sub SaveDocumentsToLegalDocket(filename As String, caseDocket As cCaseDocket)
        ' The extension is everything after the last dot, in lower case; for example,
        ' "Scan.Final.TIF" gives "tif". Any other extension is ignored here, and PerformUpload
        ' rejects those before this point.
        Dim ext As String = filename.Substring(filename.LastIndexOf(".") + 1).ToLower

        Select Case ext
            Case "tif", "tiff"
                SaveTifDocuments(caseDocket, filename, ext)
            Case "pdf", "doc", "docx"
                SaveSingleDocument(caseDocket, filename, ext)
            Case Else
                ' Do nothing.
        End Select

    End Sub

    ''' <summary>
    ''' A multi-page TIFF is stored as one document per page. A one-page TIFF goes through the
    ''' whole-file path with PageSequence 1.
    ''' </summary>
    Private Sub SaveTifDocuments(caseDocket As cCaseDocket, filename As String, ext As String)
        Dim pageCount As Integer

        ' Because we're having trouble uploading multipage documents into PT, now we upload them page by page
        pageCount = Tiff.PageCount(filename)
        If pageCount > 1 Then

            ' Reads the whole file into memory and splits it into pages. A 3-page file becomes
            ' three documents with PageSequence 1, 2 and 3, all with DocumentSequence 1 and the
            ' original "tif" or "tiff" extension.
            Dim singlePages As List(Of Byte()) = Tiff.ToSinglePages(ByteArray.ReadFile(filename))
            For i As Integer = 0 To singlePages.Count - 1
                Me.SaveSingleDocumentBytes(caseDocket, singlePages(i), i + 1, ext)
                ' Empty out the byte array to help the garbage collector.
                Array.Resize(singlePages(i), 0)
            Next
            ' Drops the emptied page buffers once every page has been saved.
            singlePages.Clear()
            singlePages = Nothing
        Else
            SaveSingleDocument(caseDocket, filename, ext)
        End If
    End Sub

    ''' <summary>
    ''' Works on the docket's first document collection. The document record is saved first, then
    ''' the page bytes are passed to SaveImage through a memory stream.
    ''' </summary>
    Private Sub SaveSingleDocumentBytes(caseDocket As cCaseDocket, bytes() As Byte, pageSequence As Integer, ext As String)
        Dim loDocument As cDocument = caseDocket.Documents(0) _
            .CreateNew()
        loDocument.DocumentExtension = ext
        loDocument.DocumentSequence = 1
        loDocument.PageSequence = pageSequence
        loDocument.SourceTableID = caseDocket.CaseDocketID
        loDocument.SourceTableName = "tblCaseDocket"
        loDocument.Save()
        Using ms As New System.IO.MemoryStream(bytes)
            loDocument.SaveImage(CType(ms, Stream), False)
        End Using
    End Sub

    ''' <summary>
    ''' Sets the same metadata as a single TIFF page, but SaveImage reads the image straight from
    ''' the file path.
    ''' </summary>
    Private Sub SaveSingleDocument(caseDocket As cCaseDocket, filename As String, ext As String)
        Dim loDocument As cDocument = caseDocket.Documents(0) _
            .CreateNew()
        loDocument.DocumentExtension = ext
        loDocument.DocumentSequence = 1
        loDocument.PageSequence = 1

        loDocument.SourceTableID = caseDocket.CaseDocketID
        loDocument.SourceTableName = "tblCaseDocket"
        loDocument.Save()
        loDocument.SaveImage(filename)
    End Sub

    ''' <summary>
    ''' A replacement upload reuses the existing legal docket and deletes all its documents so that
    ''' old and new pages do not mix. A new docket is created only when none is found.
    ''' </summary>
    Private Function GetOrCreateLegalDocketAndClearDocs() As cCaseDocket
        Dim loLegalDocket As cCaseDocket = GetLegalDocket()
        If Not loLegalDocket Is Nothing Then
            loLegalDocket.Documents(0).DeleteAll()
        Else
            loLegalDocket = CreateLegalDocket()
        End If
        Return loLegalDocket
    End Function

    ''' <summary>
    ''' Puts the control into its post-upload state with the fixed exhibit text as the legal
    ''' description. ClearLegal restores the opposite state.
    ''' </summary>
    Private Sub UpdateBtnUploadPostUpload()
        ' Set the Legal Description
        Me.CaseParcel.LegalDescription = "ATTACHED HERETO AS EXHIBIT ‘A’ AND INCORPORATED HEREIN AS THOUGH FULLY SET FORTH."
        ' And lock it down from user editing
        tbLegalDescription.Enabled = False
        ' Then change text on upload button to Replace
        btnUpload.Text = "Replace"
        ' Finally, show the Clear button and the View button
        btnClearLegal.Visible = True
        btnViewLegal.Visible = True
    End Sub

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled, and PerformUpload treats that as doing
    ''' nothing.
    ''' </summary>
    Private Function GetFilenameForUpload() As String
        Dim filename As String = Nothing
        Using fdlg As New OpenFileDialog
            fdlg.Multiselect = False
            ' Because the filter includes an All files option, any extension can be chosen, which
            ' is why PerformUpload checks the type again.
            fdlg.Filter = "Supported Document Files (tif,pdf,doc,docx)|*.tif;*.pdf;*.tiff;*.doc;*.docx|Tiff files (*.tif)|*.tif;*.tiff|Adobe PDF Files (*.pdf)|*.pdf|Word Documents (*.doc;*.docx)|*.doc;*.docx|All files (*.*)|*.*"
            fdlg.Title = "Please navigate to the source image."
            If (fdlg.ShowDialog() = DialogResult.OK) Then
                filename = fdlg.FileName
            End If
        End Using

        Return filename
    End Function

    Private Sub PerformUpload()
        Dim filename As String = GetFilenameForUpload()
        If Not String.IsNullOrEmpty(filename) Then

            ' Padding the list and the probe with spaces makes InStr match whole entries only. For
            ' example, "tif" searches for " tif " and is found, while "ti" searches for " ti ",
            ' gets 0 and is rejected.
            Const sTypes As String = " tif tiff doc docx pdf "
            Dim filetype As String = filename.Substring(filename.LastIndexOf(".") + 1).ToLower

            If InStr(sTypes, " " & filetype & " ") = 0 Then
                Dim MessageString As New System.Text.StringBuilder
                MessageString.Append("The file extension ." & filetype & " does not represent an accepted filetype." & Microsoft.VisualBasic.ChrW(10))
                MessageString.Append("This file will not be imported" & Microsoft.VisualBasic.ChrW(10))
                MessageString.Append("Accepted file extensions are tif, tiff, doc, docx, and pdf" & Microsoft.VisualBasic.ChrW(10))
                MessageBox.Show(MessageString.ToString, "File Type Not Accepted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The docket is cleared or created before the file is saved. The buttons change only
            ' if both steps finish without an exception.
            Dim legalDocketCode As cCaseDocket = GetOrCreateLegalDocketAndClearDocs()
            SaveDocumentsToLegalDocket(filename, legalDocketCode)
            UpdateBtnUploadPostUpload()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless the user confirms. On confirmation it deletes the docket's documents and
    ''' then the docket, blanks the description, re-enables manual editing and returns the toolbar
    ''' to its upload state.
    ''' </summary>
    Private Sub ClearLegal()
        Dim lsMessage As String = "Are you sure you want to clear the current legal description?"

        If MessageBox.Show(lsMessage, "Clear Legal Description?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            ' delete the legal docket
            Dim loCaseDocket As cCaseDocket = GetLegalDocket()
            If Not loCaseDocket Is Nothing Then
                loCaseDocket.Documents(0).DeleteAll()
                loCaseDocket.Delete()
            End If
            Me.CaseParcel.LegalDescription = String.Empty

            tbLegalDescription.Enabled = True
            btnUpload.Text = "Upload"
            btnClearLegal.Visible = False
            btnViewLegal.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Opens the image viewer on the legal docket, keyed as table name, "|", then docket ID. The
    ''' search and case-number controls are hidden, and this control's read-only state is passed
    ''' through.
    ''' </summary>
    Private Sub ShowLegal()
        Dim loDictionary As Collections.Specialized.ListDictionary = New System.Collections.Specialized.ListDictionary
        Dim loCaseDocket As cCaseDocket = GetLegalDocket()

        loDictionary.Add(loCaseDocket.GetTableName & "|" & loCaseDocket.CaseDocketID.ToString, loCaseDocket)

        Using imageForm As New frmImageControl(loDictionary, ucImage.eActionMode.None, ucImage.eReplaceMode.None)
            imageForm.ReadOnly = Me.ReadOnly
            imageForm.btnSearch.Visible = False
            imageForm.txtCaseNumber.Visible = False
            imageForm.lblUCN.Visible = False
            imageForm.ShowDialog()
        End Using
    End Sub
#End Region

    ''' <summary>
    ''' Each of the three panels gets a third of the parent's width minus 6 pixels. For example, a
    ''' parent 900 wide gives 300 - 6 = 294 for each panel.
    ''' </summary>
    Private Sub SetSizing()
        Dim iPicHeight As Integer
        Dim iPicWidth As Integer

        If Not Me.Parent Is Nothing Then
            Me.SuspendLayout()

            iPicHeight = Me.Parent.Height
            iPicWidth = Me.Parent.Width

            ugbParcel.Width = CInt(iPicWidth / 3) - 6
            ugbPreSale.Width = CInt(iPicWidth / 3) - 6
            pnlMid.Width = CInt(iPicWidth / 3) - 6

            Me.ResumeLayout()
        End If
    End Sub

    Private Sub UpdatePublisher()
    End Sub

    ''' <summary>
    ''' Adds a "PUB" case party only when the case has none for that party, so selecting the same
    ''' publisher again does not create a duplicate.
    ''' </summary>
    Private Sub CheckToAddPublisherCaseParty(publisherPartyId As Integer)
        If publisherPartyId > 0 And Not Me.CaseObject Is Nothing AndAlso Not Me.CaseObject.CaseParties.ContainsPartyIDCasePartyType(publisherPartyId, "PUB") Then
            Dim loCaseParty As cCaseParty = CaseObject.CaseParties.CreateNew()
            loCaseParty.PartyID = publisherPartyId
            loCaseParty.CasePartyType = "PUB"
            loCaseParty.Save()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the case's "PUB" party for this party ID and deletes it when it exists.
    ''' </summary>
    Private Sub CheckToDeletePublisherCaseParty(publisherPartyId As Integer)
        If publisherPartyId > 0 And Not Me.CaseObject Is Nothing AndAlso Me.CaseObject.CaseParties.ContainsPartyIDCasePartyType(publisherPartyId, "PUB") Then
            Dim loCaseParty As cCaseParty = Me.CaseObject.CaseParties.GetByCasePartyTypeCaseIDPartyID("PUB", Me.CaseObject.CaseID, publisherPartyId)
            If Not loCaseParty Is Nothing Then
                loCaseParty.Delete(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes and disposes the compliance control only while pnlPublishDates still hosts it, then
    ''' clears the reference.
    ''' </summary>
    Private Sub DisposeMyStuff()
        If Not _ucCompliances Is Nothing Then
            If Me.pnlPublishDates.Controls.Contains(_ucCompliances) Then
                Me.pnlPublishDates.Controls.Remove(_ucCompliances)
                _ucCompliances.Dispose()
                _ucCompliances = Nothing
            End If
        End If
    End Sub
#End Region

#Region "Private Events"
    Private Sub tbBreach_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tbBreach.KeyPress
        ' Lowercase letters are inserted in upper case and the keystroke is marked handled. All
        ' other characters pass through unchanged.
        If Char.IsLower(e.KeyChar) = True Then
            ' convert this lower characters to upper
            tbBreach.SelectedText = Char.ToUpper(e.KeyChar)
            ' handle the event so lower characters will not be used.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While _Loading is set, selections made during loading leave case parties alone. Otherwise
    ''' the PUB party for the value still in CaseForeclosure.PublisherPartyID is removed and one is
    ''' added for the newly selected ID.
    ''' </summary>
    Private Sub cboPublisher_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboPublisher.SelectedValueChanged
        If Not _Loading Then
            Dim oldVal As Integer = Me.CaseForeclosure.PublisherPartyID
            Dim newVal As Integer = CInt(cboPublisher.SelectedValue)

            If oldVal > 0 Then
                CheckToDeletePublisherCaseParty(oldVal)
            End If

            If newVal > 0 Then
                CheckToAddPublisherCaseParty(newVal)
            End If
        End If
    End Sub

    Private Sub Me_ReadOnlyChanged(sender As Object, e As System.EventArgs) Handles Me.ReadOnlyChanged
        SetReadOnlyForControls()
    End Sub

#Region "LEGAL"

    ''' <summary>
    ''' Dispatches on the clicked item's name in upper case. An exception from any legal action is
    ''' shown to the user rather than thrown.
    ''' </summary>
    Public Sub tsLegal_Click(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsLegal.ItemClicked
        Try
            Select Case e.ClickedItem.Name.ToUpper
                Case "BTNUPLOAD"
                    PerformUpload()
                Case "BTNCLEARLEGAL"
                    ClearLegal()
                Case "BTNVIEWLEGAL"
                    ShowLegal()
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

#End Region

#Region "totals"

    ''' <summary>
    ''' Recomputes the total from the foreclosure object's WrittenBid plus Deficiency, not from the
    ''' text boxes, whenever either field loses focus. For example, 1000 + 250 is shown as 1,250 in
    ''' the current culture's currency format.
    ''' </summary>
    Private Sub SetTotalBidDue(sender As Object, e As System.EventArgs) Handles tbDeficiency.LostFocus, tbWrittenBid.LostFocus
        Dim loForeclosure As cCaseForeclosure = CaseObject.FirstCaseForeclosure
        If Not loForeclosure Is Nothing Then
            tbTotalDue.Text = FormatCurrency(loForeclosure.WrittenBid + loForeclosure.Deficiency)
        End If
    End Sub

    ''' <summary>
    ''' The total and winning-bidder boxes become read-only when they get focus, so the user cannot
    ''' type into them.
    ''' </summary>
    Private Sub SetReadOnly_GotFocus(sender As Object, e As System.EventArgs) Handles tbTotalDue.GotFocus, tbWinningBidder.GotFocus
        Dim tb As TextBox = TryCast(sender, TextBox)
        If tb IsNot Nothing Then
            tb.ReadOnly = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Uses the same name-based dispatch and error display as the legal toolbar.
    ''' </summary>
    Public Sub tsBankruptcies_ToolClick(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBankruptcies.ItemClicked
        Try
            Select Case e.ClickedItem.Name.ToUpper
                Case "BTNADDBANKRUPTCY"
                    AddBankruptcy()
                Case "BTNDELETEBANKRUPTCY"
                    DeleteBankruptcy()
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while the grid is loading. Row 0 is skipped, and SelectedBankruptcy changes only
    ''' when the selection's top row moves. TryCast gives Nothing for a row without a bankruptcy.
    ''' </summary>
    Private Sub fgBankruptcies_AfterSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgBankruptcies.AfterSelChange
        If Not _fgBankruptciesLoading Then
            Dim rowIndex As Integer = fgBankruptcies.RowSel
            Dim row As C1.Win.C1FlexGrid.Row

            If rowIndex > 0 AndAlso rowIndex < fgBankruptcies.Rows.Count Then
                If e.NewRange.r1 <> e.OldRange.r1 Then
                    row = fgBankruptcies.Rows(rowIndex)
                    If Not row Is Nothing Then
                        SelectedBankruptcy = TryCast(row.UserData, cCaseBankruptcy)
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class
