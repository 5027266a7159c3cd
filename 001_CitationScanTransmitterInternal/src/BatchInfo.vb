' A Windows Forms view that shows one scanned citation batch and manages its officer and
' magistrate signatures. Assigning Batch fills the labels, applies the hide settings and binds the
' template list for non-e-citation batches. LoadSigs then reads both stored signature images from
' the database and decides which pictures and buttons are visible. The sign buttons check
' host-supplied delegates, capture a signature, store it as BMP bytes, reload it and notify the
' host. Once both signatures show, a non-e-citation batch gets the magistrate signature and sworn
' date stamped onto each citation document, and an e-citation batch on a muni system is finalized
' into cases. The host must set both sign-check delegates before showing a saved batch with
' officer selection on, because LoadSigs invokes them without a Nothing check.
Imports CitationScanTransmitterInternal.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Public Class BatchInfo

    ''' <summary>
    ''' Host callback with no result. It is invoked after any signature is added or removed so the
    ''' host can re-evaluate its own state; every call site checks it for Nothing first.
    ''' </summary>
    Public Delegate Sub CheckToEnableDeleteDelegate()

    ''' <summary>
    ''' Host check for whether the magistrate may sign. btnMagSig_Click refuses to sign when it
    ''' returns False, and LoadSigs invokes it and discards the result.
    ''' </summary>
    Public Delegate Function CheckToAllowMagistrateToSign() As Boolean

    ''' <summary>
    ''' Host check for whether the officer may sign, used the same way by btnGetOffSig_Click and
    ''' LoadSigs.
    ''' </summary>
    Public Delegate Function CheckToAllowOfficerToSign() As Boolean

    ''' <summary>
    ''' The batch on display. Nothing means no batch, and SetupDisplay then clears the labels.
    ''' </summary>
    Private _batch As CitationScanTransmitter.Core.cBatch

    Private _delCheckToEnableDelete As CheckToEnableDeleteDelegate

    Private _delCheckToAllowMagistrateToSign As CheckToAllowMagistrateToSign

    Private _delCheckToAllowOfficerToSign As CheckToAllowOfficerToSign

    ''' <summary>
    ''' Optional: a Nothing delegate is skipped wherever it would be invoked.
    ''' </summary>
    Public Sub SetDelegate(ByVal Del As CheckToEnableDeleteDelegate)
        _delCheckToEnableDelete = Del
    End Sub

    ''' <summary>
    ''' Required once a saved batch is shown with officer selection enabled, since both
    ''' btnMagSig_Click and LoadSigs invoke it unguarded.
    ''' </summary>
    Public Sub SetCheckToAllowMagistrateToSign(del As CheckToAllowMagistrateToSign)
        _delCheckToAllowMagistrateToSign = del
    End Sub

    ''' <summary>
    ''' Required under the same conditions as the magistrate check; btnGetOffSig_Click and LoadSigs
    ''' invoke it unguarded.
    ''' </summary>
    Public Sub SetCheckToAllowOfficerToSign(del As CheckToAllowOfficerToSign)
        _delCheckToAllowOfficerToSign = del
    End Sub

    ''' <summary>
    ''' Every assignment re-runs SetupDisplay, so assigning the same batch again refreshes the
    ''' labels and reloads the signatures from the database.
    ''' </summary>
    Public Overloads Property Batch() As CitationScanTransmitter.Core.cBatch
        Get
            Return _batch
        End Get
        Set(ByVal value As CitationScanTransmitter.Core.cBatch)
            _batch = value
            SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' Yields the selected template's ID, or 0 when no valid cTemplate is selected. For example,
    ''' SelectedIndex -1, or a selected item of another type, gives 0.
    ''' </summary>
    Public ReadOnly Property TemplateID() As Int32
        Get
            Dim _templateID As Integer = 0
            If TemplateComboBox.SelectedIndex >= 0 AndAlso _
               TemplateComboBox.SelectedIndex < TemplateComboBox.Items.Count AndAlso _
               TemplateComboBox.Items(TemplateComboBox.SelectedIndex) IsNot Nothing AndAlso _
               TypeOf (TemplateComboBox.Items(TemplateComboBox.SelectedIndex)) Is FENRIZA.Court.Business.cTemplate Then
                _templateID = CType(TemplateComboBox.Items(TemplateComboBox.SelectedIndex), FENRIZA.Court.Business.cTemplate).TemplateID
            End If
            Return _templateID
        End Get
    End Property

    ''' <summary>
    ''' Same guard as TemplateID, applied to the highlight list that
    ''' TemplateComboBox_SelectedIndexChanged fills; anything other than a selected
    ''' cTemplateHighlight gives 0.
    ''' </summary>
    Public ReadOnly Property TemplateHighlightID() As Int32
        Get
            Dim _templateHighlightID As Integer = 0
            If TemplateHighlightComboBox.SelectedIndex >= 0 AndAlso _
               TemplateHighlightComboBox.SelectedIndex < TemplateHighlightComboBox.Items.Count AndAlso _
               TemplateHighlightComboBox.Items(TemplateHighlightComboBox.SelectedIndex) IsNot Nothing AndAlso _
               TypeOf (TemplateHighlightComboBox.Items(TemplateHighlightComboBox.SelectedIndex)) Is FENRIZA.Court.Business.cTemplateHighlight Then
                _templateHighlightID = CType(TemplateHighlightComboBox.Items(TemplateHighlightComboBox.SelectedIndex), FENRIZA.Court.Business.cTemplateHighlight).TemplateHighlightID
            End If
            Return _templateHighlightID
        End Get
    End Property

    ''' <summary>
    ''' Finds the first officer from bParty.GetOfficers with a matching PartyID and shows its
    ''' display name. If no officer matches, for example an unset ID of 0, the label is blanked.
    ''' </summary>
    Public Sub SetOfficer(ByVal officerID As Int32)
        Dim cstOfficer As CitationScanTransmitter.Core.cParty = Nothing
        cstOfficer = (From t In bParty.GetOfficers()
                      Where t.PartyID = officerID
                      Select t).FirstOrDefault()
        If cstOfficer IsNot Nothing Then
            Me.lblOfficer.Text = cstOfficer.DisplayName
        Else
            Me.lblOfficer.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Finds the first county branch with a matching ID and shows its display text, or blanks the
    ''' label. SetupDisplay only clears the branch label, so filling it is left to callers of this
    ''' method.
    ''' </summary>
    Public Sub SetBranch(ByVal branchID As Int32)
        Dim cstBranch As CitationScanTransmitter.Core.cCountyBranch = Nothing
        cstBranch = (From t In bCountyBranch.GetCountyBranches()
                     Where t.CountyBranchID = branchID
                     Select t).FirstOrDefault()
        If cstBranch IsNot Nothing Then
            Me.lblBranch.Text = cstBranch.CountyBranchDisplay
        Else
            Me.lblBranch.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Fills every label from _batch, applies the visibility settings, binds templates for
    ''' non-e-citation batches and finishes with LoadSigs.
    ''' </summary>
    Private Sub SetupDisplay()
        ' With no batch, all text labels are cleared and the method returns before the visibility
        ' settings and LoadSigs run.
        If _batch Is Nothing Then
            lblBatchID.Text = ""
            lblAgency.Text = ""
            lblBranch.Text = ""
            lblScanCompleteDate.Text = ""
            lblCreateDate.Text = ""
            lblSequence.Text = ""
            lblOfficer.Text = ""
            Return
        End If

        'Hide Officer?
        If Not CSTGlobal.Globals.Settings.CSTSelectOfficer Then
            Me.lblOfficerLabel.Visible = False
            Me.lblOfficer.Visible = False
        End If

        'Hide Agency?
        If CSTGlobal.Globals.Settings.CSTHideAgency Then
            Me.lblAgency.Visible = False
            Me.lblAgencyLabel.Visible = False
        End If

        'Hide Branch?
        If CSTGlobal.Globals.Settings.CSTHideBranch Then
            Me.lblBranch.Visible = False
            Me.lblBranchLabel.Visible = False
        End If

        ' BatchID 0 marks a batch that is not yet saved. The same 0 test blocks signing, deleting
        ' and LoadSigs.
        If _batch.BatchID = 0 Then
            lblBatchID.Text = "NOT CREATED"
        Else
            lblBatchID.Text = _batch.BatchID.ToString(System.Globalization.CultureInfo.CurrentCulture)
        End If
        lblAgency.Text = _batch.Agency

        SetOfficer(_batch.OfficerID)

        ' DateTime.MinValue stands for "no date" here and in the completion checks further down.
        If _batch.ScanCompleteDate = DateTime.MinValue Then
            lblScanCompleteDate.Text = "NOT COMPLETE"
        Else
            lblScanCompleteDate.Text = _batch.ScanCompleteDate.ToString(System.Globalization.CultureInfo.CurrentCulture)
        End If
        lblCreateDate.Text = _batch.CreateDate.ToString(System.Globalization.CultureInfo.CurrentCulture)

        If _batch.Sequence = 0 Then
            lblSequence.Text = "NOT CREATED"
        Else
            lblSequence.Text = _batch.Sequence.ToString(System.Globalization.CultureInfo.CurrentCulture)
        End If

        lblECitationBatch.Visible = _batch.ECitationBatch
        lblIgnoreCheckDigit.Visible = _batch.IgnoreCheckDigit

        ' Only non-e-citation batches show the templating panel. The global template list is
        ' sorted by description and its "Citation" group is bound once, while DataSource is still
        ' Nothing, so later batches reuse that binding and its current selection.
        If Not _batch.ECitationBatch Then
            TemplatingPanel.Visible = True
            If Me.TemplateComboBox.DataSource Is Nothing Then
                CSTGlobal.Globals.Templates.Sort("TemplateDescription")
                Me.TemplateComboBox.DataSource = CSTGlobal.Globals.Templates.GetByGroup("Citation")
            End If
        Else
            TemplatingPanel.Visible = False
        End If

        ' Runs last so that signature visibility is settled after the labels.
        LoadSigs()
    End Sub

    ''' <summary>
    ''' Stores a magistrate signature for a saved batch, then reloads, notifies the host and may
    ''' stamp or finalize the batch.
    ''' </summary>
    Private Sub btnMagSig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMagSig.Click
        If _batch IsNot Nothing Then
            If _batch.BatchID <> 0 Then
                ' A False result from the host check stops the signing with a message, and nothing
                ' is stored.
                Dim isDeleteAllowed As Boolean = _delCheckToAllowMagistrateToSign.Invoke()
                If Not isDeleteAllowed Then
                    MessageBox.Show("All Citations are not reviewed, can not sign.", "Not All Citations Verrified", MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim bytSignature As Byte() = Nothing
                Dim imgSigOut As Image = Nothing
                ' A stored signature for the current user's party record, when the user has a
                ' party ID above 0, is preferred over capturing a new one.
                If CSTGlobal.Globals.Database.CurrentUser.PartyID > 0 Then
                    Using GetParty As New FENRIZA.Court.Business.cParty(CSTGlobal.Globals.Database, CSTGlobal.Globals)
                        GetParty.Load(CSTGlobal.Globals.Database.CurrentUser.PartyID)
                        imgSigOut = GetParty.GetSignature()
                    End Using
                End If
                ' Only when no stored signature was found is one taken from
                ' GlobalSig.GetSignature. A Nothing result there leaves the batch unchanged.
                If imgSigOut Is Nothing Then
                    If bytSignature Is Nothing OrElse bytSignature.Length = 0 Then
                        imgSigOut = GlobalSig.GetSignature("Magistrate Signature")
                    Else
                        imgSigOut = GlobalSig.GetSignature("Magistrate Signature", bytSignature)
                    End If
                End If
                If imgSigOut IsNot Nothing Then
                    'The Below code will convert an Image and stored as a Byte Array having Signature Drawn to it.
                    Dim ImageStored As IO.MemoryStream = New IO.MemoryStream
                    imgSigOut.Save(ImageStored, System.Drawing.Imaging.ImageFormat.Bmp)
                    ImageStored.Close()
                    Dim ByteImage() As Byte = ImageStored.ToArray
                    ImageStored.Dispose()
                    ' After saving, LoadSigs re-reads both signatures so the pictures and sworn
                    ' flags match the database. PerformAfterSignatureLogic then acts only if both
                    ' pictures ended up visible.
                    bBatch.UpdateMagistrateSignature(_batch.BatchID, ByteImage)
                    LoadSigs()

                    If _delCheckToEnableDelete IsNot Nothing Then
                        _delCheckToEnableDelete.Invoke()
                    End If
                    PerformAfterSignatureLogic()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores an officer signature for a saved batch, with an optional legal disclaimer that must
    ''' be accepted first.
    ''' </summary>
    Private Sub btnGetOffSig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetOffSig.Click
        If _batch IsNot Nothing Then
            If _batch.BatchID <> 0 Then
                Dim isDeleteAllowed As Boolean = _delCheckToAllowOfficerToSign.Invoke()
                If Not isDeleteAllowed Then
                    MessageBox.Show("All Citations are not submitted, can not sign.", "Not All Citations Verrified", MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    Exit Sub
                End If
                Dim legalDisclaimer As String = String.Empty
                ' The disclaimer text comes from legal.txt in the startup folder. A missing or
                ' empty file skips the prompt.
                If My.Computer.FileSystem.FileExists(Application.StartupPath + "\legal.txt") Then
                    legalDisclaimer = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\legal.txt")
                End If
                ' OrElse short-circuits, so the Yes/No box appears only when there is disclaimer
                ' text, and any answer other than No continues.
                If legalDisclaimer = String.Empty OrElse MessageBox.Show(legalDisclaimer, "Legal Disclaimer", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                    Dim bytSignature As Byte() = Nothing
                    Dim imgSigOut As Image = Nothing
                    If bytSignature Is Nothing OrElse bytSignature.Length = 0 Then
                        imgSigOut = GlobalSig.GetSignature("Officer Signature")
                    Else
                        imgSigOut = GlobalSig.GetSignature("Officer Signature", bytSignature)
                    End If
                    ' A Nothing signature stores nothing and skips the reload, callback and
                    ' post-signature steps.
                    If imgSigOut IsNot Nothing Then
                        'The Below code will convert an Image and stored as a Byte Array having Signature Drawn to it.
                        Dim ImageStored As IO.MemoryStream = New IO.MemoryStream
                        imgSigOut.Save(ImageStored, System.Drawing.Imaging.ImageFormat.Bmp)
                        ImageStored.Close()
                        Dim ByteImage() As Byte = ImageStored.ToArray
                        ImageStored.Dispose()
                        bBatch.UpdateOfficerSignature(_batch.BatchID, ByteImage)
                        LoadSigs()

                        If _delCheckToEnableDelete IsNot Nothing Then
                            _delCheckToEnableDelete.Invoke()
                        End If

                        PerformAfterSignatureLogic()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets signature visibility and the batch's sworn flags from what is stored in the database.
    ''' </summary>
    Private Sub LoadSigs()
        ' Officer selection disabled, no batch or an unsaved batch hides every signature control
        ' and leaves the sworn flags untouched.
        If Not CSTGlobal.Globals.Settings.CSTSelectOfficer OrElse _batch Is Nothing OrElse _batch.BatchID = 0 Then
            btnGetOffSig.Visible = False
            picMagSig.Visible = False
            btnMagSig.Visible = False
            picOffSig.Visible = False
            lblSwornMag.Visible = False
            lblSwornOff.Visible = False
            Exit Sub
        End If
        lblSwornMag.Visible = True
        lblSwornOff.Visible = True
        ' The MemoryStream is left open because Image.FromStream needs its stream for the life of
        ' the image. Stored bytes set MagistrateSworn True; Nothing sets it False.
        Dim bytSigImage As Byte() = bBatch.GetMagistrateSignature(_batch.BatchID)
        Dim ms As IO.MemoryStream = Nothing
        If bytSigImage IsNot Nothing Then
            ms = New IO.MemoryStream(bytSigImage)
            picMagSig.Image = Image.FromStream(ms)
            picMagSig.Visible = True
            _batch.MagistrateSworn = True
        Else
            picMagSig.Visible = False
            _batch.MagistrateSworn = False
        End If
        ' Without an officer signature, the magistrate picture and button are hidden even when
        ' magistrate bytes exist. MagistrateSworn can therefore stay True while picMagSig is
        ' hidden, and magistrate signing is offered only after the officer has signed.
        bytSigImage = bBatch.GetOfficerSignature(_batch.BatchID)
        If bytSigImage IsNot Nothing Then
            ms = New IO.MemoryStream(bytSigImage)
            picOffSig.Image = Image.FromStream(ms)
            btnGetOffSig.Visible = True
            picOffSig.Visible = True
            _batch.OfficerSworn = True
            btnMagSig.Visible = True
        Else
            btnGetOffSig.Visible = True
            picOffSig.Visible = False
            picMagSig.Visible = False
            btnMagSig.Visible = False
            _batch.OfficerSworn = False
        End If

        ' The settings can then hide either sign button regardless of what is stored.
        If Not CSTGlobal.Globals.Settings.CSTAllowSwornOfficer Then
            btnGetOffSig.Visible = False
        End If

        If Not CSTGlobal.Globals.Settings.CSTAllowSwornMagistrate Then
            btnMagSig.Visible = False
        End If

        ' Both results are discarded, so any effect comes only from the host's delegate code.
        _delCheckToAllowMagistrateToSign.Invoke()
        _delCheckToAllowOfficerToSign.Invoke()
    End Sub

    ''' <summary>
    ''' Double-clicking removes the magistrate signature, but only when its picture and button are
    ''' both visible and CSTModule.CasesCreated reports no cases for the batch. Any answer except No
    ''' to the confirmation stores Nothing.
    ''' </summary>
    Private Sub picMagSig_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMagSig.DoubleClick
        If _batch IsNot Nothing Then
            If _batch.BatchID <> 0 Then
                If picMagSig.Visible AndAlso btnMagSig.Visible Then
                    If CSTModule.CasesCreated(_batch) Then
                        MessageBox.Show("You cannot remove this signature since cases have already been assigned.", "Can not Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    If MessageBox.Show("Are you sure you want to delete this signature?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                        bBatch.UpdateMagistrateSignature(_batch.BatchID, Nothing)
                        LoadSigs()
                        If _delCheckToEnableDelete IsNot Nothing Then
                            _delCheckToEnableDelete.Invoke()
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes the officer signature under the same visibility and confirmation rules.
    ''' </summary>
    Private Sub picOffSig_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOffSig.DoubleClick
        If _batch IsNot Nothing Then
            If _batch.BatchID <> 0 Then
                If picOffSig.Visible AndAlso btnGetOffSig.Visible Then
                    ' Enforces removal order: while the magistrate picture shows, the officer
                    ' signature can't be removed.
                    If picMagSig.Visible Then
                        MessageBox.Show("You cannot remove an officer signature unless you first remove the magistrate signature.", "Can not Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    If MessageBox.Show("Are you sure you want to delete this signature?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.No Then
                        bBatch.UpdateOfficerSignature(_batch.BatchID, Nothing)
                        LoadSigs()
                        If _delCheckToEnableDelete IsNot Nothing Then
                            _delCheckToEnableDelete.Invoke()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reports the visibility LoadSigs chose, not only whether signature bytes exist.
    ''' </summary>
    Public Function IsOfficerSigVisible() As Boolean
        Return picOffSig.Visible
    End Function

    ''' <summary>
    ''' False whenever the officer signature is missing, even if magistrate bytes are stored.
    ''' </summary>
    Public Function IsMagistrateSigVisible() As Boolean
        Return picMagSig.Visible
    End Function

    ''' <summary>
    ''' Rebinds the highlight list to the selected template's highlights. Selecting anything that
    ''' isn't a cTemplate leaves the previous highlight list in place.
    ''' </summary>
    Private Sub TemplateComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TemplateComboBox.SelectedIndexChanged
        If TemplateComboBox.SelectedIndex >= 0 AndAlso _
           TemplateComboBox.SelectedIndex < TemplateComboBox.Items.Count AndAlso _
           TemplateComboBox.Items(TemplateComboBox.SelectedIndex) IsNot Nothing AndAlso _
           TypeOf (TemplateComboBox.Items(TemplateComboBox.SelectedIndex)) Is FENRIZA.Court.Business.cTemplate Then
            Me.TemplateHighlightComboBox.DataSource = CType(TemplateComboBox.Items(TemplateComboBox.SelectedIndex), FENRIZA.Court.Business.cTemplate).TemplateHighlights
        End If
    End Sub

    ''' <summary>
    ''' Both pictures visible means both signatures are stored. Stamping skips e-citation batches
    ''' and finalizing handles only e-citation batches, so at most one of the two does work for a
    ''' given batch.
    ''' </summary>
    Private Sub PerformAfterSignatureLogic()
        If picMagSig.Visible AndAlso picOffSig.Visible Then

            StampSignatureOnBatchCitations()
            AutoFinalizeECitationBatch()
        End If
    End Sub

    ''' <summary>
    ''' Draws the stored magistrate signature, and the sworn date if set, onto each document image
    ''' of every citation in a saved non-e-citation batch, then saves the images as bilevel TIFF and
    ''' refreshes the local copies.
    ''' </summary>
    Private Sub StampSignatureOnBatchCitations()
        Using cstDBBatch As New FENRIZA.Court.Business.cBatch(CSTGlobal.Database, CSTGlobal.Globals)
            ' The database batch must load with a result above 0; otherwise nothing is stamped and
            ' no event is raised.
            If _batch IsNot Nothing AndAlso _batch.BatchID > 0 AndAlso
                Not _batch.ECitationBatch AndAlso
                cstDBBatch.Load(_batch.BatchID) > 0 Then

                Dim dbCurrCitationOfficerDocs As cDocuments = Nothing
                Dim dbCurrCitation As FENRIZA.Court.Business.cCitation = Nothing
                ' Filled with the document field list, the table name and the numeric citation ID,
                ' to select the documents linked to one tblCitation row.
                Dim strDocsToLoadSQL As String = "SELECT {0} FROM {1} WHERE SourceTableName = 'tblCitation' AND SourceTableID = {2}"

                Dim left As Integer = 0
                Dim top As Integer = 0
                Dim oTemplateHighlightTemplateObject As cTemplateHighlightTemplateObject = Nothing
                Dim oTemplateObjectHighlightTemplateDate As cTemplateHighlightTemplateObject = Nothing
                Dim strmCitImage As IO.MemoryStream = Nothing
                Dim info As System.Drawing.Imaging.ImageCodecInfo = Nothing
                Dim MyEncoder As Imaging.Encoder = Nothing
                Dim MyEncoderParameters As Imaging.EncoderParameters = Nothing
                Dim MyEncoderParameter As Imaging.EncoderParameter = Nothing

                Dim bmpCitation As Bitmap = Nothing
                Dim bmpMagistrateSignature As Bitmap = Nothing
                Dim bmpStampedImageDoc As Bitmap = Nothing
                Dim grphcsDocs As Graphics = Nothing
                For Each cstCitation As CitationScanTransmitter.Core.cCitation In _batch.Citations
                    ' Citations with an ID of 0 or less have no database row and are skipped.
                    If cstCitation.CitationID > 0 Then
                        dbCurrCitationOfficerDocs = New cDocuments(CSTGlobal.Database, CSTGlobal.Globals)
                        dbCurrCitation = New FENRIZA.Court.Business.cCitation(CSTGlobal.Database, CSTGlobal.Globals)
                        If dbCurrCitationOfficerDocs.Load(String.Format(strDocsToLoadSQL, dbCurrCitationOfficerDocs.GetCSVListofDBFields(), dbCurrCitationOfficerDocs.GetTableName, cstCitation.CitationID)) > 0 AndAlso dbCurrCitation.Load(cstCitation.CitationID) > 0 Then
                            For Each dbDocument As cDocument In dbCurrCitationOfficerDocs
                                ' Stamping needs both a template and a highlight on the citation.
                                ' The signature position comes from that highlight's
                                ' "magistratesignature" object. A missing object, or X and Y both
                                ' 0, leaves the document unstamped.
                                If dbCurrCitation.TemplateID > 0 AndAlso dbCurrCitation.TemplateHighlightID > 0 Then
                                    left = 0
                                    top = 0
                                    oTemplateHighlightTemplateObject = CSTGlobal.Globals.Templates.Item(dbCurrCitation.TemplateID).TemplateHighlights.Item(dbCurrCitation.TemplateHighlightID).TemplateHighlightTemplateObjects.GetByTableNameFieldName("tblCitation", "magistratesignature")
                                    If oTemplateHighlightTemplateObject IsNot Nothing Then
                                        left = oTemplateHighlightTemplateObject.FieldLocationX
                                        top = oTemplateHighlightTemplateObject.FieldLocationY
                                    End If
                                    If (left > 0 OrElse top > 0) AndAlso dbDocument.ImageStream IsNot Nothing Then
                                        Try


                                            ' The original image is copied onto a new canvas of
                                            ' the same size, and the signature is drawn at its
                                            ' natural size with its top-left corner at (left,
                                            ' top). The signature stream is read again for each
                                            ' document.
                                            bmpCitation = New Bitmap(dbDocument.ImageStream)
                                            bmpMagistrateSignature = New Bitmap(cstDBBatch.GetMagistrateSignatureStream())
                                            bmpStampedImageDoc = New Bitmap(bmpCitation.Width, bmpCitation.Height)
                                            grphcsDocs = Graphics.FromImage(bmpStampedImageDoc)
                                            grphcsDocs.DrawImage(bmpCitation, 0, 0, bmpCitation.Width, bmpCitation.Height)
                                            grphcsDocs.DrawImage(bmpMagistrateSignature, left, top, bmpMagistrateSignature.Width, bmpMagistrateSignature.Height)

                                            ' left and top are reused for the date position. The
                                            ' date is drawn only if this object exists and
                                            ' SwornByDate isn't MinValue, and a missing object
                                            ' still saves the signature stamp.
                                            oTemplateObjectHighlightTemplateDate = CSTGlobal.Globals.Templates.Item(dbCurrCitation.TemplateID).TemplateHighlights.Item(dbCurrCitation.TemplateHighlightID).TemplateHighlightTemplateObjects.GetByTableNameFieldName("tblCitation", "magistratedatesworn")
                                            If oTemplateObjectHighlightTemplateDate IsNot Nothing Then
                                                left = oTemplateObjectHighlightTemplateDate.FieldLocationX
                                                top = oTemplateObjectHighlightTemplateDate.FieldLocationY
                                                If cstDBBatch.SwornByDate <> DateTime.MinValue Then
                                                    ' The font defaults to Arial 45 Regular. A global
                                                    ' template object for the date field can override
                                                    ' the family, size and style.
                                                    Dim sigFont As Font = New Font("Arial", 45)
                                                    Dim tempalateFontObject As cTemplateObject = CSTGlobal.Globals.TemplateObjects.GetByTableNameFieldName("tblCitation", "magistratedatesworn")
                                                    If tempalateFontObject IsNot Nothing Then
                                                        Dim fontFamilyType As New FontFamily("Arial")
                                                        Dim fontStyleType As FontStyle = FontStyle.Regular
                                                        Dim fontSizeType As Single = 45
                                                        If tempalateFontObject.FontName IsNot Nothing AndAlso tempalateFontObject.FontName <> "" Then
                                                            ' A family name that can't be created throws here,
                                                            ' and the Arial family is kept.
                                                            Try
                                                                Dim defaultFamily As FontFamily = fontFamilyType
                                                                fontFamilyType = New FontFamily(tempalateFontObject.FontName)
                                                                defaultFamily.Dispose()
                                                            Catch ex As Exception

                                                            End Try
                                                        End If
                                                        If tempalateFontObject.FontSize > 0 Then
                                                            fontSizeType = tempalateFontObject.FontSize
                                                        End If
                                                        If tempalateFontObject.FontStyle IsNot Nothing AndAlso tempalateFontObject.FontStyle <> "" Then
                                                            ' Style names are compared in lower case, so "BOLD"
                                                            ' and "bold" both give Bold, and an unrecognized
                                                            ' value keeps Regular.
                                                            Dim FontStyleString As String = tempalateFontObject.FontStyle.ToLower
                                                            If FontStyleString = "Bold".ToLower Then
                                                                fontStyleType = FontStyle.Bold
                                                            ElseIf FontStyleString = "Italic".ToLower Then
                                                                fontStyleType = FontStyle.Italic
                                                            ElseIf FontStyleString = "Regular".ToLower Then
                                                                fontStyleType = FontStyle.Regular
                                                            ElseIf FontStyleString = "Strikeout".ToLower Then
                                                                fontStyleType = FontStyle.Strikeout
                                                            ElseIf FontStyleString = "Underline".ToLower Then
                                                                fontStyleType = FontStyle.Underline
                                                            End If
                                                        End If
                                                        sigFont.Dispose()
                                                        sigFont = New Font(fontFamilyType, fontSizeType, fontStyleType)
                                                        fontFamilyType.Dispose()
                                                    End If
                                                    ' The date is always written as MM/dd/yyyy, whatever
                                                    ' the current culture.
                                                    grphcsDocs.DrawString(cstDBBatch.SwornByDate.ToString("MM/dd/yyyy"), sigFont, Brushes.Black, left, top)
                                                    sigFont.Dispose()
                                                End If
                                            End If
                                            ' The TIFF encoder is looked up by MIME type and given
                                            ' a single compression parameter. The stamped image is
                                            ' cloned to 1 bit per pixel before saving.
                                            strmCitImage = New IO.MemoryStream
                                            info = GetEncoderInfo("image/tiff")
                                            MyEncoder = Imaging.Encoder.Compression
                                            MyEncoderParameters = New Imaging.EncoderParameters(1)
                                            MyEncoderParameter = New Imaging.EncoderParameter(MyEncoder, 4L)
                                            MyEncoderParameters.Param(0) = MyEncoderParameter
                                            Using bmpBilevelDoc As Bitmap = bmpStampedImageDoc.Clone(New Rectangle(0, 0, bmpStampedImageDoc.Width, bmpStampedImageDoc.Height), Imaging.PixelFormat.Format1bppIndexed)
                                                bmpBilevelDoc.Save(strmCitImage, info, MyEncoderParameters)
                                            End Using

                                            ' Writes the stamped TIFF back to this document
                                            ' record.
                                            dbDocument.SaveImage(strmCitImage, True, 0, True, "", True, True)

                                        Catch ex As Exception
                                            ' A message containing "Parameter is not valid" in any
                                            ' case is shown to the user and logged as a
                                            ' stamp-position problem; other errors are only
                                            ' logged. Either way the loop goes on to the next
                                            ' document.
                                            Dim errorMessage As String = "Please check Both Magistrate stamp field positions/size, they are not setup properly for this Citation Template and one or both will not appear on the image."
                                            If ex.Message.ToLower().IndexOf("Parameter is not valid".ToLower()) > -1 Then
                                                MessageBox.Show(errorMessage, "Magistrate Stamp Fields", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                CSTGlobal.Globals.LogMessage(errorMessage, ex, TraceEventType.Error, False)
                                            Else
                                                CSTGlobal.Globals.LogMessage("Error in StampSignatureOnImage", ex, TraceEventType.Error, False)
                                            End If
                                        Finally
                                            ' Disposes this document's GDI+ objects and resets
                                            ' them to Nothing, so a failure partway through
                                            ' doesn't carry objects into the next iteration.
                                            If grphcsDocs IsNot Nothing Then
                                                grphcsDocs.Dispose()
                                                grphcsDocs = Nothing
                                            End If
                                            If bmpCitation IsNot Nothing Then
                                                bmpCitation.Dispose()
                                                bmpCitation = Nothing
                                            End If
                                            If bmpMagistrateSignature IsNot Nothing Then
                                                bmpMagistrateSignature.Dispose()
                                                bmpMagistrateSignature = Nothing
                                            End If
                                            If bmpStampedImageDoc IsNot Nothing Then
                                                bmpStampedImageDoc.Dispose()
                                                bmpStampedImageDoc = Nothing
                                            End If
                                            If strmCitImage IsNot Nothing Then
                                                strmCitImage.Dispose()
                                                strmCitImage = Nothing
                                            End If
                                        End Try
                                    End If
                                End If
                            Next
                            'Refresh the images in the local tblCitation
                            cstCitation.Citation.Clear()
                            ' Re-reading the documents after the saves picks up the stamped
                            ' images, which are appended to the local list in collection order.
                            dbCurrCitationOfficerDocs.Refresh()
                            For Each dbCit As cDocument In dbCurrCitationOfficerDocs
                                cstCitation.Citation.Add(dbCit.DocumentBytes)
                            Next
                            dbCurrCitationOfficerDocs.Dispose()
                            dbCurrCitationOfficerDocs = Nothing
                        End If
                        ' Covers the branch where the documents or citation failed to load, so the
                        ' document set is disposed either way.
                        If dbCurrCitationOfficerDocs IsNot Nothing Then
                            dbCurrCitationOfficerDocs.Dispose()
                            dbCurrCitationOfficerDocs = Nothing
                        End If
                        dbCurrCitation.Dispose()
                        dbCurrCitation = Nothing
                    End If
                Next
                ' The event is raised only when a handler is attached, with a forced garbage
                ' collection first to release the many bitmaps created above.
                If ShowCitationImageEvent IsNot Nothing Then
                    GC.Collect()
                    RaiseEvent ShowCitationImage()
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Linear search for the first installed encoder whose MIME type matches exactly
    ''' (case-sensitive). The ByRef argument isn't modified, and an unknown type throws.
    ''' </summary>
    Public Function GetEncoderInfo(ByRef mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders() As System.Drawing.Imaging.ImageCodecInfo
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType.Equals(mimeType) Then
                Return encoders(j)
            End If
        Next j
        Throw New System.Exception(mimeType & " mime type not found inImageCodecInfo()")
    End Function

    ''' <summary>
    ''' Acts only for a saved e-citation batch on a muni system. The sworn flags come from LoadSigs,
    ''' and when called from PerformAfterSignatureLogic both are True, so only the completion check
    ''' and finalizing are reached.
    ''' </summary>
    Private Sub AutoFinalizeECitationBatch()
        If _batch IsNot Nothing AndAlso
           _batch.BatchID > 0 AndAlso
           CSTGlobal.Globals.Settings.MuniSystem AndAlso
           _batch.ECitationBatch Then
            ' Traced cases: both unsworn shows a message; magistrate unsworn shows a message;
            ' officer unsworn with magistrate sworn matches neither branch and returns silently
            ' without finalizing.
            If Not _batch.OfficerSworn OrElse Not _batch.MagistrateSworn Then
                If Not _batch.OfficerSworn And Not _batch.MagistrateSworn Then
                    MessageBox.Show("The Officer and the Magistrate have not sworn this batch, please choose another.", "Batch Not Sworn", MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    Exit Sub
                ElseIf Not _batch.MagistrateSworn Then
                    MessageBox.Show("The Magistrate has not sworn this batch, please choose another.", "Batch Not Sworn", MessageBoxButtons.OK,
                                    MessageBoxIcon.Information)
                    Exit Sub
                End If
            ElseIf _batch.CompleteDate <> DateTime.MinValue Then
                MessageBox.Show("This batch is complete, please choose another.", "Batch Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                FinializeECitationBatch(_batch)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every citation was processed and the completion date was saved. If
    ''' the database batch fails to load, it returns False without showing any UI.
    ''' </summary>
    Private Function FinializeECitationBatch(ByVal cstBatch As CitationScanTransmitter.Core.cBatch) As Boolean
        Dim batchComplete As Boolean = False
        Using citStsBatchDB As New FENRIZA.Court.Business.cBatch(CSTGlobal.Database, CSTGlobal.Globals)
            If citStsBatchDB.Load(cstBatch.BatchID) > 0 Then

                Dim frmStatus As FENRIZA.DradaNo.frmStatus = New FENRIZA.DradaNo.frmStatus
                frmStatus.Show()

                Try
                    Cursor.Current = Cursors.WaitCursor
                    Dim currentCase As cCase = New cCase(CSTGlobal.Globals.Database, CSTGlobal.Globals)
                    ' The query is deferred: Count enumerates it once and the loop enumerates it
                    ' again. Citations flagged ECitationSkip are left out, and the rest are
                    ' processed in citation-number order.
                    Dim citationsToProcess = From t In citStsBatchDB.Citations Where Not t.ECitationSkip Order By t.CitationNumber
                    Dim totalRecs As Integer = citationsToProcess.Count()
                    Dim counter As Integer = 0
                    For Each currentCitation In citationsToProcess
                        counter += 1
                        frmStatus.lblStatus.Text = "Processing Case # " & counter & " of " & totalRecs
                        ' Progress as a rounded percentage; for example, counter 3 of 8 gives
                        ' CInt(37.5) = 38. With zero citations the loop never runs, so there is no
                        ' division by zero.
                        frmStatus.pbStatus.Value = CInt(counter / totalRecs * 100)
                        frmStatus.Refresh()
                        ' Each citation's case is opened, created and given its image. The Finally
                        ' block closes the case even if either step throws.
                        currentCase = CSTGlobal.Globals.OpenGlobalCase(currentCitation.CaseID)
                        Try
                            currentCase.CreateNewCase()
                            currentCase.AddCitationImageToCase()
                        Finally
                            CSTGlobal.Globals.CloseGlobalCase(currentCase, False)
                        End Try
                    Next
                    ' The completion time comes from the database clock. It is set on both the
                    ' shown batch and the database batch before saving, so the completion check
                    ' above sees it straight away.
                    cstBatch.CompleteDate = CSTGlobal.Globals.Database.GetCurrentDateTime
                    citStsBatchDB.CompleteDate = cstBatch.CompleteDate
                    citStsBatchDB.Save()
                    frmStatus.Close()
                    frmStatus = Nothing
                    MessageBox.Show("This eCitation Batch is now complete", "Batch Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Tells the host to reload its citation grid after finalizing succeeds.
                    RaiseEvent RefreshCitationGrid()
                    batchComplete = True
                Catch exFinal As Exception
                    If frmStatus IsNot Nothing Then
                        frmStatus.Close()
                    End If
                    frmStatus = Nothing
                    ' The status form is closed and the error is re-raised wrapped with the same
                    ' message, so the completion date is not saved for a failed run.
                    Throw New Exception(exFinal.Message, exFinal)
                Finally
                    If frmStatus IsNot Nothing Then
                        frmStatus.Close()
                    End If
                    frmStatus = Nothing
                    Cursor.Current = Cursors.Default
                End Try
            End If
        End Using
        Return batchComplete
    End Function

    ''' <summary>
    ''' Raised after stamping when a handler is attached, so the host can redisplay the refreshed
    ''' citation images.
    ''' </summary>
    Public Event ShowCitationImage()

    ''' <summary>
    ''' Raised after an e-citation batch is finalized.
    ''' </summary>
    Public Event RefreshCitationGrid()
End Class
