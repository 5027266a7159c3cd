' Handles the main form's sentencing work: applying a sentence template to the charges selected in
' the charges grid, editing sentencing notes from a touch keyboard, adding fees or fee groups, and
' assessing all fees across the case-fee collections selected in _ucCaseInfo. The fee handlers
' share one pattern: turn on the application-wide wait cursor, change and save each selected
' cCaseFees, then reassign ucCaseFees.CaseFees and call UpdateTab so the fees view shows the
' result. When the sender is the matching sentencing-tab button, they also reload the sentencing
' fees grid and its tab caption. The file also syncs grid selection to a given set of case IDs,
' loads the summary control on the UI thread, and builds the Print menu from report queries.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Drawing
Imports Microsoft.VisualBasic.ApplicationServices
Imports FENRIZA.Core
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Utilities
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.CSLib
Imports FENRIZA.Lib
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.GalsaLix
Imports FENRIZA.Constants

Imports CourtConstants

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Sentencing Methods "

    ''' <summary>
    ''' Lets the user pick one sentence template, then applies it to every selected charge row. With
    ''' filter True, the lookup receives the selected case's court type ID, or 0 when no case is
    ''' selected; otherwise the lookup is opened unfiltered. Only the first selected lookup item is
    ''' used.
    ''' </summary>
    Private Sub ApplyTemplate(ByVal filter As Boolean)
        Dim lCourtTypeID As Integer = 0
        Dim lStatuteID As Integer = 0
        Dim oCase As cCase = Me.GetSelectedCase
        Dim oCaseCharge As cCaseCharge = Me.GetSelectedCharge
        If Not oCaseCharge Is Nothing Then lStatuteID = oCaseCharge.CurrentPhaseStatuteID
        If Not oCase Is Nothing Then lCourtTypeID = oCase.CourtTypeID

        Dim oTemplate As cSentenceTemplate = Nothing
        If filter Then
            Using lookupForm As frmPopLookups = New frmPopLookups("Apply Template", "SentenceTemplates", False, lCourtTypeID, 0)
                If lookupForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    For Each oLookup As cLookup In lookupForm.SelectedItems
                        oTemplate = CourtGlobals.Globals.SentenceTemplates.GetByID(oLookup.ID)
                        Exit For
                    Next
                End If
            End Using
        Else
            Using lookupForm As frmPopLookups = New frmPopLookups("Apply Template", "SentenceTemplates", False)
                If lookupForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    For Each oLookup As cLookup In lookupForm.SelectedItems
                        oTemplate = CourtGlobals.Globals.SentenceTemplates.GetByID(oLookup.ID)
                        Exit For
                    Next
                End If
            End Using
        End If

        If oTemplate Is Nothing Then Return

        ' The overwrite choice is asked once and used for every selected charge.
        Dim bOverwrite As Boolean = MessageBox.Show("Overwrite all values?", "Overwrite", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
        Dim oRecCaseCharge As cCaseCharge = Nothing
        ' Rows whose DataSource is not a cCaseCharge are skipped, and each charge is saved right
        ' after the template is applied to it.
        For Each r As C1.Win.C1FlexGrid.Row In Me.ChargesGrid.Rows
            If r.Selected Then
                oRecCaseCharge = TryCast(r.DataSource, cCaseCharge)
                If Not oRecCaseCharge Is Nothing Then
                    oRecCaseCharge.ApplyTemplate(oTemplate, bOverwrite, False)
                    oRecCaseCharge.Save()
                End If
            End If
        Next

        ' The court result is refreshed only when the template carries a non-blank court action.
        If oTemplate.CourtActionTaken.Trim <> String.Empty Then
            Me.UpdateCourtResult()
        End If

        PopulateState(True)
    End Sub
    Private Sub ApplySentencing()

    End Sub

    ''' <summary>
    ''' The touch keyboard handlers edit txtNotes directly. Keys and Enter are always appended at
    ''' the end of the text, whatever the caret position.
    ''' </summary>
    Private Sub Keyboard1_ClearAll(ByVal sender As Object, ByVal e As EventArgs)
        If (MessageBox.Show("Clear All Sentencing Notes?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then
            Me.txtNotes.Text = ""
        End If
    End Sub

    Private Sub Keyboard1_EnterClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.txtNotes.Text = (Me.txtNotes.Text + ControlChars.CrLf)
    End Sub

    Private Sub Keyboard1_KeyPressed(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Me.txtNotes.Text = (Me.txtNotes.Text + e.KeyChar)
    End Sub

    Private Sub Keyboard1_SelectAll(ByVal sender As Object, ByVal e As EventArgs)
        Me.txtNotes.Focus()
        Me.txtNotes.SelectAll()
    End Sub

    ''' <summary>
    ''' Serves both the fees tab button and the sentencing tab button. Nothing happens unless
    ''' GetSelectedCaseFees returns a collection, and the dialog must return OK with at least one
    ''' item selected.
    ''' </summary>
    Private Sub cmdAddFeeGroup_Click(sender As Object, e As EventArgs) Handles cmdAddFeeGroup.Click, btnSentencingAddFeeGroup.Click

        Dim nCourtTypeID As Integer = 0
        Dim oCase As cCase = Me.GetSelectedCase
        If oCase IsNot Nothing Then
            nCourtTypeID = oCase.CourtTypeID
        End If


        Dim oCasefees As cCaseFees = GetSelectedCaseFees()
        If oCasefees Is Nothing Then Exit Sub

        Try
            Using lookupForm As frmPopLookups = New frmPopLookups("Add Fee Group", nCourtTypeID, False)
                AddHandler lookupForm.Shown, AddressOf HandleFormShown
                If lookupForm.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso lookupForm.SelectedItems.Count > 0 Then
                    ' Delete Fees that are not assessed or paid for the charge
                    If Me.ucCaseFees.CaseFees.Count > 0 Then
                        Dim question As String = "This case already contains fees.  Do you want to delete the existing fees?"
                        If (MessageBox.Show(question, "Delete Existing Fees", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then
                            Try
                                Application.UseWaitCursor = True
                                Application.DoEvents()
                                Dim oFee As cCaseFee = Nothing
                                For Each fs As cCaseFees In _ucCaseInfo.SelectedCaseFees
                                    ' Walks from the last index down, so the remaining indexes
                                    ' stay valid if a deletion takes the fee out of the
                                    ' collection.
                                    For i As Integer = fs.Count - 1 To 0 Step -1
                                        oFee = fs.Items(i)
                                        If Not oFee.Assessed AndAlso Decimal.Compare(oFee.AmountPaid, 0) = 0 Then
                                            oFee.Delete(True)
                                        End If
                                    Next
                                Next
                            Finally
                                Application.UseWaitCursor = False
                                Application.DoEvents()
                            End Try
                            ' Any fee still listed after the pass was assessed or paid, so the
                            ' user is told that not everything was removed.
                            If Me.ucCaseFees.CaseFees.Count > 0 Then
                                MessageBox.Show("Fees that were assessed or paid could not be deleted.", "Not All Fees Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If
                    Try
                        Application.UseWaitCursor = True
                        Application.DoEvents()
                        ' Only the first selected fee group is used. Each of its fees is added to
                        ' every selected case-fee collection. For example, two selected cases and
                        ' a group of three fees add six fees, and each collection is saved once.
                        Dim nFeeGroupID As Integer = lookupForm.SelectedItems(0).ID
                        Dim feeGroup As cFeeGroup = CourtGlobals.Globals.FeeGroups.GetByFeeGroupID(nFeeGroupID)
                        For Each fs As cCaseFees In _ucCaseInfo.SelectedCaseFees
                            For Each fee As cFee In feeGroup.Fees
                                fs.AddCaseFee(fee.ID, Nothing)
                            Next
                            fs.Save()
                        Next
                        ' Reassigning the collection makes the fees view reload with the newly
                        ' added fees.
                        Me.ucCaseFees.CaseFees = oCasefees
                    Finally
                        Application.UseWaitCursor = False
                        Application.DoEvents()
                    End Try
                End If
            End Using
        Finally
            Application.UseWaitCursor = False
            Me.ucCaseFees.UpdateTab()

            If (CheckSenderForSentencingControl(sender, Me.btnSentencingAddFeeGroup)) Then
                LoadSentencingCaseFeesGrid()
                UpdateTabSentencingText(utcSentencing.Tabs("COSTS AND FINES"))

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Calls from a background thread are re-dispatched through the stored delegate by Invoke, and
    ''' this call returns at once. The summary control is only touched on the UI thread.
    ''' </summary>
    Private Sub LoadSummaryForCharges()

        If (Me.InvokeRequired) Then
            Me.Invoke(_delLoadSummaryForChargesAsync)
            Return
        End If

        ' Event ID 0 stands for no selected docket event. It is passed to the summary on every
        ' path, including when the summary is cleared.
        Dim lEventId As Integer = If(Not (CourtDocketManager.SelectedEvent Is Nothing), CourtDocketManager.SelectedEvent.ID, 0)

        If Not _ucCaseInfo Is Nothing Then
            Dim oSelectedCase As cCase = _ucCaseInfo.GetSelectedCase()
            Dim oCasesToLoad As List(Of cCase) = Nothing
            If Not oSelectedCase Is Nothing Then
                ' Picks the docket manager's own cCase objects whose ID matches the selected case,
                ' so the summary works from the docket's loaded list.
                oCasesToLoad = (From oCse In Me.CourtDocketManager.Cases Where oCse.ID = oSelectedCase.ID).ToList
            End If

            If (Not oCasesToLoad Is Nothing AndAlso oCasesToLoad.Count > 0) Then
                _ucSummary.Cases = oCasesToLoad
                _ucSummary.SelectedEventID = lEventId
                ' The defendant shown is the first defendant of the first matching case.
                _ucSummary.DefendantID = oCasesToLoad(0).FirstDefendantID
            Else
                _ucSummary.ClearData()
                _ucSummary.SelectedEventID = lEventId
            End If
        Else
            _ucSummary.ClearData()
            _ucSummary.SelectedEventID = lEventId
        End If

    End Sub

    ''' <summary>
    ''' Makes the case-info grid selection match the given case IDs, then raises one
    ''' SelectedChargesChanged for the whole change. An empty ID set does nothing, and the method
    ''' also returns early when the grid is missing or disposed.
    ''' </summary>
    Public Sub frmCaseInformation_SelectionChanged(ByVal caseIDs As IEnumerable(Of Integer))
        Try

            If caseIDs.Count > 0 Then
                If _ucCaseInfo Is Nothing OrElse _ucCaseInfo.fgCaseInfo Is Nothing OrElse _ucCaseInfo.fgCaseInfo.IsDisposed OrElse _ucCaseInfo.fgCaseInfo.Rows Is Nothing Then
                    Return
                End If

                Dim oChargeCurr As cCaseCharge = Nothing
                Dim bFirstRow As Boolean = True
                Dim nCaseID As Integer
                ' The flag stays raised while rows are toggled. If anything throws, the catch
                ' lowers it and still sends the notification, so the flag is never left set.
                _selectionChanging = True

                For Each row As C1.Win.C1FlexGrid.Row In _ucCaseInfo.fgCaseInfo.Rows
                    ' Row 0 is the grid's header row.
                    If row.Index > 0 Then

                        oChargeCurr = Nothing
                        nCaseID = 0
                        ' The case ID comes from the charge stored in the row's UserData, or else
                        ' from a "CaseID" column if the grid has one. Rows with neither keep 0 and
                        ' are deselected.
                        If Not row.UserData Is Nothing Then oChargeCurr = TryCast(row.UserData, cCaseCharge)
                        If Not oChargeCurr Is Nothing Then
                            nCaseID = oChargeCurr.CaseID
                        ElseIf _ucCaseInfo.fgCaseInfo.Cols.Contains("CaseID") Then
                            nCaseID = Convert.ToInt32(row("CaseID"))
                        End If

                        If nCaseID > 0 AndAlso caseIDs.Contains(nCaseID) Then
                            If Not row.Selected Then
                                ' The grid cursor moves only to the first matching row, and only
                                ' if that row was not already selected. For example, with IDs {5}
                                ' and rows holding cases 3, 5 and 5, row 1 is deselected, row 2
                                ' becomes current and selected, and row 3 is only selected.
                                If bFirstRow Then
                                    _ucCaseInfo.fgCaseInfo.Row = row.Index
                                End If
                                row.Selected = True
                            End If

                            bFirstRow = False
                        Else
                            ' Hide and unhide the fees panel on cases with no charges does not 
                            'populated the factype.  Need this method to unselect the charges when it is being loaded
                            'so that the chargetype does not show in the titlebar.

                            row.Selected = False
                        End If
                    End If
                Next
                _selectionChanging = False

                SelectedChargesChanged(_ucCaseInfo, Nothing)
            End If

        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.ToString())
            If _selectionChanging Then
                _selectionChanging = False
                SelectedChargesChanged(_ucCaseInfo, Nothing)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Attached to the lookup dialogs' Shown event so the application-wide wait cursor is off while
    ''' the user picks items.
    ''' </summary>
    Private Sub HandleFormShown(sender As Object, e As EventArgs)
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Like the fee-group handler, this serves both the fees tab and sentencing tab buttons. Every
    ''' selected lookup item is added to every selected case-fee collection and marked assessed
    ''' right away.
    ''' </summary>
    Private Sub cmdAddFee_Click(sender As Object, e As EventArgs) Handles cmdAddFee.Click, btnSentencingAddFee.Click

        Dim nCourtTypeID As Integer = 0
        Dim oCase As cCase = Me.GetSelectedCase
        If oCase IsNot Nothing Then
            nCourtTypeID = oCase.CourtTypeID
        End If

        Dim oCaseFees As cCaseFees = Me.GetSelectedCaseFees
        If oCaseFees Is Nothing Then Exit Sub

        Dim fee As cCaseFee = Nothing

        Try
            Using lookupForm As frmPopLookups = New frmPopLookups("Add Fee", nCourtTypeID, True)
                AddHandler lookupForm.Shown, AddressOf HandleFormShown

                If lookupForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    Try
                        Application.UseWaitCursor = True
                        Application.DoEvents()

                        If lookupForm.SelectedItems.Count > 0 Then
                            For Each fs As cCaseFees In Me._ucCaseInfo.SelectedCaseFees

                                For Each lookup As cLookup In lookupForm.SelectedItems
                                    fee = fs.AddCaseFee(lookup.ID, Nothing)
                                    fee.Assessed = True
                                    ' When the sentencing button raised the event, each new fee is
                                    ' also linked to the sentencing control's first charge.
                                    CheckToLinkCaseFeeToCaseCharge(sender, Me.btnSentencingAddFee, fee)
                                Next

                                fs.Save()
                            Next
                            ' SelectLast is set only for the duration of the reassignment, so the
                            ' reload is the only one that uses it.
                            Me.ucCaseFees.SelectLast = True
                            Me.ucCaseFees.CaseFees = oCaseFees
                            Me.ucCaseFees.SelectLast = False
                        End If

                    Finally
                        Application.UseWaitCursor = False
                        Application.DoEvents()
                    End Try
                End If
            End Using
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.ucCaseFees.UpdateTab()

            If (CheckSenderForSentencingControl(sender, Me.btnSentencingAddFee)) Then
                LoadSentencingCaseFeesGrid()
                UpdateTabSentencingText(utcSentencing.Tabs("COSTS AND FINES"))
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Sets the fee's CaseChargeID to the first charge of the sentence status control. When the
    ''' sender is not compareControl, or that control has no charges, the fee is left unlinked.
    ''' </summary>
    Private Sub CheckToLinkCaseFeeToCaseCharge(ByVal sender As Object, compareControl As Object, pCaseFee As cCaseFee)

        If (CheckSenderForSentencingControl(sender, compareControl)) Then

            If (SentenceStatusControl().CaseCharges IsNot Nothing AndAlso SentenceStatusControl().CaseCharges.Count > 0) Then

                pCaseFee.CaseChargeID = SentenceStatusControl().CaseCharges(0).CaseChargeID

            End If

        End If
    End Sub

    ''' <summary>
    ''' Compares by reference identity, so only the exact control instance counts as a match.
    ''' </summary>
    Private Function CheckSenderForSentencingControl(ByVal sender As Object, compareControl As Object) As Boolean

        If ((sender Is compareControl) = True) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Marks every fee in every selected case-fee collection as assessed and saves each collection
    ''' once. The handler does nothing unless GetSelectedCaseFees returns a collection.
    ''' </summary>
    Private Sub cmdAssessAllFees_Click(sender As Object, e As EventArgs) Handles cmdAssessAllFees.Click, btnSentencingAssessAllFees.Click
        Try
            Application.UseWaitCursor = True
            Application.DoEvents()
            Dim oCaseFees As cCaseFees = GetSelectedCaseFees()
            If oCaseFees IsNot Nothing Then
                For Each fees As cCaseFees In Me._ucCaseInfo.SelectedCaseFees
                    For Each fee As cCaseFee In fees
                        fee.Assessed = True
                    Next
                    fees.Save()
                Next
            End If
            Me.ucCaseFees.CaseFees = oCaseFees
        Finally
            Application.UseWaitCursor = False
            Application.DoEvents()
            Me.ucCaseFees.UpdateTab()
            If (CheckSenderForSentencingControl(sender, Me.btnSentencingAssessAllFees)) Then
                LoadSentencingCaseFeesGrid()
                UpdateTabSentencingText(utcSentencing.Tabs("COSTS AND FINES"))
            End If
        End Try
    End Sub

#End Region
#Region " Private CaseListByCaseQueries "


    ''' <summary>
    ''' Sets whether the case-list toolbar button is visible. It stays hidden with no selected case
    ''' or no case-list queries. It is shown when any query has no court-type restriction. Otherwise
    ''' it is shown only if the case's court type has court-type queries and some query includes
    ''' that court type's ID.
    ''' </summary>
    Private Sub CheckToShowCaseListTools()
        Dim bShow As Boolean = False
        Dim oCase As cCase = Me.GetSelectedCase
        If Not oCase Is Nothing Then
            If CaseListByCaseQueries Is Nothing OrElse CaseListByCaseQueries.Count = 0 Then
                bShow = False
            Else
                If (From x As cQuery In CaseListByCaseQueries Where x.CourtTypeQueries Is Nothing OrElse x.CourtTypeQueries.Count = 0).Any Then
                    'Not configured - bShow = True
                    bShow = True
                Else
                    Dim oCourtType As cCourtType = Nothing
                    ' Off the UI thread the in-memory court type is read instead of the CourtType
                    ' property.
                    If Me.InvokeRequired Then
                        oCourtType = oCase.MemoryCourtType
                    Else
                        oCourtType = oCase.CourtType
                    End If

                    If Not oCourtType Is Nothing AndAlso Not oCourtType.CourtTypeQueries Is Nothing AndAlso oCourtType.CourtTypeQueries.Count > 0 Then
                        'Has court types identified bShow = Yes if this case is in one of the court types
                        bShow = (From x As cQuery In CaseListByCaseQueries Where x.HasCourtType(oCourtType.ID)).Any
                    End If
                End If
            End If
        End If

        utmMain.Tools("btnCaseList").SharedProps.Visible = bShow
    End Sub

    ''' <summary>
    ''' Fills the Print popup, or the given popupMenu, with one category submenu per query group and
    ''' one button per permitted query. It returns at once when the manager has no "Print" tool or
    ''' that tool is not a popup menu.
    ''' </summary>
    Public Sub PopulateFormsOnToolbar(ByRef toolBarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager, ByVal parentControlName As String, ByVal popupMenu As PopupMenuTool, ByVal courtTypeID As Integer, ByVal queries As List(Of cQuery))
        If (toolBarManager.Tools.IndexOf("Print") < 0) Then Return
        If Not TypeOf toolBarManager.Tools("Print") Is PopupMenuTool Then Return
        Dim printMenu As PopupMenuTool
        If popupMenu Is Nothing Then
            If toolBarManager.Tools.IndexOf("Print") >= 0 Then
                printMenu = toolBarManager.Tools("Print")
            Else
                Return
            End If
        Else
            printMenu = popupMenu
        End If
        Dim toolPopupCategory As PopupMenuTool = Nothing
        Dim useQuery As Boolean = True
        Dim toolButton As ButtonTool = Nothing
        For Each q As cQuery In queries
            If q.QueryGroup.ToString.Trim = String.Empty Then
                Continue For
            End If
            ' Each category is registered with the toolbar manager once and added to the print
            ' menu once. Later queries in the same group skip this step.
            If printMenu.Tools.IndexOf("ReportCategory_" & q.QueryGroup) >= 0 Then Continue For
            toolPopupCategory = New PopupMenuTool("ReportCategory_" & q.QueryGroup)
            toolPopupCategory.SharedProps.Caption = q.QueryGroup
            If Not toolBarManager.Tools.Exists(toolPopupCategory.Key) Then
                toolBarManager.Tools.Add(toolPopupCategory)
            End If
            If printMenu.Tools.Exists("ReportCategory_" & q.QueryGroup) Then Continue For
            printMenu.Tools.AddTool("ReportCategory_" & q.QueryGroup)
        Next

        For Each q As cQuery In queries
            If q.Description.ToString.Trim = String.Empty Then
                Continue For
            End If
            '**** All of the queries we pass here only have on_client = true
            useQuery = True
            ' A query is withheld only when the current user has a right with that lowercased name
            ' and CanAccess is False. A right missing from the user's list does not block the
            ' query.
            If Not q.AccessRightName Is Nothing Then
                If q.GlobalClass.Database.CurrentUser.Rights.Exists(q.AccessRightName.ToLower) Then
                    If q.GlobalClass.Database.CurrentUser.Rights(q.AccessRightName.ToLower).CanAccess = False Then
                        useQuery = False
                    End If
                End If
            End If

            ' The court-type filter applies only when a court type is given and the query's
            ' registered entry lists court types. In that case the query must list this court type
            ' to be shown.
            If courtTypeID > 0 Then
                If q.GlobalClass.Queries.Item(q.ID).CourtTypeQueries.Count > 0 Then
                    'Has court types identified 
                    If q.GlobalClass.Queries.Item(q.ID).CourtTypeQueries.GetByCourtTypeID(courtTypeID) Is Nothing Then
                        useQuery = False
                    End If
                End If
            End If

            If useQuery Then
                ' Queries with a blank group go straight onto the print menu rather than into a
                ' category.
                If q.QueryGroup.Trim = String.Empty Then
                    toolPopupCategory = Nothing
                Else
                    toolPopupCategory = CType(printMenu.Tools("ReportCategory_" & q.QueryGroup), PopupMenuTool)
                End If
                ' The key combines QueryKey and QueryID. For example, QueryKey "Docket" with
                ' QueryID 7 gives "Report_Docket_7", and the query ID is also kept in Tag.
                toolButton = New ButtonTool("Report_" + q.QueryKey + "_" + q.QueryID.ToString)
                With toolButton
                    .SharedProps.Caption = q.Description
                    .Tag = q.QueryID.ToString
                    .SharedProps.DisplayStyle = ToolDisplayStyle.TextOnlyAlways
                    .SharedProps.Category = "Report"
                    Dim ss As String = q.LongDescription.Trim()
                    If (ss.Length > 0) Then
                        .SharedProps.DescriptionOnMenu = " - " & ss
                    End If
                End With
                If Not toolBarManager.Tools.Exists(toolButton.Key) Then
                    toolBarManager.Tools.Add(toolButton)
                End If
                If toolPopupCategory Is Nothing Then
                    printMenu.Tools.AddTool(toolButton.Key)
                Else
                    If Not toolPopupCategory.Tools.Exists(toolButton.Key) Then
                        toolPopupCategory.Tools.AddTool(toolButton.Key)
                    End If
                End If
            End If
        Next

        ' Hides any category popup left empty, such as one whose every query was filtered out by
        ' rights or court type.
        Dim ie As ToolEnumerator = printMenu.Tools.GetEnumerator()
        While ie.MoveNext()
            Dim t As ToolBase = ie.Current
            If TypeOf t Is PopupMenuTool Then
                If CType(t, PopupMenuTool).Tools.Count = 0 Then
                    CType(t, PopupMenuTool).SharedProps.Visible = False
                End If
            End If

        End While
        ' Clear empties the caller's list too, because the list object is shared. Setting the
        ' parameter to Nothing only affects this method's copy of the reference.
        queries.Clear()
        queries = Nothing
    End Sub

#End Region

#Region "UI Properties - InitializeComponent Controls"

#End Region

End Class
