' Holds the docket-level actions of the case docket grid control. These cover linking petitions,
' editing registry and garnishment flags, reference-number buttons, sending a docket to the judge
' for signature, prompting for eRecord after image changes, copying and pasting images,
' multi-editing, and load and teardown. Most actions work on DocketSelection, save it, then redraw
' the current grid row through CaseDocketGrid.RefreshRow. SetRegistryFlagsFilterVisibility fills
' the registry flag combo during Load, and GetSelectedRegistryFlagFilter reads it back. While Load
' runs, _Loading is set so utmDockets_ToolValueChanged ignores the combo changes made during
' setup.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.CourtControls.clsImageTransfer
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZALib.Conversion


Partial Public Class ucCaseDocketGridControl
    Inherits FENRIZABaseCollectionUC

#Region "Members"

#Region "Objects"

    ' As of April 28th, 2011 change the behavior of this to use a single row based instance of the image control, for 
    ' each docket, rather than using some grid control in a cell that only has one row in it designed to put the image control in that.
#End Region


#Region "Booleans"
#End Region

#End Region

    ''' <summary>
    ''' Needs a parent case and a docket with a positive ID. Checked petitions gain a link only if
    ''' none exists yet, and unchecked ones lose an existing link. Example: links exist to petitions
    ''' 5 and 9, and the dialog returns 5 and 7 checked and 9 unchecked. Petition 7 is added, 5 is
    ''' left alone and 9 is removed.
    ''' </summary>
    Private Sub AssignPetition()
        If Not ParentCase Is Nothing AndAlso Not DocketSelection Is Nothing AndAlso DocketSelection.CaseDocketID > 0 Then
            Using frm As New frmCaseDocketPetitionSelection(ParentCase.CasePetitions,
                                                           DocketSelection.CaseDocketID)

                If frm.ShowDialog = DialogResult.OK Then
                    For Each s As CasePetitionSelection In frm.Output
                        If s.Selected Then
                            If Not DocketSelection.CasePetitionCaseDockets.Any(Function(cpcd) cpcd.CasePetitionID = s.ID) Then
                                Dim loCasePetitionCaseDocket As cCasePetitionCaseDocket = New cCasePetitionCaseDocket(Globals.Database, Globals)
                                loCasePetitionCaseDocket.CaseDocketID = DocketSelection.CaseDocketID
                                loCasePetitionCaseDocket.CasePetitionID = s.ID
                                DocketSelection.CasePetitionCaseDockets.Add(loCasePetitionCaseDocket)
                            End If
                        Else
                            ' FirstOrDefault returns Nothing when the unchecked petition was never
                            ' linked, so nothing is deleted in that case.
                            Dim delItem As cCasePetitionCaseDocket = DocketSelection.CasePetitionCaseDockets.FirstOrDefault(Function(cpcd) cpcd.CasePetitionID = s.ID)
                            If Not delItem Is Nothing Then
                                DocketSelection.CasePetitionCaseDockets.Remove(delItem)
                                delItem.Delete(True)
                            End If
                        End If
                    Next
                    ' Saves the new links added above, then reloads the case petitions so the
                    ' case-level list reflects the changed links.
                    DocketSelection.CasePetitionCaseDockets.Save()
                    ParentCase.CasePetitions.Refresh()
                End If
            End Using
        Else
            MessageBox.Show("No docket selected, please select a docket to assign petitions to.")
        End If
    End Sub

    Private Sub utmDockets_ToolValueChanged(sender As Object, e As ToolEventArgs)
        ' Load sets the combo's items and SelectedIndex while _Loading is True, so those changes
        ' do not trigger a grid reload here.
        If _Loading Then Exit Sub

        Select Case e.Tool.Key
            Case "RegistryFlagsComboBoxTool"
                ' It shouldn't happen but if the data is being shows in the image than don't change the data shown
                If pnlGridControl_Fill_Panel.Controls.Count = 1 AndAlso
                    TypeOf pnlGridControl_Fill_Panel.Controls.Item(0) Is ucCaseDocketGrid2 Then


                    ' In garnishment-only mode the filter goes in the third argument and the
                    ' registry filter is Nothing. Otherwise the registry filter is passed and the
                    ' garnishment filter is Nothing.
                    If ShowDisburseGarnishmentFundsOnly Then
                        CType(pnlGridControl_Fill_Panel.Controls.Item(0), ucCaseDocketGrid2).LoadCaseDocketsIntoGrid(Nothing, False, GetSelectedGarnishmentFlagFilter)
                    Else
                        CType(pnlGridControl_Fill_Panel.Controls.Item(0), ucCaseDocketGrid2).LoadCaseDocketsIntoGrid(GetSelectedRegistryFlagFilter, False, Nothing)
                    End If
                    ' SelectImage is called with a Nothing docket once the filtered grid has been
                    ' reloaded.
                    Dim DummyObject As cCaseDocket = Nothing
                    SelectImage(DummyObject)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns Nothing, meaning no filter, when the combo is missing or empty. It also returns
    ''' Nothing when the item is not a cLookup, has LookupID of zero or less, or has a Code that is
    ''' not a Short. The "Show All" entry fails the parse, since its code is text. Example: a lookup
    ''' with Code "1" and a positive LookupID gives GetRegistryEnumFromInt16(1).
    ''' </summary>
    Public Function GetSelectedRegistryFlagFilter() As eRegistryFlag?
        ' The filter was set, then pass the filter in to the Load method
        If Not cboRegistryFlagCombo Is Nothing AndAlso TypeOf cboRegistryFlagCombo Is ToolStripComboBox Then
            With CType(cboRegistryFlagCombo, ToolStripComboBox)
                If Not .ComboBox.SelectedItem Is Nothing Then
                    Dim registryFlag As Short = 0
                    If TypeOf .ComboBox.SelectedItem Is cLookup AndAlso
                        CType(.ComboBox.SelectedItem, cLookup).LookupID > 0 AndAlso
                        Short.TryParse(CType(.ComboBox.SelectedItem, cLookup).Code, registryFlag) Then
                        Return cCaseDocket.GetRegistryEnumFromInt16(registryFlag)
                    End If
                End If
            End With
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Reuses the registry flag combo for garnishment mode. The selected registry enum is turned
    ''' back into an Int16 with CInt16FromObj and read as a garnishment flag, so one combo entry
    ''' serves both modes.
    ''' </summary>
    Public Function GetSelectedGarnishmentFlagFilter() As eGarnishmentFlag?
        ' The filter was set, then pass the filter in to the Load method
        If Not GetSelectedRegistryFlagFilter().HasValue Then
            Return Nothing
        End If

        Return cCaseDocket.GetGarnishmentEnumFromInt16(CInt16FromObj(GetSelectedRegistryFlagFilter()))
    End Function

    ''' <summary>
    ''' Does nothing without a saved docket. The dialog's starting value depends on
    ''' ShowDisburseGarnishmentFundsOnly, not on the garnishment argument. In garnishment-only mode
    ''' the docket's GarnishmentFlag is shown as a registry enum. The garnishment argument chooses
    ''' the dialog title and which flag is written back.
    ''' </summary>
    Public Sub EditRegistryFlag(Optional garnishment As Boolean = False)
        Dim caseDocket As cCaseDocket = DocketSelection
        If caseDocket Is Nothing OrElse caseDocket.CaseDocketID <= 0 Then Exit Sub

        Using frm As New frmEditCaseDocketRegistryFlag(If(ShowDisburseGarnishmentFundsOnly, cCaseDocket.GetRegistryEnumFromInt16(caseDocket.GarnishmentFlag), caseDocket.RegistryFlagEnum))
            If garnishment Then
                frm.Text = "Edit Garnishment Flag"
            End If

            If frm.ShowDialog = DialogResult.OK Then
                If garnishment Then
                    caseDocket.GarnishmentFlagEnum = frm.SelectedGarnishmentFlag
                Else
                    caseDocket.RegistryFlagEnum = frm.SelectedRegistryFlag
                End If

                ' A non-zero flag also sets the matching disburse property to True. Choosing zero
                ' leaves that property unchanged.
                If garnishment Then
                    If Not frm.SelectedGarnishmentFlag = 0 Then
                        caseDocket.DisburseGarnishmentFunds = True
                    End If
                Else
                    If Not frm.SelectedRegistryFlag = 0 Then
                        caseDocket.DisburseFunds = True
                    End If
                End If

                caseDocket.Save()
            End If

            ' Runs whether or not the dialog was confirmed, and only in the disburse views, where
            ' an edited flag can change which dockets match the filter.
            If ShowDisburseFundsOnly OrElse ShowDisburseGarnishmentFundsOnly Then
                RefreshControl(CaseDockets.ParentCase)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The report is found through page 1 of document sequence 1 in the first document collection.
    ''' Its document ID leads to a query save header, which must also be present in the case's
    ''' QuerySaveHeaders. The report form gets that header and a new cCases holding the case opened
    ''' through Globals.
    ''' </summary>
    Private Sub EditReport()
        Dim selectedDoc As cDocument

        If ParentCase Is Nothing Then Exit Sub
        If DocketSelection Is Nothing Then Exit Sub
        selectedDoc = DocketSelection.Documents(0).GetByDocumentSequencePageSequence(1, 1)
        If Not selectedDoc Is Nothing Then
            Dim qshid As Integer = cQuerySaveHeader.GetQSHIDByDocumentID(selectedDoc)
            If qshid > 0 Then
                Dim cqsh As cQuerySaveHeader = ParentCase.QuerySaveHeaders.GetByID(qshid)
                If Not cqsh Is Nothing Then
                    Dim lcQSH As New List(Of cQuerySaveHeader)
                    lcQSH.Add(cqsh)
                    Dim lcCases As New cCases(Database, Globals)
                    lcCases.Add(Globals.OpenGlobalCase(ParentCase.CaseID))
                    Using frmW As New frmReport(lcQSH.ToArray, lcCases)
                        frmW.ShowDialog()
                    End Using
                    ParentCase.ParentCollection = Nothing
                    lcQSH.Clear()
                    lcQSH = Nothing
                End If
                cqsh = Nothing
            End If
        End If
        selectedDoc = Nothing
    End Sub

    ''' <summary>
    ''' With a docket, exactly one of the two buttons is visible, depending on
    ''' AssignReferenceNumber. Without a docket, both are hidden.
    ''' </summary>
    Private Sub SetAssignButtons(ByVal caseDocket As cCaseDocket)
        If caseDocket Is Nothing Then
            btnAssignReferenceNumber.Visible = False
            btnUnAssignReferenceNumber.Visible = False
        Else
            btnAssignReferenceNumber.Visible = Not caseDocket.AssignReferenceNumber
            btnUnAssignReferenceNumber.Visible = caseDocket.AssignReferenceNumber
        End If
    End Sub

    ''' <summary>
    ''' The Edit Report button appears only for a docket whose HasReport is True.
    ''' </summary>
    Private Sub SetOtherButtons(ByVal caseDocket As cCaseDocket)
        If caseDocket Is Nothing Then
            btnEditReport.Visible = False
        Else
            btnEditReport.Visible = caseDocket.HasReport
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag in memory only, since nothing is saved here. The page-count prompt appears
    ''' only when the setting is on and the docket has no documents yet. The InputBox text becomes
    ''' ExpectedImageCount through CIntFromObj.
    ''' </summary>
    Private Sub AssignRefNum()
        DocketSelection.AssignReferenceNumber = True
        btnAssignReferenceNumber.Visible = False
        btnUnAssignReferenceNumber.Visible = True
        If Globals.Settings.PromptForExpectedPageCountOnManualRefNumber = True AndAlso DocketSelection.DocumentCount = 0 Then
            DocketSelection.ExpectedImageCount = CIntFromObj(InputBox("# of Pages", "# of Expected Pages"))
        End If
    End Sub

    Private Sub UnAssignRefNum()
        DocketSelection.AssignReferenceNumber = False
        btnAssignReferenceNumber.Visible = True
        btnUnAssignReferenceNumber.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the judge's response and finalization and reassigns the case's judge. It keeps
    ''' DocumentAction and DocumentActionDate, so the original request and its due date stand. The
    ''' row is refreshed even when no change was made.
    ''' </summary>
    Private Sub ResendToJudge()
        If Not DocketSelection Is Nothing AndAlso DocketSelection.DocumentCount > 0 Then
            With DocketSelection
                .ActionTaken = eDocketActionTaken.None
                .ActionCompleteDate = Nothing
                .ActionRequiredByUserID = ParentCase.JudgeID
                .ActionFinalized = False
                .ActionFinalizedByUserID = 0
                .ActionFinalizedDate = Nothing

                .Save()
            End With
        End If

        CaseDocketGrid.RefreshRow()
    End Sub

    ''' <summary>
    ''' Unlike ResendToJudge, also resets DocumentAction, the required-by date (to
    ''' DateTime.MinValue) and the requesting user. This fully withdraws the request.
    ''' </summary>
    Private Sub ClearSendToJudge()
        If Not DocketSelection Is Nothing AndAlso DocketSelection.DocumentCount > 0 Then
            With DocketSelection
                .DocumentAction = 0
                .DocumentActionDate = DateTime.MinValue
                .ActionRequiredByUserID = 0
                .ActionFinalized = False
                .ActionFinalizedByUserID = 0
                .ActionFinalizedDate = Nothing
                .ActionTaken = eDocketActionTaken.None
                .ActionCompleteDate = Nothing

                .Save()
            End With
        End If

        CaseDocketGrid.RefreshRow()
    End Sub

    ''' <summary>
    ''' Cancelling signature placement simply withdraws the send-to-judge request.
    ''' </summary>
    Private Sub CancelSignatureLocation()
        ClearSendToJudge()
    End Sub
    ''' <summary>
    ''' Only starts placement on the image control. The docket is sent later, when
    ''' SetSignatureLocation runs as the handler of the image control's SetSignatureLocation event,
    ''' or withdrawn through CancelSignatureLocation.
    ''' </summary>
    Private Sub SendToJudgeForSignature()
        MessageBox.Show("Please Set Signature Location",
                        "Set Signature Location",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Information)
        ImageControl.AssignSignatureLocation()
    End Sub

    ''' <summary>
    ''' When no parent case is set, document.SourceTableID is treated as a case docket ID. That
    ''' docket is loaded to find its case, which then becomes ParentCase. Every signature on the
    ''' document is assigned to the judge, and the document is saved before the docket is sent with
    ''' the SignOnPaper action.
    ''' </summary>
    Private Sub SetSignatureLocation(document As cDocument)
        Dim lnJudge As Integer

        If ParentCase Is Nothing Then
            Using ldocket As New cCaseDocket(Nothing, Nothing)
                ldocket.Load(document.SourceTableID)
                ParentCase = New cCase(Nothing, Nothing)
                ParentCase.Load(ldocket.CaseID)
                lnJudge = ParentCase.JudgeID
            End Using
        Else
            lnJudge = ParentCase.JudgeID
        End If

        For Each loDocSig As cDocumentSignature In document.DocumentSignatures
            loDocSig.PartyID = lnJudge
        Next

        document.Save()
        SendCaseDocketToJudge(eDocumentAction.SignOnPaper)
    End Sub

    ''' <summary>
    ''' After setting the finalized fields, the docket is reloaded by the document's SourceTableID.
    ''' This refreshes the grid row with the stored values.
    ''' </summary>
    Private Sub FinalizeDocument(document As cDocument)
        If document Is Nothing Then Exit Sub
        If DocketSelection Is Nothing Then Exit Sub

        DocketSelection.SetActionFinalizedFields()
        btnFinalizeDoccument.Visible = False
        DocketSelection.Load(document.SourceTableID)
        CaseDocketGrid.RefreshRow()
    End Sub

    ''' <summary>
    ''' The required-by date starts one day after the database server's current time. Cancelling the
    ''' date dialog stores DateTime.MinValue, the same "no date" value that ClearSendToJudge uses.
    ''' ParentCase must be set, because the judge is read from it.
    ''' </summary>
    Private Sub SendCaseDocketToJudge(ByVal action As Short)
        If Not DocketSelection Is Nothing AndAlso DocketSelection.DocumentCount > 0 Then
            With DocketSelection
                .DocumentAction = action
                'Prompt for Date
                .DocumentActionDate = DataLayer.DataBase.GetCurrentDateTime.AddDays(1)
                Using frm As New frmGetDate("Required By", .DocumentActionDate)
                    frm.AllowFutureDates = True
                    If Not frm.ShowDialog = DialogResult.OK Then
                        .DocumentActionDate = DateTime.MinValue
                    Else
                        .DocumentActionDate = frm.dtpDate.Value
                    End If
                End Using
                .ActionRequiredByUserID = ParentCase.JudgeID
                .Save()
            End With

            CaseDocketGrid.RefreshRow()
        Else
            MessageBox.Show("No Documents To Send.", "No Documents To Send", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The eRecord check runs first. A sender string such as "12,15" refreshes the row of docket 12
    ''' and then moves the grid to the row of docket 15. Any other sender only refreshes the current
    ''' row. The DirectCast needs a real String whenever its text contains a comma.
    ''' </summary>
    Private Sub ImageChanged(sender As Object, e As EventArgs)
        CheckForERecord(sender, e) ' First thing, check if it needs to be recorded upon scan
        If Not sender Is Nothing AndAlso Convert.ToString(sender).Contains(",") Then
            Dim parts As String() = DirectCast(sender, String).Split(","c)
            _CaseDocketGrid.RefreshRowDocket(Convert.ToInt32(parts(0)))
            _CaseDocketGrid.fgDockets.Row = _CaseDocketGrid.GetRowForCaseDocket(Convert.ToInt32(parts(1)))
        Else
            _CaseDocketGrid.RefreshRow()
        End If
    End Sub

    ''' <summary>
    ''' Prompts only when changes are allowed and automatic eRecord is off. It stops as soon as any
    ''' document already has an eRecordID, and the docket code must map to a code marked ERecord.
    ''' The control is disabled for two seconds while messages are pumped, giving the images time to
    ''' save. Every document must report HasImage before the question is asked.
    ''' </summary>
    Private Sub CheckForERecord(sender As Object, e As EventArgs)
        If Not PreventChanges Then
            If Not Globals.Settings.AutoeRecord Then
                If Not DocketSelection Is Nothing Then
                    If DocketSelection.Documents(0).Count() > 0 Then ' Only Record if the Docket has imaages
                        For Each Document As cDocument In DocketSelection.Documents(0)
                            If Document.eRecordID > 0 Then ' if it's been recorded, don't record again
                                Exit Sub
                            End If
                        Next
                    End If
                    If DocketSelection.DocketCode.Trim <> "" Then
                        Dim DocketCode As cDocketCode = Globals.DocketCodes.GetByDocketCode(DocketSelection.DocketCode)
                        If Not DocketCode Is Nothing Then
                            If DocketCode.ERecord Then
                                Me.Enabled = False
                                Threading.Thread.Sleep(2000)
                                Application.DoEvents()
                                Me.Enabled = True
                                If DocketSelection.Documents(0).Count() = 0 Then
                                    MessageBox.Show("This document needs to be eRecorded, but does not have any images fully saved yet, they will only need a few more seconds to save, please click on the eRecord button after dissmissing this message to continue the process.", "ERecord Needed - Images Not Ready Yet", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Exit Sub
                                End If
                                For Each Document As cDocument In DocketSelection.Documents(0)
                                    If Document.HasImage = False Then
                                        MessageBox.Show("This document needs to be eRecorded, but all the images are not saved yet, they will only need a few more seconds to save, please click on the eRecord button after dissmissing this message to continue the process.", "ERecord Needed - Images Not Ready Yet", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If
                                Next
                                ' The default button is No. Any answer other than No, which here
                                ' can only be Yes, waits three more seconds and then records the
                                ' selected docket.
                                Dim resp As DialogResult = MessageBox.Show("This document needs to be eRecorded, do you want to eRecord this document now?", "Document Needs to be eRecorded", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                If resp <> DialogResult.No Then
                                    Me.Enabled = False
                                    Threading.Thread.Sleep(3000)
                                    Application.DoEvents()
                                    Me.Enabled = True
                                    RecordSelectedDocket(DocketSelection, _CaseDocketGrid, True)
                                    _CaseDocketGrid.RefreshRow()
                                End If
                            End If
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inside frmCaseInformation, the docket ID and current document sequence go out through the
    ''' CopyImages event. Otherwise they are held by the main form, and this control copies the main
    ''' form's paste-enabled state.
    ''' </summary>
    Private Sub CopyImagesToFrmMain()
        If TypeOf ParentForm Is frmCaseInformation Then
            RaiseEvent CopyImages(DocketSelection.ID, ImageControl.CurrentDocSequence)
        ElseIf Not HandleToMainForm Is Nothing Then
            HandleToMainForm.HoldImagesToCopy(DocketSelection.ID, ImageControl.CurrentDocSequence)
            EnablePasteImages = HandleToMainForm.EnablePasteImages
        End If
    End Sub

    ''' <summary>
    ''' Pastes at the current document sequence, or at 1 when no document is shown. The docket's
    ''' images are then selected again in the image control and the row is refreshed.
    ''' </summary>
    Private Sub PasteImagesFromfrmMain()
        If TypeOf ParentForm Is frmCaseInformation Then
            RaiseEvent PasteImages(DocketSelection, CIntFromObj(IIf(Not ImageControl.CurrentDocument Is Nothing, ImageControl.CurrentDocSequence, 1)))
        ElseIf Not HandleToMainForm Is Nothing Then
            HandleToMainForm.PasteImages(DocketSelection, CIntFromObj(IIf(Not ImageControl.CurrentDocument Is Nothing, ImageControl.CurrentDocSequence, 1)))
        End If
        ImageControl.SelectImage(DocketSelection.GetTableName, DocketSelection.ID.ToString(), ImageControl.CurrentDocSequence, 1, True, 0)
        _CaseDocketGrid.RefreshRow()
    End Sub

    ''' <summary>
    ''' The Finally block re-enables the grid and clears MultiEditing even if the dialog throws. The
    ''' grid is reloaded only when the dialog returns OK.
    ''' </summary>
    Private Sub MultiEditDockets()
        Try
            _CaseDocketGrid.MultiEditing = True
            _CaseDocketGrid.fgDockets.Enabled = False

            Using frm As New frmMultiEditDocket(mcCase)
                If frm.ShowDialog = DialogResult.OK Then
                    _CaseDocketGrid.RefreshControl(mcCase)
                End If
            End Using
        Finally
            _CaseDocketGrid.fgDockets.Enabled = True
            _CaseDocketGrid.MultiEditing = False
        End Try
    End Sub

    ''' <summary>
    ''' Removes every handler wired to the image control, plus the KeyDown and viewer toolbar
    ''' handlers, before the references are cleared. After _ImageControl becomes Nothing, those
    ''' handlers could no longer be detached.
    ''' </summary>
    Private Sub DisposeMyStuff()
        If Not _ImageControl Is Nothing Then
            RemoveHandler _ImageControl.LastImageOperation, AddressOf HandleLastImageOperation
            RemoveHandler _ImageControl.ImageOperationsCompleted, AddressOf HandleImageOperationsCompleted
            RemoveHandler _ImageControl.DeletingImage, AddressOf HandleImageDelete
            RemoveHandler _ImageControl.SetSignatureLocation, AddressOf SetSignatureLocation
            RemoveHandler _ImageControl.CancelSignatureLocation, AddressOf CancelSignatureLocation
            RemoveHandler _ImageControl.DocumentFinalized, AddressOf FinalizeDocument
            RemoveHandler _ImageControl.ImageChanged, AddressOf ImageChanged
            RemoveHandler _ImageControl.ScanComplete, AddressOf HandleScanComplete
            RemoveHandler _ImageControl.ImageAccessTypeChanged, AddressOf HandleImageControlImageAccessTypeChanged
        End If

        RemoveHandler KeyDown, AddressOf ucCaseDocketGridControl_KeyDown
        RemoveHandler ucImage.ToolBarItem_Clicked, AddressOf HandleImageViewerToolBarAction

        mcCase = Nothing
        mcQAGrid = Nothing
        _CaseDocketGrid = Nothing
        _ImageControl = Nothing
    End Sub

    ''' <summary>
    ''' Clears the same references on disposal but removes no handlers. Detaching still relies on
    ''' DisposeMyStuff.
    ''' </summary>
    Private Sub ucCaseDocketGridControl_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        mcCase = Nothing
        mcQAGrid = Nothing
        _CaseDocketGrid = Nothing
        _ImageControl = Nothing
    End Sub

    ''' <summary>
    ''' Passes the control's read-only state on to the QA grid whenever one exists.
    ''' </summary>
    Private Sub ucCaseDocketGridControl_ReadOnlyBeingSet(sender As System.Object, e As DradaNo.ReadOnlyBeingSetEventArgs) Handles Me.ReadOnlyBeingSet
        If Not mcQAGrid Is Nothing Then
            mcQAGrid.ReadOnly = e.ReadOnly
        End If
    End Sub

    ''' <summary>
    ''' Ignored while hidden. Keys from the main form go straight to the docket grid's key handler,
    ''' and keys from any other sender go to this control's own KeyDown handler.
    ''' </summary>
    Public Sub ucCaseDocketGridControl_ParentKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.ParentKeyDown
        If Not Visible Then Exit Sub

        If TypeOf sender Is frmMain Then
            CaseDocketGrid.fgDockets_KeyDown(sender, e)
            Exit Sub
        End If

        ucCaseDocketGridControl_KeyDown(sender, e)
    End Sub
    ''' <summary>
    ''' _Loading stays True for the whole setup, including the combo filling in
    ''' SetRegistryFlagsFilterVisibility, so tool value changes are ignored. Errors are shown
    ''' instead of rethrown.
    ''' </summary>
    Private Sub ucCaseDocketGridControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _Loading = True
        Try
            utcRightSide.TabStop = False

            PopulateFormsOnToolbar(utmDockets, "CaseDockets", mnuPrint,
                                   AddressOf utmDockets_ToolClick, AddressOf frmMain.HandleToolStripMenuItemDropDownOpened, 0)

            ' The grid's name is built from this control's name, so each instance's grid gets its
            ' own name.
            CaseDocketGrid.Name = "DocketGridUnder" & Name
            AddHandler CaseDockets.BaseItemChanged, AddressOf HandleBaseItemChanged
            SetToolPermissions()

            SetAssignButtons(DocketSelection)
            SetPrintCurrentDocumentButtons(DocketSelection)
            SetPrintAllDocumentsButtons()
            SetRegistryFlagsFilterVisibility()
            SetAvailabilityOfClerkSig()


        Catch ex As Exception
            ShowError(ex, "")
        Finally
            ' An alpha of 0 makes this background color fully transparent. It is applied in
            ' Finally, so it is set even when setup fails.
            pnlGridControl_Fill_Panel.BackColor = Color.FromArgb(0, 127, 157, 185)
        End Try
        _Loading = False
    End Sub

    ''' <summary>
    ''' The label and combo appear only in one of the disburse views. Both modes load lookups from
    ''' the CaseDocketRegistryFlag group. Garnishment mode changes only the label text.
    ''' </summary>
    Private Sub SetRegistryFlagsFilterVisibility()
        lblRegistryFlag.Visible = ShowDisburseFundsOnly OrElse ShowDisburseGarnishmentFundsOnly
        cboRegistryFlagCombo.Visible = ShowDisburseFundsOnly OrElse ShowDisburseGarnishmentFundsOnly
        cboRegistryFlagCombo.ComboBox.DropDownWidth = 200
        cboRegistryFlagCombo.ComboBox.DisplayMember = "Description"
        If ShowDisburseGarnishmentFundsOnly Then
            lblRegistryFlag.Text = "Garnishment Flag"
        End If

        If ShowDisburseFundsOnly OrElse ShowDisburseGarnishmentFundsOnly Then
            If TypeOf cboRegistryFlagCombo Is ToolStripComboBox Then
                With CType(cboRegistryFlagCombo, ToolStripComboBox)
                    Dim intSelectedIndexByDefault As Integer = 0

                    Dim loLookups As New cLookups(DataLayer.DataBase, DataLayer.Globals)
                    loLookups.LoadByLookupGroup("CaseDocketRegistryFlag")

                    Dim loLookup As New cLookup(DataLayer.DataBase, DataLayer.Globals)
                    loLookup.Code = "Show All"
                    loLookup.Description = "Show All"

                    ' "Show All" is always index 0. Its code does not parse as a Short, so
                    ' choosing it gives no filter.
                    .ComboBox.Items.Add(loLookup)
                    intSelectedIndexByDefault += 1

                    For Each lcLookup As cLookup In loLookups
                        .ComboBox.Items.Add(lcLookup)
                        ' The counter follows each item's index. Example: lookups with codes "0",
                        ' "1" and "2" sit at indices 1, 2 and 3, so code "1" sets SelectedIndex to
                        ' 2. With no code "1", the selection is left unchanged.
                        If lcLookup.Code = "1" Then
                            .SelectedIndex = intSelectedIndexByDefault
                        End If
                        intSelectedIndexByDefault += 1
                    Next

                    ' Load the Grid with the default selection (Show Registries Flagged with [Disburse Funds])
                    If ShowDisburseGarnishmentFundsOnly Then
                        ' Garnishment mode reads the default from the combo. Registry mode passes
                        ' DisburseFunds directly instead of reading the combo.
                        CaseDocketGrid.LoadCaseDocketsIntoGrid(Nothing, False, GetSelectedGarnishmentFlagFilter)
                    Else
                        CaseDocketGrid.LoadCaseDocketsIntoGrid(eRegistryFlag.DisburseFunds, False, Nothing)
                    End If
                End With
            End If
        End If
    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class
