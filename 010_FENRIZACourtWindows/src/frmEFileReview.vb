' Runs the review dialog for one incoming e-file: it prepares the filing's image attachments, then
' lets the clerk accept or reject the filing. The constructor calls SetupDisplay, which goes
' through each image attachment and does these steps: date the pages, split a multi-page TIFF,
' turn Word files into PDF, optionally turn PDFs into TIFF, stamp pages unless stamping waits for
' acceptance, and optionally rewrite PDFs as PDF/A. Only after that does it host a ucEfileReview
' control. Stamping runs asynchronously and shares the ImprintDocuments queue and the two failure
' lists, so the calls must come in this order: enqueue and start stamps, drain with
' FinishAsyncImprint, retry once with RetryStampFailures, then report with
' NotifyUserOfStampFailures. The result reports Abort, OK or Cancel, for no action, accepted or
' rejected.
Imports FENRIZA.Court.Business

Public Class frmEFileReview
    ''' <summary>
    ''' Created only at the end of SetupDisplay, after every attachment has been processed;
    ''' ProcessAlternatePartyNames reads the alternate-name selections from it.
    ''' </summary>
    Private _review As ucEfileReview
    Private _efileId As Integer
    Private _efile As cEfile
    ''' <summary>
    ''' Pages whose asynchronous stamp has been started but not yet finalized; FinishAsyncImprint
    ''' empties it in its Finally block, so each drain starts from an empty queue.
    ''' </summary>
    Dim ImprintDocuments As New Queue(Of cDocument)
    ''' <summary>
    ''' Page sequence numbers whose stamp failed, each kept once through Contains checks;
    ''' RetryStampFailures moves it aside and refills it only with pages that fail again, and
    ''' NotifyUserOfStampFailures reports and clears what is left.
    ''' </summary>
    Dim FailList As New List(Of Integer)
    ''' <summary>
    ''' Snapshot of FailList taken before a retry pass, so that FailList is free to collect the
    ''' failures of the retry itself.
    ''' </summary>
    Dim RetryFailList As New List(Of Integer)

    ''' <summary>
    ''' All attachment conversion and stamping happens inside the constructor through SetupDisplay,
    ''' so it is finished before the form is shown.
    ''' </summary>
    Public Sub New(ByVal eFile As cEfile)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _efileId = eFile.ID
        _efile = eFile
        SetupDisplay()
    End Sub

    Private Sub SetupDisplay()
        ' Abort is the default result; btnAccept_Click changes it to OK and btnReject_Click to
        ' Cancel, and FormClosing puts Abort back when the filing was neither accepted nor
        ' rejected.
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        If _efile IsNot Nothing Then
            ' The caption changes only when the cross-reference number is not blank; otherwise the
            ' designer caption stays.
            If _efile.CrossRefNumber.Trim.Length > 0 Then Me.Text = "e-File Review: " & _efile.CrossRefNumber
        End If
        If _efile IsNot Nothing Then

            ' Only attachments of type Image are processed; text attachments pass through
            ' untouched.
            For Each doc In _efile.EfileDocuments.Where(Function(x) x.Type = eImageOrText.Image)
                For Each d In doc.Documents(False)
                    ' Every page record gets the filing's submission date before the collection is
                    ' saved, before any conversion step runs.
                    d.FileDate = _efile.FACCSubmissionDate
                Next
                doc.Documents(False).Save()

                'check to see if this image type, then handle muti-page files
                If doc.FileType = "image/tiff" Then
                    ' A split happens only when the attachment holds exactly one document whose
                    ' TIFF has more than one page. For example, with 3 pages, tiffs holds 3
                    ' images: j=0 reuses the existing record, and j=1 and j=2 get new records from
                    ' CreateNew, with PageSequence 1, 2 and 3 and DocumentSequence 1.
                    If doc.DocumentCount = 1 Then
                        Dim totalPages As Integer = FENRIZALib.TiffUtilities.PageCount(doc.Documents(False).Items(0).ImageStream)
                        If totalPages > 1 Then
                            Dim tiffs As List(Of Byte()) = FENRIZA.Shared.ImageConversion.Tiff.GetSinglePagesFromStream(doc.Documents(False).Items(0).ImageStream, Globals.Settings.RetainReceivedImageFormat)
                            Try
                                Dim thisD As cDocument = Nothing
                                For j = 0 To tiffs.Count - 1
                                    thisD = Nothing
                                    If doc.Documents(False).Count > j Then
                                        thisD = doc.Documents(False).Items(j)
                                    End If
                                    If thisD Is Nothing Then
                                        thisD = doc.Documents(False).CreateNew
                                    End If
                                    With thisD
                                        .PageSequence = j + 1
                                        .DocumentSequence = 1
                                        .SourceTableName = doc.GetTableName
                                        .SourceTableID = CType(doc, cEfileDocument).ID
                                        .DocumentExtension = "tif"
                                        ' Each page record is saved before its single-page image
                                        ' bytes are written to it.
                                        .Save()
                                        Using m As New IO.MemoryStream(tiffs(j))
                                            .SaveImage(m, False)
                                        End Using
                                    End With
                                Next
                            Catch ex As Exception
                                ' A failed split only shows a message; pages already written stay
                                ' as they are, and the remaining steps for this attachment still
                                ' run.
                                MessageBox.Show("Failed to split this multipage tif", "Tif Conversion Failed", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End Try
                        End If
                    End If
                End If
                ' Runs when any page's extension contains "doc", for example "doc" or "docx". The
                ' page streams are merged into one PDF through ABCpdf, and the result goes to a
                ' random temporary file.
                If doc.Documents(False).Any(Function(x) x.DocumentExtension.ToLower.Contains("doc")) Then
                    Using pdfDoc As New WebSupergoo.ABCpdf11.Doc
                        Using wordDoc As New WebSupergoo.ABCpdf11.Doc
                            Dim stringArray() As IO.Stream
                            For i As Integer = 0 To doc.Documents(False).Count(1) - 1
                                ReDim Preserve stringArray(i)
                                stringArray(i) = doc.Documents(1).Items(i).ImageStream
                            Next
                            cDocuments.ReadPDFOrWord(stringArray, doc.Documents(1).FirstOrDefault.DocumentExtension, wordDoc)
                            pdfDoc.Append(wordDoc)
                            Dim pdfPath As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName) & ".pdf"
                            pdfDoc.Save(IO.Path.Combine(pdfPath)) 'To the file
                            pdfDoc.Dispose()
                            wordDoc.Dispose()

                            ' Only the item at index 0 is rewritten with the merged PDF and its
                            ' extension set to "pdf"; the attachment's FileType then becomes
                            ' application/pdf.
                            For i As Integer = 0 To doc.Documents(False).Count(1) - 1
                                If i = 0 Then
                                    doc.Documents(1).Items(i).DocumentExtension = "pdf"
                                    doc.Documents(1).Items(i).SaveImage(pdfPath, False)
                                End If
                            Next
                            doc.FileType = "application/pdf"
                            doc.Save()
                            ' A temporary file that cannot be deleted is ignored, so cleanup never
                            ' stops processing.
                            Try
                                System.IO.File.Delete(pdfPath)
                            Catch ex As Exception

                            End Try
                        End Using
                    End Using
                End If
                ' PDF pages are first relabelled "pdfconverting". The Contains("pdf") check below
                ' still matches that label, so marked pages still trigger
                ' ConvertPDFToTiffSynchronous.
                If doc.ShouldConvertPDFs Then
                    Dim errorMsg As String = String.Empty
                    For Each d As cDocument In doc.Documents(0)
                        If d.eDocumentExtension = eImageType.PDF Then
                            d.DocumentExtension = "pdfconverting"
                            d.Save()
                        End If
                    Next

                    If doc.Documents(0).Any(Function(x) x.DocumentExtension.ToLower.Contains("pdf")) Then
                        If doc.Documents(0).ConvertPDFToTiffSynchronous(errorMsg) Then
                            ' On success, the FileType becomes image/tiff only if at least one
                            ' page now carries a tif extension.
                            If doc.Documents(0).Any(Function(x) x.DocumentExtension.ToLower.Contains("tif")) Then
                                doc.FileType = "image/tiff"
                                doc.Save()
                            End If
                        Else
                            ' A non-empty error message means a real failure: it is shown, and
                            ' pages still marked "pdfconverting" whose path ends in pdf go back to
                            ' "pdf".
                            If errorMsg.Trim.Length > 0 Then
                                Dim message As New System.Text.StringBuilder
                                message.AppendLine("Failed to convert PDF to TIF.")
                                'only want length if screen can handle it.
                                If errorMsg.Length <= 100 Then
                                    message.AppendLine()
                                    message.AppendLine("The error returned was:")
                                    message.AppendLine("""" & errorMsg & """")
                                    message.AppendLine()
                                End If
                                MessageBox.Show(message.ToString, "PDF Conversion Failed", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                message.Length = 0
                                message = Nothing
                                For Each d As cDocument In doc.Documents(0)
                                    If d.DocumentPath.ToLower.EndsWith("pdf") Then
                                        If d.DocumentExtension = "pdfconverting" Then
                                            d.DocumentExtension = "pdf"
                                            d.Save()
                                        End If
                                    End If
                                Next
                            Else
                                ' A failed call with an empty error message is handled as
                                ' converted output: pages whose path ends in tif are relabelled
                                ' "tif", and the attachment becomes image/tiff.
                                For Each d As cDocument In doc.Documents(0)
                                    If d.DocumentPath.ToLower.EndsWith("tif") Then
                                        If d.eDocumentExtension <> eImageType.TIF Then
                                            d.DocumentExtension = "tif"
                                            d.Save()
                                        End If
                                    End If
                                Next

                                If doc.FileType.ToLower <> "image/tiff" Then
                                    doc.FileType = "image/tiff"
                                    doc.Save()
                                End If
                            End If
                        End If
                    End If
                End If

                ' Pages are stamped here only when stamping is not deferred to acceptance;
                ' otherwise StampImagesIfNecessary does it in btnAccept_Click. The started counter
                ' makes every tenth page drain the queue, so about ten stamps at most are in
                ' flight at once.
                Dim started As Integer = 0
                If Globals.Settings.eFileStampAfterAccept = False Then

                    For Each doc1 As cDocument In doc.Documents(False)
                        started += 1
                        doc1.FileDate = _efile.FACCSubmissionDate
                        doc1.FiledByUserID = _efile.FilingPartyId
                        doc1.Save()
                        ' A page is stamped only if it is TIF or PDF and not yet stamped, and only
                        ' if it is the first page or the every-page setting is on. ImageToImprint
                        ' is set from the page's stream before the async stamp starts, and the
                        ' page count string is passed to the stamp.
                        If doc1.eDocumentExtension = eImageType.TIF OrElse doc1.eDocumentExtension = eImageType.PDF Then
                            If doc1.ImageStamped = False Then
                                If doc1.PageSequence = 1 OrElse Globals.Settings.eFileImprintEveryPage Then
                                    ImprintDocuments.Enqueue(doc1)
                                    doc1.ImageToImprint = doc1.ImageStream
                                    doc1.eFileStampImageAsync(doc.Documents(False).Count(1).ToString)
                                End If
                            End If
                        End If

                        If started Mod 10 = 0 Then
                            FinishAsyncImprint()
                        End If
                    Next
                    ' Final drain for this attachment, then one retry of the failed pages, then a
                    ' report to the user. FailList is empty again before the next attachment.
                    FinishAsyncImprint()
                    RetryStampFailures(doc)
                    NotifyUserOfStampFailures()
                End If

                ' The wait cursor is on for the whole PDF/A pass. A PDF page is only checked for
                ' errors when OCR-on-PDF/A is enabled and the page is not yet OCRed.
                If Globals.Settings.StoreDocumentsAsPdfA Then
                    System.Windows.Forms.Application.UseWaitCursor = True
                    ' requiresOcr is reset for each page, so only a page that fails the check
                    ' itself is rewritten through Ghostscript.
                    Dim requiresOcr As Boolean = False
                    For Each d As cDocument In doc.Documents(False)
                        requiresOcr = False
                        If d.eDocumentExtension = eImageType.PDF Then
                            If Globals.Settings.OCRDocumentsSavedAsPdfA AndAlso d.OCRed = False Then
                                'check to see if pdf can be made searchable.
                                Using doc1 As New WebSupergoo.ABCpdf11.Doc
                                    ' The stored bytes are loaded into ABCpdf only to run
                                    ' PDFHasErrors; the document read here is never saved.
                                    Dim stream As New IO.MemoryStream(d.DocumentBytes)
                                    doc1.Read(stream)
                                    If FENRIZA.Shared.ImageManipulation.PDFHelper.PDFHasErrors(doc1) Then
                                        requiresOcr = True
                                    End If
                                End Using
                            End If
                        End If

                        ' A rewrite needs a page whose extension is exactly "pdf", ignoring case,
                        ' and that was flagged in this same iteration. The Ghostscript output
                        ' replaces the stored image, and OCRed is set so that later passes skip
                        ' the page.
                        If String.Equals(d.DocumentExtension, "pdf", StringComparison.CurrentCultureIgnoreCase) Then
                            If requiresOcr AndAlso d.OCRed = False Then
                                Using pdfBytes As New IO.MemoryStream(FENRIZA.Shared.ImageManipulation.PDFHelper.UseGhostscriptToPDFA(d.DocumentBytes, requiresOcr))
                                    d.OCRed = requiresOcr
                                    d.SaveImage(pdfBytes, True, 0, True, "", True, True)
                                End Using
                                d.Save()
                            End If
                        End If
                    Next
                    System.Windows.Forms.Application.UseWaitCursor = False
                End If
            Next

            ' The review control is built only after all conversions, so it shows the pages as
            ' converted and stamped.
            _review = New ucEfileReview(_efile)
            _review.Dock = DockStyle.Fill
            Me.scMain.Panel1.Controls.Add(_review)
        End If
    End Sub

    Private Sub btnAccept_Click(sender As System.Object, e As System.EventArgs) Handles btnAccept.Click

        ' A potential duplicate asks for confirmation, and No leaves the form open with nothing
        ' changed.
        If _efile.PotentialDuplicateCount > 0 Then
            If MessageBox.Show("There are potential duplicate(s) of this filing. Duplicate information can be found on the Case File Validation tab. Do you still wish to accept the eFile?", "Potential Duplicate(s) Exist", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim eCase As cCase = Nothing
        Try
            ' The acceptance steps run only while AcceptedDate is still the default. An e-file
            ' that is already accepted skips them but still refreshes the case form, sends the
            ' email and closes with OK.
            If CDate(_efile.AcceptedDate) = Nothing Then
                eCase = Globals.OpenGlobalCase(_efile.CaseID)
                If eCase IsNot Nothing Then

                    Dim newerCase As cCase = Nothing
                    Dim newerRecordOf As String = Nothing
                    ' Consolidation is checked before transfer, so a case with both redirects
                    ' offers the consolidated case.
                    If eCase.ConsolidatedToCaseID > 0 Then
                        newerCase = eCase.ConsolidatedToCase
                        newerRecordOf = "consolidated"
                    ElseIf eCase.TransferredToCaseID > 0 Then
                        newerCase = eCase.TransferToCase
                        newerRecordOf = "transferred"
                    End If

                    If newerCase IsNot Nothing AndAlso String.IsNullOrEmpty(newerRecordOf) = False Then
                        Dim message As New Text.StringBuilder
                        message.AppendLine($"The case for this filing was {newerRecordOf} to {newerCase.CaseNumber}.")
                        message.AppendLine()
                        message.AppendLine($"Do you want to accept this filing into {newerCase.CaseNumber}?")
                        message.AppendLine($"Select ""No"" to abort acceptance.")
                        Dim choice As DialogResult =
                                MessageBox.Show(message.ToString(),
                                                $"Read Only Case!",
                                                MessageBoxButtons.YesNo)

                        ' Yes moves the e-file to the newer case and saves it before AcceptFiling.
                        ' No returns at once; Finally still closes the opened case, and the form
                        ' stays open.
                        If choice = System.Windows.Forms.DialogResult.Yes Then
                            _efile.CaseID = newerCase.CaseID
                            _efile.CaseNumber = newerCase.CaseNumber
                            _efile.Save()
                        ElseIf choice = System.Windows.Forms.DialogResult.No Then
                            Return
                        End If
                    End If
                End If
                ' The order is fixed: the filing is accepted first, then alternate names are
                ' attached, then the payment is posted, and deferred stamping comes last. An
                ' exception at any step shows the error and leaves the form open without setting
                ' OK.
                _efile.AcceptFiling()
                ProcessAlternatePartyNames()
                ProcessAutoPaymentPost()
                If Globals.Settings.eFileStampAfterAccept Then
                    StampImagesIfNecessary()
                End If
            End If
            Dim formToRefresh = CourtGlobal.HandleToMainForm.GetActiveCaseForm
            If (formToRefresh IsNot Nothing) Then
                If (formToRefresh.CaseObject IsNot Nothing) Then
                    formToRefresh.CaseObject.Refresh()
                    formToRefresh = Nothing
                End If
            End If
            _efile.SendEmail(True)
        Catch ex As Exception
            ShowError(ex)
            Exit Sub
        Finally
            ' The case opened through Globals.OpenGlobalCase is always handed back here, whether
            ' acceptance finished, returned early or threw.
            If eCase IsNot Nothing Then
                Globals.CloseGlobalCase(eCase)
            End If
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ProcessAlternatePartyNames()
        ' Needs both alternate-name lists to be present, non-empty and of equal length, plus a
        ' saved case. Index i links an e-file party ID to a party name, and AltNameAddList(i) says
        ' whether the clerk chose to add it.
        If _review.AltNameEFPidList IsNot Nothing AndAlso _review.AltNameEFPidList.Count > 0 _
                AndAlso _review.AltNameList IsNot Nothing AndAlso _review.AltNameList.Count > 0 _
                AndAlso _review.AltNameList.Count = _review.AltNameEFPidList.Count _
                AndAlso _efile.CaseID > 0 Then

            Dim eCase As cCase = Globals.OpenGlobalCase(_efile.CaseID)
            If eCase IsNot Nothing Then
                For i = 0 To _review.AltNameEFPidList.Count - 1
                    If _review.AltNameAddList(i) Then
                        Dim eFilePartyID As Integer = _review.AltNameEFPidList(i)
                        Dim partyName As cPartyName = _review.AltNameList(i)
                        Dim eFileParty As cEfileParty = _efile.EfilePartys.GetByEfilePartyID(eFilePartyID)
                        Dim partyId As Integer = 0
                        ' A name is attached only when the e-file party is found and already has a
                        ' positive PartyID; any other entry is skipped silently.
                        If eFileParty IsNot Nothing AndAlso partyName IsNot Nothing Then
                            partyId = eFileParty.PartyID
                            If partyId > 0 Then
                                partyName.PartyID = partyId
                                partyName.Save()
                            End If
                        End If
                    End If
                Next
                Globals.CloseGlobalCase(eCase)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Auto-posting needs a fee, a full payment, enough case balance and an authorization number.
    ''' For example, fee 50, pay 50 and 75 outstanding posts a payment. Pay 100 against 75
    ''' outstanding only shows the warning. Fee 50 with pay 30 does nothing.
    ''' </summary>
    Private Sub ProcessAutoPaymentPost()
        If _efile.CaseID > 0 Then
            Dim eCase As cCase = Globals.OpenGlobalCase(_efile.CaseID)
            If eCase IsNot Nothing Then

                If Globals.Settings.EFileAutoPostTrans Then

                    ' Fees must exist, must be paying in total, and paying amount must be less than available case balance.
                    If _efile.FeeAmount > 0D AndAlso _efile.PayAmount > 0D AndAlso _efile.FeeAmount = _efile.PayAmount AndAlso _efile.PayAmount <= eCase.TotalAmountOutstanding AndAlso Not String.IsNullOrEmpty(_efile.PayAuthNumber) Then
                        ' create the cashier form
                        Using frm As New frmCashier2(eCase)
                            frm.HandleToMainForm = CourtGlobal.HandleToMainForm
                            ' The cashier form is never shown; it is used only to build and post
                            ' the transaction in code.
                            frm.Visible = False
                            ' add the payment
                            Dim paymentTypeId As Integer = 0

                            If Not String.IsNullOrEmpty(_efile.PaymentType) Then
                                ' The payment type is looked up by matching EFilePaymentType to
                                ' the e-file's PaymentType, and falls back to the type whose
                                ' EFilePaymentType is "EFILE".
                                Dim paymentType As cPaymentType = TryCast(Globals.PaymentTypes.GetItemByFieldValue("EFilePaymentType", _efile.PaymentType), cPaymentType)
                                If paymentType IsNot Nothing Then paymentTypeId = paymentType.PaymentTypeID
                            End If
                            If paymentTypeId = 0 Then
                                Dim paymentType As cPaymentType = TryCast(Globals.PaymentTypes.GetItemByFieldValue("EFilePaymentType", "EFILE"), cPaymentType)
                                If paymentType IsNot Nothing Then paymentTypeId = paymentType.PaymentTypeID
                            End If

                            If paymentTypeId > 0 Then
                                frm.AddPayment(paymentTypeId, _efile.PayAmount, _efile.CrossRefNumber)
                                ' A non-blank payer name makes the transaction carry the payer's
                                ' name and address; otherwise the filing party is attached.
                                If _efile.PayerName.Trim.Length > 0 Then
                                    frm.SetTransactionName(_efile.PayerName)
                                    frm.SetTransactionAddress(_efile.PayerAddress1, _efile.PayerAddress2, _efile.PayerCity, _efile.PayerState, _efile.PayerZip)
                                Else
                                    frm.SetTransactionParty(_efile.FilingPartyId)
                                End If

                                ' post the transaction
                                frm.PostTransaction()
                            Else
                                MessageBox.Show("The PaymentType on this EFile record could Not be matched And the default PaymentType with EFilePaymentType of 'EFILE' could not be found! Auto-Cashiering on this EFile has been canceled.", "No EFILE Payment Type!")
                            End If
                        End Using
                    ElseIf _efile.PayAmount > 0D AndAlso _efile.PayAmount > eCase.TotalAmountOutstanding Then
                        ' If paying amount exceeds available case funds then we can't auto-post the cashier transaction.
                        MessageBox.Show("Please review the eFiling fees for any inconsistencies. This transaction will need to be manually cashiered.", "eFile Transaction Unable to Auto-Post!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If

                Globals.CloseGlobalCase(eCase)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same stamping as SetupDisplay, but at acceptance time. loopCount is not reset
    ''' between attachments, so the drain every ten pages counts pages across the whole filing,
    ''' while each attachment still gets its own final drain, retry and report.
    ''' </summary>
    Private Sub StampImagesIfNecessary()
        Dim loopCount As Integer = 0
        ' ToList takes a snapshot of the image attachments before the loop starts.
        For Each doc In _efile.EfileDocuments.Where(Function(x) x.Type = eImageOrText.Image).ToList
            For Each d In doc.Documents(False)
                loopCount += 1
                d.FileDate = _efile.FACCSubmissionDate
                d.FiledByUserID = _efile.FilingPartyId
                d.Save()

                If d.eDocumentExtension = eImageType.TIF OrElse d.eDocumentExtension = eImageType.PDF Then
                    If d.ImageStamped = False Then
                        If d.PageSequence = 1 OrElse Globals.Settings.eFileImprintEveryPage Then
                            ImprintDocuments.Enqueue(d)
                            d.ImageToImprint = d.ImageStream
                            d.eFileStampImageAsync(doc.Documents(0).Count(1).ToString)
                        End If
                    End If
                End If
                If loopCount Mod 10 = 0 Then
                    FinishAsyncImprint()
                End If
            Next
            FinishAsyncImprint()
            RetryStampFailures(doc)
            NotifyUserOfStampFailures()
        Next
    End Sub

    Private Sub btnReject_Click(sender As System.Object, e As System.EventArgs) Handles btnReject.Click

        ' A lookup group for the filing's court type is preferred: court type code X uses
        ' "EFileRejectReasonX" when that group exists. The base group comes next, and a free-text
        ' InputBox is the last resort.
        Dim lookupGroup As String = "EFileRejectReason"
        Dim courtTypeCode As String = Nothing
        Dim useRejectionFormForEFile As Boolean = False
        Dim rejectionReason As String = Nothing

        If _efile.CourtTypeId > 0 Then courtTypeCode = Globals.CourtTypes.GetCodeByID(_efile.CourtTypeId)

        If Not String.IsNullOrWhiteSpace(courtTypeCode) AndAlso Globals.Lookups.LookupGroupExists($"EFileRejectReason{courtTypeCode}") Then
            lookupGroup &= courtTypeCode
            useRejectionFormForEFile = True
        ElseIf Globals.Lookups.LookupGroupExists(lookupGroup) Then
            useRejectionFormForEFile = True
        End If

        If useRejectionFormForEFile Then
            'show the rejection form to get the lookup ID and existing rejection reason
            Using frmRejectionReason As New frmEFileRejectReason(lookupGroup)
                If frmRejectionReason.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    rejectionReason = frmRejectionReason.RejectionReason
                Else
                    rejectionReason = Nothing
                End If
            End Using
        Else
            rejectionReason = InputBox("Reason for Rejection" & Environment.NewLine &
                                       "A reason must be entered to reject the e-File",
                                       "Please enter rejection reason", "")
        End If

        ' A blank reason, including a cancelled dialog or InputBox, does nothing and leaves the
        ' form open. Otherwise the rejection and its email happen before the form closes with
        ' Cancel.
        If Not String.IsNullOrWhiteSpace(rejectionReason) Then
            _efile.RejectFiling(rejectionReason)
            _efile.SendEmail(False)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub frmEFileReview_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'If they didn't take action then throw back up to app
        If CDate(_efile.AcceptedDate) = Nothing AndAlso CDate(_efile.RejectedDate) = Nothing Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End If
    End Sub
    ''' <summary>
    ''' Polls every 100 ms. Each scan finalizes every finished, unprocessed page: a failed page is
    ''' rolled back and its page sequence recorded, then every finished page is saved, its stream
    ''' disposed and the page flagged as processed. The loop ends when the processed count equals
    ''' the queue length.
    ''' </summary>
    Private Sub FinishAsyncImprint()
        If ImprintDocuments.Count = 0 Then
        Else
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim loopIndex As Integer = 0
                Dim recordThreshold As Integer = 0
                Dim stopLooping As Boolean = False
                Dim currDoc As cDocument = Nothing
                While ImprintDocuments.Count > 0 AndAlso Not stopLooping
                    For t = 0 To ImprintDocuments.Count - 1
                        If ImprintDocuments.ElementAt(t).ImprintFinished AndAlso Not ImprintDocuments.ElementAt(t).AsyncImprintProcessed Then
                            recordThreshold += 1
                            ' loopIndex goes back to zero whenever a page finishes, so the
                            ' 150-poll limit of about 15 seconds counts from the last progress,
                            ' not from the start.
                            loopIndex = 0
                            currDoc = ImprintDocuments.ElementAt(t)
                            If currDoc.AsyncImprintSuccessful = False Then
                                currDoc.RollBackImprint()
                                If Not FailList.Contains(currDoc.PageSequence) Then FailList.Add(currDoc.PageSequence)
                            End If
                            currDoc.Save()
                            currDoc.DisposeOfImageStream()
                            currDoc.AsyncImprintProcessed = True
                            currDoc = Nothing
                        End If
                    Next

                    If recordThreshold = ImprintDocuments.Count Then
                        Exit While
                    End If

                    System.Threading.Thread.Sleep(100)
                    loopIndex += 1
                    If loopIndex >= 150 Then
                        'took more than 15 seconds--possibly a file hung up
                        stopLooping = True
                    End If
                End While

                ' After a timeout, every queued page that was not successful is rolled back and
                ' listed as failed, whether or not it had finished.
                If stopLooping Then
                    While ImprintDocuments.Count > 0
                        currDoc = ImprintDocuments.Dequeue
                        If currDoc IsNot Nothing Then
                            If Not currDoc.AsyncImprintSuccessful Then
                                currDoc.RollBackImprint()
                                If Not FailList.Contains(currDoc.PageSequence) Then FailList.Add(currDoc.PageSequence)
                            End If
                        End If
                    End While
                    currDoc = Nothing
                End If


            Catch ex As Exception
                ShowError(ex)
            Finally
                Me.Cursor = Cursors.Default
                ' The queue is always emptied, even after an error, so pages from one batch never
                ' carry into the next drain.
                ImprintDocuments.Clear()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Failures are keyed only by page sequence and found again under DocumentSequence 1. Any page
    ''' still failing lands in FailList again for NotifyUserOfStampFailures. This pass drains every
    ''' five pages, and once more at the end.
    ''' </summary>
    Private Sub RetryStampFailures(efiledoc As cEfileDocument)
        RetryFailList.Clear()
        For Each fail As Integer In FailList
            RetryFailList.Add(fail)
        Next
        FailList.Clear()
        Dim started As Integer = 0
        Dim d As cDocument = Nothing
        For Each pageseq As Integer In RetryFailList
            d = efiledoc.Documents(False).GetByDocumentSequencePageSequence(1, pageseq)
            started += 1

            If d.eDocumentExtension = eImageType.TIF OrElse d.eDocumentExtension = eImageType.PDF Then
                If d.ImageStamped = False Then
                    If d.PageSequence = 1 OrElse Globals.Settings.eFileImprintEveryPage Then
                        ImprintDocuments.Enqueue(d)
                        d.ImageToImprint = d.ImageStream
                        d.eFileStampImageAsync(efiledoc.Documents(False).Count(1).ToString)
                    End If
                End If
            End If

            If started Mod 5 = 0 Then
                FinishAsyncImprint()
            End If
        Next
        FinishAsyncImprint()
    End Sub

    ''' <summary>
    ''' Lists the failed page sequence numbers one per line, and always clears FailList, so a later
    ''' attachment starts with no failures.
    ''' </summary>
    Private Sub NotifyUserOfStampFailures()
        If FailList.Count > 0 Then
            Dim message As New Text.StringBuilder
            message.AppendLine("An error occurred while stamping the following pages.")
            message.AppendLine("To attempt to stamp them again please close this window and reopen.")
            For Each fail As Integer In FailList
                message.AppendLine(fail.ToString)
            Next
            MessageBox.Show(message.ToString, "Stamping Failure", MessageBoxButtons.OK, MessageBoxIcon.Information)
            message = Nothing
        End If
        FailList.Clear()
    End Sub
End Class
