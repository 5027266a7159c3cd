' Handles the case list grid: double-clicks open the selected case, party or error location, and
' row changes save the case being left and load the newly selected one. A row change then
' refreshes the image viewer, the finalize button, the main form's top menu and any in-court
' windows listening for selection changes. Several form fields carry state between handlers:
' _beforeGridColAction between sort or autosize and double-click, _LoadingList between
' SelectInList and RowColChange, _mouseListIndexes between a row change and later mouse moves, and
' _draggin and _shiftClick across the mouse and key events.
Imports FENRIZA.Core
Imports FENRIZA.DradaNo
Imports FENRIZA.Controls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Enumerations
Imports FENRIZA.Court
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports System.Web
Imports System.ComponentModel
Imports System.Windows.Forms.ComboBox
Imports FENRIZA.Common.Classes
Imports FENRIZA.Common
Imports FENRIZA.Court.Interfaces
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZALib

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Acts only in List mode, or in CourtDocket mode once a docket event is selected; every other
    ''' mode, including CourtDocket with no event, gets the "select an event" message. pLocationCode
    ''' is handed to SwitchView, for example an error location from the TCATS query.
    ''' </summary>
    Public Sub ToggleListDetail(Optional ByVal pLocationCode As String = "")

        Try

            If OpenMode = frmCaseInformation.eOpenMode.List OrElse _
              (OpenMode = frmCaseInformation.eOpenMode.CourtDocket AndAlso CourtDocketManager.SelectedEvent IsNot Nothing) Then

                ' CaseID is tested first, so a grid that has both CaseID and PartyID columns
                ' switches the view rather than opening the party editor.
                If Me.fgList.Cols.Contains("CaseID") Then
                    SwitchView(pLocationCode)
                ElseIf Me.fgList.Cols.Contains("PartyID") Then
                    Dim partyID As Integer = 0
                    ' A blank or non-numeric PartyID leaves partyID at 0, and then nothing opens.
                    If IsNumeric(Me.fgList.Rows(Me.fgList.Row)("PartyID")) Then partyID = Convert.ToInt32(Me.fgList.Rows(Me.fgList.Row)("PartyID"))
                    If partyID > 0 Then

                        ' The party is built empty and then loaded by ID; both it and the modal
                        ' editor are disposed when their Using blocks end, after the dialog
                        ' closes.
                        Using _Party As New Business.cParty(Nothing, Nothing)
                            _Party.Load(partyID)
                            If _Party IsNot Nothing Then
                                Using frm As New frmEditParty(_Party, False, Nothing)
                                    frm.LoadPartyInformation()
                                    frm.ShowDialog()
                                End Using
                            End If
                        End Using

                    End If
                End If
            Else
                Dim sMsg As New StringBuilder
                sMsg.Append("Please select an event.")
                MessageBox.Show(sMsg.ToString(), "Event Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        Catch ex As Exception
            ' Errors are reported here rather than thrown, so a calling handler such as
            ' DoubleClick carries on normally.
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Appends one member by growing the array by one slot. ByRef is required because ReDim
    ''' replaces the array object, and the caller must get the new one.
    ''' </summary>
    Private Shared Sub AddMemberToArray(ByRef pcArray As FENRIZA.SharedRemoting.FENRIZABaseClassItem(), ByVal pcMember As FENRIZA.SharedRemoting.FENRIZABaseClassItem)

        Try

            ' A Nothing array becomes a one-element array holding the member.
            If pcArray Is Nothing Then
                'First element in the list
                ReDim pcArray(0)
                pcArray(0) = pcMember
            Else
                'Dimension to accept the new member
                Dim listLen As Integer = pcArray.Length
                ' ReDim Preserve takes the upper bound, not the length. For a 2-element array,
                ' ReDim Preserve pcArray(2) gives 3 elements, and the member goes into index 2.
                ReDim Preserve pcArray(listLen)
                pcArray(listLen) = pcMember
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub
    ''' <summary>
    ''' Sorting and autosizing from a header or column border can be followed by a DoubleClick
    ''' event; the flag set here lets fgList_DoubleClick ignore that event.
    ''' </summary>
    Private Sub fgList_BeforeAutosizeColumn(sender As System.Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgList.BeforeAutosizeColumn
        _beforeGridColAction = True
    End Sub

    Private Sub fgList_BeforeSort(sender As System.Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fgList.BeforeSort
        _beforeGridColAction = True
    End Sub

    ''' <summary>
    ''' Decides what a double-click means based on OpenMode, and for List mode also on the query
    ''' that filled the grid.
    ''' </summary>
    Private Sub fgList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgList.DoubleClick
        Try

            'Fix bug that sometimes triggers this even if in column width/size situation
            If _beforeGridColAction Then
                ' The flag is consumed here, so only the one double-click that follows a sort or
                ' autosize is ignored.
                _beforeGridColAction = False
                Return
            End If

            Select Case OpenMode
                Case frmCaseInformation.eOpenMode.List
                    If _query IsNot Nothing Then
                        ' Rows from the TCATSPreValidate2 query carry an ErrorLocation column. The
                        ' query key is compared case-insensitively.
                        If String.Compare(_query.QueryKey, "TCATSPreValidate2", True) = 0 Then
                            'ErrorLocation
                            If Not String.IsNullOrEmpty(Me.fgList.Rows(Me.fgList.Row)("ErrorLocation").ToString) _
                                AndAlso Me.fgList.Rows(Me.fgList.Row)("ErrorLocation").ToString.Length >= 12 Then

                                ' A location that starts with "frmEditParty" (any case) points at
                                ' a party. The party ID is the first text GetTextWithin finds
                                ' between "(" and ")", converted with CIntFromString.
                                If String.Compare(Me.fgList.Rows(Me.fgList.Row)("ErrorLocation").ToString.Substring(0, 12), "frmEditParty", True) = 0 Then
                                    'Get everything after the ( and before the )
                                    'Figure out the party ID
                                    Dim partyID As Integer = CIntFromString(StringUtils.GetTextWithin(Me.fgList.Rows(Me.fgList.Row)("ErrorLocation").ToString(), "(", ")")(0))
                                    If partyID > 0 Then
                                        Dim cp As Business.cCaseParty = _case.CaseParties.GetByPartyID(partyID)

                                        ' When the editor closes with OK, every citation on the
                                        ' case, not only those tied to this party, is flagged for
                                        ' TCATS validation and saved.
                                        Using frm As New frmEditParty(cp.Party, _case)
                                            frm.LoadPartyInformation()
                                            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                                For Each ic As Business.cCitation In _case.Citations
                                                    ic.ValidateCitationForTCATS = True
                                                    ic.Save()
                                                Next
                                            End If
                                        End Using
                                    Else
                                        ' If no positive party ID can be parsed, the case is
                                        ' opened with no location.
                                        ToggleListDetail()
                                    End If
                                Else
                                    ' Any other error location becomes the location code for
                                    ' ToggleListDetail, with carriage returns removed.
                                    ToggleListDetail(Me.fgList.Rows(Me.fgList.Row)("ErrorLocation").ToString.Replace(ControlChars.Cr, ""))
                                End If
                            End If
                        Else
                            ' For other queries, if _efileId is -1 after the first toggle, it is
                            ' set to 0 and the toggle runs a second time.
                            ToggleListDetail()
                            If _efileId = -1 Then
                                _efileId = 0
                                ToggleListDetail()
                            End If
                        End If
                    Else
                        ToggleListDetail()
                    End If
                ' With no docket event selected, a double-click only selects the row's event. A
                ' missing column or a bad value is caught and gives 0, and then nothing is
                ' selected.
                Case frmCaseInformation.eOpenMode.CourtDocket
                    If OpenMode = frmCaseInformation.eOpenMode.CourtDocket AndAlso CourtDocketManager.SelectedEvent Is Nothing Then
                        Dim caseEventID As Integer = 0
                        Try
                            caseEventID = CIntFromObj(Me.fgList.Rows(Me.fgList.Row)("CaseEventID"))
                        Catch ex As Exception
                            caseEventID = 0
                        End Try
                        If caseEventID > 0 Then
                            CourtDocketManager.SelectedCaseEventID = caseEventID
                        End If
                    Else
                        Dim colName As String = Me.fgList.Cols(Me.fgList.Col).Name.ToLower
                        ' The mapped field name from CourtDocketManager wins when it is not empty;
                        ' otherwise the grid column name is used. Both are lower-cased, so the
                        ' comparison below ignores case.
                        Dim mappedName As String = CourtDocketManager.MappedFieldName(Me.fgList.Cols(Me.fgList.Col).Name).ToLower
                        Dim fieldName As String = If(mappedName.Length > 0, mappedName, colName)
                        ' Double-clicks on the attorney and remark columns do not switch views.
                        If Not (fieldName = "defendingattorney" OrElse fieldName = "prosecutingattorney" OrElse fieldName = "remark") Then
                            ToggleListDetail()
                        End If
                    End If
                Case Else
                    ToggleListDetail()
            End Select

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Works only when the document's ImageParent is a case docket. It sets the finalized fields
    ''' and then recomputes the button, so a docket that is now finalized hides it.
    ''' </summary>
    Private Sub FinalizeDocument(ByVal document As cDocument)
        If document IsNot Nothing Then
            Dim imp As Business.cCaseDocket = TryCast(document?.ImageParent, Business.cCaseDocket)
            If imp IsNot Nothing Then
                imp.SetActionFinalizedFields()
                SetVisibility_btnFinalizeDocument(imp)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shows the button only for a docket with a positive CaseDocketID, ActionTaken = Yes and
    ''' ActionFinalized False. A Nothing docket, or one without a positive ID, hides it.
    ''' </summary>
    Private Sub SetVisibility_btnFinalizeDocument(ByVal pCaseDocket As cCaseDocket)

        Dim visible As Boolean = False
        If pCaseDocket IsNot Nothing AndAlso pCaseDocket.CaseDocketID > 0 Then
            visible = pCaseDocket.ActionTaken = eYesNo.Yes AndAlso pCaseDocket.ActionFinalized = False
        End If
        btnFinalizeDocument.Visible = visible

    End Sub

    ''' <summary>
    ''' Loads the docket named by the row's CaseDocketID and shows its image. With no CaseDocketID
    ''' column the viewer is left alone, but the finalize button is still recomputed from the docket
    ''' object that was never loaded.
    ''' </summary>
    Private Sub RefreshImageViewer(ByVal row As Integer)

        Dim caseDocket As New cCaseDocket(Nothing, Nothing)
        If Me.fgList.Cols.Contains("CaseDocketID") Then

            Dim cdID As Integer = CIntFromObj(Me.fgList.Rows(row)("CaseDocketID"))
            caseDocket.Load(cdID)
            ' The viewer is cleared first, so a failed load below never leaves the previous row's
            ' images on screen.
            Me.ImageViewer.TheImageCollection = Nothing

            Try
                Dim list As New Specialized.ListDictionary 'NoCase sensitive
                If caseDocket IsNot Nothing Then
                    ' The collection has exactly one entry, keyed as table name, "|", then docket
                    ' ID.
                    list.Add(caseDocket.GetTableName & "|" & caseDocket.CaseDocketID.ToString, caseDocket)
                End If
                Me.ImageViewer.TheImageCollection = list
                Me.ImageViewer.SelectImage("tblCaseDocket", cdID.ToString, 1, 1, False, 0)
            Catch ex As Exception
                ' Load errors are shown to the user and the viewer is emptied; they do not reach
                ' the caller.
                MessageBox.Show("Could Not Load Documents" & ControlChars.CrLf & ex.Message, "Error Loading Documents", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ImageViewer.TheImageCollection = Nothing
            End Try
        End If

        SetVisibility_btnFinalizeDocument(caseDocket)

    End Sub

    ''' <summary>
    ''' Runs on every cursor move. It saves the case being left, picks up TCATS/OBTS error text from
    ''' the new row and hands off to fgList_AfterRowColChange_DoUpdates.
    ''' </summary>
    Private Sub fgList_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgList.RowColChange

        If Not fgList.IsDisposed Then
            Try

                ' Return inside Try still runs Finally, so bnList2 and _cancelDisplay are reset
                ' even while SelectInList is selecting rows by code.
                If _LoadingList Then Return

                If _case IsNot Nothing AndAlso _case.CaseID > 0 Then
                    'Need to set read only flag
                    Me.ReadOnly = _case.IsReadOnly()

                    ' The save happens before the new row's case is loaded in
                    ' fgList_AfterRowColChange_DoUpdates, so edits apply to the case being left.
                    _case.Save()
                End If

                'Data changed so the list must change
                bnList2.Enabled = True
                ' Fixed header rows have no data, so error text is read only from data rows.
                If Me.fgList.Row > 0 AndAlso Me.fgList.Row >= Me.fgList.Rows.Fixed Then

                    'If a TCATS or OBTS error just use it as it was loaded from the form's query
                    If Me.fgList.Cols.Contains("ErrorLocation") Then

                        If Me.fgList.Cols.Contains("TCATSErrors") Then
                            Me.TCATSError = Me.fgList.Rows(Me.fgList.Row)("TCATSErrors").ToString()
                        End If
                        If Me.fgList.Cols.Contains("OBTSErrors") Then
                            Me.OBTSError = Me.fgList.Rows(Me.fgList.Row)("OBTSErrors").ToString()
                        End If
                    End If

                    If Me.fgList.Cols.Contains("OBTSErrorMessages") Then
                        ' Each period is followed by a line break. "Bad name. Bad date." becomes
                        ' "Bad name.\r\n Bad date.\r\n". Because this runs after the OBTSErrors
                        ' copy, it wins when both columns exist.
                        Me.OBTSError = Convert.ToString(Me.fgList.Rows(Me.fgList.Row)("OBTSErrorMessages")).Replace(".", "." & vbCrLf)
                    End If

                End If

                UpdateTopMenu()

                fgList_AfterRowColChange_DoUpdates()

            Catch ex As Exception
                ShowError(ex, "")
            Finally
                bnList2.Enabled = True
                _cancelDisplay = False
                ' When the cursor lands on a header row of a docket grid, the viewer is blanked.
                If fgList.Row < fgList.Rows.Fixed AndAlso fgList.Cols.Contains("CaseDocketID") Then
                    'Reset to blank
                    Me.ImageViewer.TheImageCollection = Nothing
                End If
            End Try

        End If
    End Sub
    ''' <summary>
    ''' In SingleCase view, the selected row's case is loaded only when it differs from the current
    ''' one; otherwise only the location is reset. In the other view, the row's case is taken from
    ''' mCurrentListCases and fully reloaded, followed by a long chain of case-dependent UI
    ''' refreshes.
    ''' </summary>
    Private Sub fgList_AfterRowColChange_DoUpdates()

        If Me.ViewMode = frmCaseInformation.eViewMode.SingleCase Then

            If CIntFromString(Me.fgList.Rows(Me.fgList.Row)("CaseID").ToString) <> _case.CaseID Then
                ' LoadCaseFrombsList can set _cancelDisplay; when it does, the image and citation
                ' refreshes below are skipped.
                LoadCaseFrombsList("")
                If _cancelDisplay Then Return
            Else
                'Reset the location to default of first party for the case, even if dealing with same case.
                Dim errloc As String = String.Empty
                If fgList.Cols.Contains("ErrorLocation") Then errloc = Me.fgList.Rows(Me.fgList.Row)("ErrorLocation").ToString
                ' ErrorLocation, or an empty string when the column is absent, sends the user back
                ' to the default location even when the case did not change.
                SetLocation(errloc)
            End If

            ' Selection.r1 is the top row of the selection, which can differ from the cursor row
            ' when several rows are selected.
            RefreshImageViewer(Me.fgList.Selection.r1)

            If Me.fgList.Cols.Contains("CaseDocketID") Then
                If _citationVerify IsNot Nothing Then
                    _citationVerify.CaseObject = _case
                End If
            End If

            If _case IsNot Nothing Then SetComboListForCourtFinalPleaStyle(_case.CourtTypeCode, Me.fgList.Row)
        Else
            'Display the First Case in the list of cases for this one...
            Dim RowIndex As Integer = Me.fgList.Selection.r1
            Dim lCase As cCase

            If RowIndex > 0 Then

                If Me.fgList.Cols.Contains("CaseID") Then

                    Dim CaseID As Integer = CIntFromObj(Me.fgList.Rows(RowIndex)("CaseID"))
                    ' mCurrentListCases is keyed by the CaseID as a string, for example "1234".
                    lCase = DirectCast(mCurrentListCases(CaseID.ToString), cCase)

                    RefreshImageViewer(RowIndex)

                    ' A row whose case is not in mCurrentListCases clears the citation verifier
                    ' and stops before any of the case refreshes.
                    If lCase Is Nothing Then
                        If _citationVerify IsNot Nothing Then
                            _citationVerify.CaseObject = Nothing
                        End If
                        Return
                    Else
                        'Must get full case information for each case
                        lCase.Load(lCase.CaseID)
                        Me.CaseObject = lCase

                        If _citationVerify IsNot Nothing Then
                            ' The citation is chosen in this order: the CitationID column; then
                            ' the first case citation whose number exactly matches the
                            ' CitationNumber column; otherwise 0.
                            If Me.fgList.Cols.Contains("CitationID") Then
                                _citationVerify.CitationID = CIntFromObj(Me.fgList.Rows(RowIndex)("CitationID"))
                            ElseIf Me.fgList.Cols.Contains("CitationNumber") Then
                                Dim citNmbr As String = CStrFromObj(Me.fgList.Rows(RowIndex)("CitationNumber"))
                                Dim cit As Business.cCitation = Me.CaseObject.Citations.Where(Function(c) c.CitationNumber = citNmbr).FirstOrDefault

                                If cit IsNot Nothing Then
                                    _citationVerify.CitationID = cit.ID
                                Else
                                    _citationVerify.CitationID = 0
                                End If
                                cit = Nothing
                            Else
                                _citationVerify.CitationID = 0
                            End If


                            _citationVerify.CaseObject = _case

                        End If

                        DisplayTopMostCaseTab(lCase)

                        Me.RedactionNeeded = lCase.RedactionNeeded

                        IsJuvenile = lCase.IsJuvenileWindows

                        'For court drop down of final pleas.
                        SetComboListForCourtFinalPleaStyle(lCase.CourtTypeCode, Me.fgList.Row)

                        ' These calls rebuild security, process, indicator, history, TCATS, print,
                        ' alert and permission state from the newly set case.
                        SetCaseSecurity()

                        UpdateActiveProcess()
                        SetOtherActiveProcessCases(lCase)

                        SetConfidentialAddressIndicator()
                        SetCaseSealedIndicator()

                        SetHistoryCases()

                        UpdateTCATSFlags()
                        ShowHidePrintMenuItems(CourtGlobal.HandleToMainForm.mnuPrint)
                        RefreshPrintReports()
                        SetRelatedCases()
                        LoadCaseAlerts(False)
                        SetPartyDispositionAlerts()
                        SetToolPermissions()
                        ' In-court windows are told about the new selection after all case state
                        ' is set.
                        SelectInCourtCases()

                        SetPartyAlerts(_case)
                        SetInterpreter(_case)

                    End If
                End If 'Me.fgList.Cols.Contains("CaseID") Then

            End If

            ' The visible selected rows are recorded so that fgList_MouseMove can restore this
            ' selection while dragging.
            _mouseListIndexes = SelectedIndexes()

        End If
    End Sub
    ''' <summary>
    ''' Does anything only when the parent form is frmMain. Print is enabled when a case is loaded
    ''' or the view is a list. The seal, expunge, hide-from-web, confidential and VOR buttons get
    ''' their enabled state and captions from the case's security value.
    ''' </summary>
    Private Sub UpdateTopMenu()
        If Me.ParentForm IsNot Nothing Then
            If TypeOf Me.ParentForm Is Court.Windows.frmMain Then
                Dim frm As frmMain = DirectCast(Me.ParentForm, frmMain)
                With frm
                    If CaseObject IsNot Nothing OrElse Me.ViewMode = eViewMode.List Then
                        .mnuPrint.Enabled = True
                        .mnuPrint.Visible = True

                        If CaseObject IsNot Nothing Then

                            ' Visibility of the VOR button comes from the user's
                            ' ViewVORStatusColumn right, not from the case.
                            .btnVORRequired.Visible = CourtGlobal.Globals.Database.CurrentUser.Rights.OnlyCanAccess(
                                "ViewVORStatusColumn")

                            ' Each security state puts its own undo caption on one button: Sealed
                            ' gives "Un-Seal", Expunged "Un-Expunge", HideFromWeb and Confidential
                            ' "Un-Hide From Web", Confidential also "Set Public", and VORRequired
                            ' "Remove VOR Required". A value not listed keeps the previous
                            ' settings.
                            Select Case CaseObject.CaseSecurity
                                Case CourtConstants.CaseSecurity.Normal
                                    .btnSeal.Enabled = True
                                    .btnSeal.Text = "Seal"
                                    .btnExpunge.Enabled = True
                                    .btnExpunge.Text = "Expunge"
                                    .btnHideFromWeb.Enabled = True
                                    .btnHideFromWeb.Text = "Hide From Web"
                                    .btnConfidential.Enabled = True
                                    .btnConfidential.Text = "Set Confidential"
                                    .btnVORRequired.Enabled = True
                                    .btnVORRequired.Text = "Set VOR Required"
                                Case CourtConstants.CaseSecurity.Sealed
                                    .btnSeal.Enabled = True
                                    .btnSeal.Text = "Un-Seal"
                                    .btnExpunge.Enabled = True
                                    .btnExpunge.Text = "Expunge"
                                    .btnHideFromWeb.Enabled = True
                                    .btnHideFromWeb.Text = "Hide From Web"
                                    .btnConfidential.Enabled = True
                                    .btnConfidential.Text = "Set Confidential"
                                    .btnVORRequired.Enabled = True
                                    .btnVORRequired.Text = "Set VOR Required"
                                Case CourtConstants.CaseSecurity.Expunged
                                    ' An expunged case cannot be sealed from here.
                                    .btnSeal.Enabled = False
                                    .btnSeal.Text = "Seal"
                                    .btnExpunge.Enabled = True
                                    .btnExpunge.Text = "Un-Expunge"
                                    .btnHideFromWeb.Enabled = True
                                    .btnHideFromWeb.Text = "Hide From Web"
                                    .btnConfidential.Enabled = True
                                    .btnConfidential.Text = "Set Confidential"
                                    .btnVORRequired.Enabled = True
                                    .btnVORRequired.Text = "Set VOR Required"
                                Case CourtConstants.CaseSecurity.HideFromWeb
                                    .btnSeal.Enabled = False
                                    .btnSeal.Text = "Seal"
                                    .btnExpunge.Enabled = True
                                    .btnExpunge.Text = "Expunge"
                                    .btnHideFromWeb.Enabled = True
                                    .btnHideFromWeb.Text = "Un-Hide From Web"
                                    .btnConfidential.Enabled = True
                                    .btnConfidential.Text = "Set Confidential"
                                    .btnVORRequired.Enabled = True
                                    .btnVORRequired.Text = "Set VOR Required"
                                Case CourtConstants.CaseSecurity.Confidential
                                    .btnSeal.Enabled = True
                                    .btnSeal.Text = "Seal"
                                    .btnExpunge.Enabled = True
                                    .btnExpunge.Text = "Expunge"
                                    .btnHideFromWeb.Enabled = True
                                    .btnHideFromWeb.Text = "Un-Hide From Web"
                                    .btnConfidential.Enabled = True
                                    .btnConfidential.Text = "Set Public"
                                    .btnVORRequired.Enabled = True
                                    .btnVORRequired.Text = "Set VOR Required"
                                Case CourtConstants.CaseSecurity.VORRequired
                                    .btnSeal.Enabled = True
                                    .btnSeal.Text = "Seal"
                                    .btnExpunge.Enabled = True
                                    .btnExpunge.Text = "Expunge"
                                    .btnHideFromWeb.Enabled = True
                                    .btnHideFromWeb.Text = "Hide From Web"
                                    .btnConfidential.Enabled = True
                                    .btnConfidential.Text = "Set Confidential"
                                    .btnVORRequired.Enabled = True
                                    .btnVORRequired.Text = "Remove VOR Required"
                            End Select
                        Else
                            ' With no case in List view, every security button is disabled and
                            ' keeps its default caption.
                            .btnSeal.Enabled = False
                            .btnSeal.Text = "Seal"
                            .btnExpunge.Enabled = False
                            .btnExpunge.Text = "Expunge"
                            .btnHideFromWeb.Enabled = False
                            .btnHideFromWeb.Text = "Hide From Web"
                            .btnConfidential.Enabled = False
                            .btnConfidential.Text = "Set Confidential"
                            .btnVORRequired.Enabled = False
                            .btnVORRequired.Text = "Set VOR Required"
                        End If
                    Else
                        ' Only Enabled is cleared here; Visible and the security buttons keep what
                        ' was last set.
                        .mnuPrint.Enabled = False
                    End If
                End With

                frm.UpdatePrintMenu(Me.ViewMode, Me.OpenMode)

                ' This method only ever enables the consolidate button, in List open mode, and
                ' never disables it.
                If Me.OpenMode = eOpenMode.List Then
                    frm.btnConsolidateOpenCases.Enabled = True
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the indexes of selected rows that are visible, skipping row 0 whatever the fixed-row
    ''' count is.
    ''' </summary>
    Private Function SelectedIndexes() As IEnumerable(Of Integer)

        Dim lIndexes As New List(Of Integer)
        For Each r As C1.Win.C1FlexGrid.Row In Me.fgList.Rows
            If r.Index > 0 Then
                If r.Selected Then
                    'Only want to select the ones that are visible.
                    If r.IsVisible Then
                        lIndexes.Add(r.Index)
                    End If
                End If
            End If

        Next

        Return lIndexes

    End Function

    ''' <summary>
    ''' Sends the CaseIDs of the visible, selected data rows to each in-court window whose list tab
    ''' is active.
    ''' </summary>
    Private Sub SelectInCourtCases()
        Dim lCases As New List(Of Integer)()
        If _inCourtWindows IsNot Nothing AndAlso Me.fgList.Cols.Contains("CaseID") Then
            'Only want to select the ones that are visible.
            Dim lcase As Integer = 0
            For Each r As Row In Me.fgList.Rows
                ' CaseID is read for every row, including fixed rows; only data rows with a
                ' positive ID are kept.
                lcase = CIntFromObj(r("CaseID"))
                If r.Index >= Me.fgList.Rows.Fixed AndAlso r.Selected AndAlso lcase > 0 Then
                    If r.IsVisible Then
                        lCases.Add(lcase)
                    End If
                End If
            Next

            'For each inCourtWin, if not already receiving case event from here.... ask to listen to this one.....
            Me.TopMost = True
            For Each win As FENRIZA.Court.InCourt.frmMain In _inCourtWindows
                ' A window whose flag is already True is skipped. Since the flag is True only
                ' during its own callback, a nested call to this method reached from that callback
                ' will not notify the same window twice.
                If Not win.frmCaseInformationLoaded Then
                    If win.ListTabActive Then
                        win.frmCaseInformationLoaded = True
                        win.frmCaseInformation_SelectionChanged(lCases)
                        win.frmCaseInformationLoaded = False
                    End If
                End If
            Next
            Me.TopMost = False
        End If

    End Sub


    Private Sub SelectCases(ByVal scases As IEnumerable(Of Integer))
        Dim row As Integer = 0
        ' When there is no CaseID column, doLoop is False, and the current selection is left
        ' unchanged. Comparing with True turns the nullable result of ?.Contains into a plain
        ' Boolean.
        SelectInList(scases, Me.fgList.Cols.Contains("CaseID"), Function(r) scases?.Contains(CIntFromObj(r("CaseID"))) = True)

    End Sub

    Private Sub SelectIndexes(ByVal indexes As IEnumerable(Of Integer))
        ' Selects rows by grid index, for example the indexes that SelectedIndexes recorded
        ' earlier.
        SelectInList(indexes, True, Function(r) indexes?.Contains(r.Index))
    End Sub

    ''' <summary>
    ''' Selects the matching rows and deselects all others, including row 0. _LoadingList is True
    ''' while rows change, so fgList_RowColChange returns early instead of saving and reloading
    ''' cases for each row. The cursor moves only when the first matching row was not already
    ''' selected. For list {3,5} with row 3 already selected, rows 3 and 5 end up selected and the
    ''' cursor stays where it was.
    ''' </summary>
    Private Sub SelectInList(ByVal list As IEnumerable(Of Integer), ByVal doLoop As Boolean, ByVal predicateLoop As Predicate(Of C1.Win.C1FlexGrid.Row))
        If list IsNot Nothing Then
            Dim first As Boolean = True
            _LoadingList = True
            If doLoop Then

                For Each r As C1.Win.C1FlexGrid.Row In Me.fgList.Rows
                    If r.Index > 0 AndAlso predicateLoop(r) Then
                        If Not r.Selected Then
                            If first Then
                                Me.fgList.Row = r.Index
                            End If
                            r.Selected = True
                        End If
                        first = False
                    Else
                        r.Selected = False
                    End If
                Next
            End If
            _LoadingList = False
        End If
    End Sub
    ''' <summary>
    ''' Dragging is tracked only when in-court windows are open.
    ''' </summary>
    Private Sub fgList_MouseDown(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs) Handles fgList.BeforeMouseDown
        If _inCourtWindows IsNot Nothing AndAlso _inCourtWindows.Count > 0 Then
            _draggin = True
        End If
    End Sub

    Private Sub fgList_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgList.MouseMove
        If _inCourtWindows IsNot Nothing AndAlso _inCourtWindows.Count > 0 Then
            If _draggin Then
                ' On every move during a drag, the selection saved at the last row change is put
                ' back.
                SelectIndexes(_mouseListIndexes)
            End If
        End If
    End Sub

    Private Sub fgList_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgList.MouseUp
        If _inCourtWindows IsNot Nothing AndAlso _inCourtWindows.Count > 0 Then
            ' A Shift selection is sent to the in-court windows when the button is released.
            If _shiftClick Then
                SelectInCourtCases()
            End If
            _draggin = False
        End If
    End Sub

    Private Sub fgList_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgList.KeyUp
        ' Releasing Shift ends the Shift-click state that fgList_MouseUp checks.
        If e.KeyCode = System.Windows.Forms.Keys.ShiftKey Then
            _shiftClick = False
        End If
    End Sub
End Class
