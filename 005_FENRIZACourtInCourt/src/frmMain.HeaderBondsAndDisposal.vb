' Keeps the main court form's caption, sentencing tabs and bond buttons in step with the selected
' cases and charges, and tears the form down when it closes. A row change in ChargesGrid drives
' the work: it refreshes the shared selection, sets which bond buttons are visible, and sets the
' template buttons. The bond buttons open a ucCaseBond control inside a modal frmTouch window; on
' OK the bond is saved and the grid is repainted. When the form closes, the selected cases are
' saved and sentencing is applied before the child controls are disposed. DisposeMyStuff unhooks
' event handlers first, then releases each child control and field and sets it to Nothing.
#Region " Imports "

Imports FENRIZA.Court
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.DataLayer
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Court.CourtControls.Touch.LookPanelPage
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtControls.uclook_Provisions_New
Imports FENRIZA.Court.CourtControls.uclook_SpecialProvisions_New
Imports FENRIZA.Court.CourtControls.uclook_PreviewDocket_New
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Common
Imports CourtGlobals

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Controls "
#End Region

#Region " Fields "

#End Region

#Region " Properties "

#End Region

#Region " Methods "

    ''' <summary>
    ''' Shows or hides each sentencing tab by its key, using the matching Globals.Settings flag. A
    ''' tab's key must match the key used in utcSentencing exactly. frmMain_Load calls this after
    ''' the first selection refresh.
    ''' </summary>
    Private Sub RedoSentencingTabVisiblity()
        Me.utcSentencing.Tabs("Probation").Visible = Globals.Settings.ICTABProbation
        Me.utcSentencing.Tabs("Confinement (Max)").Visible = Globals.Settings.ICTABConfineMax
        Me.utcSentencing.Tabs("Confinement (Min)").Visible = Globals.Settings.ICTABConfineMin
        Me.utcSentencing.Tabs("Suspended").Visible = Globals.Settings.ICTABSuspended
        Me.utcSentencing.Tabs("Credit Time Served").Visible = Globals.Settings.ICTABCredit
        Me.utcSentencing.Tabs("Drug Term").Visible = Globals.Settings.ICTABDrug
        Me.utcSentencing.Tabs("Community Control").Visible = Globals.Settings.ICTABCommunity
        Me.utcSentencing.Tabs("DL Suspension").Visible = Globals.Settings.ICTABDLSus
        Me.utcSentencing.Tabs("DL Restriction").Visible = Globals.Settings.ICTABDLRes
        Me.utcSentencing.Tabs("Community Service").Visible = Globals.Settings.ICTABCommService
        Me.utcSentencing.Tabs("Provisions").Visible = Globals.Settings.ICTABProvNotes
    End Sub

    Private Property _casesforHeaderUpdate As List(Of cCase)

    ''' <summary>
    ''' Builds the caption as the event date plus " - ", then the case part. One case numbered CR123
    ''' with defendant DOE gives the date part, then "CR123 - ", then " - DOE". Two or more cases
    ''' give the date part, then "Multi", then " - " and the first case's defendant. With no
    ''' selected cases, the caption is only the date part.
    ''' </summary>
    Private Sub UpdateHeader()
        Dim casesforHeaderUpdate As IEnumerable(Of cCase) = Nothing

        '' do this off of whats on the screen

        Dim datestr = String.Empty
        Dim eventDate As Date
        ' The selected docket event's start time is used when there is one. Otherwise the
        ' database's current time is used, so the date does not depend on the local clock.
        If _courtDocketManager IsNot Nothing AndAlso _courtDocketManager.SelectedEvent IsNot Nothing Then
            eventDate = _courtDocketManager.SelectedEvent.StartDateTime
        Else
            eventDate = Globals.Database.GetCurrentDateTime
        End If
        datestr = $"{eventDate.ToShortDateString()} - "


        casesforHeaderUpdate = _ucCaseInfo.SelectedCases()

        Dim uchet As Integer = casesforHeaderUpdate.Count
        Dim casenbr = String.Empty
        If uchet > 0 Then
            ' If any selected case's trimmed, upper-cased Name equals "STATE OF OHIO", the
            ' defendant part is left out completely.
            Dim defName = If(casesforHeaderUpdate.Any(Function(c) c.Name.Trim.ToUpper = "STATE OF OHIO"),
                             String.Empty,
                             (" - " & casesforHeaderUpdate.First.FirstDefendantName))
            casenbr = If(uchet > 1, "Multi", (CType(casesforHeaderUpdate.First, cBaseCase).CaseNumber & " - ")) & defName
        End If

        'type is the type of page, so they will prefix 

        casenbr = datestr & casenbr
        Dim paramss() As Object = {casenbr}
        ' When called from a thread other than the UI thread, the caption is passed as the only
        ' element of the argument array to _delUpdateHeader on the UI thread. Me.Text is set
        ' directly only on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(_delUpdateHeader, paramss)
        Else
            Me.Text = casenbr
        End If

    End Sub

    ''' <summary>
    ''' Its single String parameter matches the one-element array that UpdateHeader builds for the
    ''' cross-thread call.
    ''' </summary>
    Private Sub UpdateHeaderText(text As String)
        Me.Text = text
    End Sub

    ''' <summary>
    ''' Selection work runs only when the current row is a data row, meaning it is at or below the
    ''' fixed header rows and inside the row count. ShowHideTemplateButtons runs on every row/column
    ''' change, including header clicks.
    ''' </summary>
    Private Sub ChargesGrid_RowColChange(sender As Object, e As System.EventArgs) Handles ChargesGrid.RowColChange

        If ChargesGrid.Row >= ChargesGrid.Rows.Fixed AndAlso ChargesGrid.Row < ChargesGrid.Rows.Count Then
            DoSelectionChanged(False)
            Call ChargeSelectionChange()
        End If

        Call ShowHideTemplateButtons()

    End Sub

    ''' <summary>
    ''' Both bond buttons are hidden first, so any selection other than exactly one charge leaves
    ''' them hidden. Add is shown for a single charge. Edit is shown only when that charge already
    ''' has a CaseBond.
    ''' </summary>
    Private Sub ChargeSelectionChange()
        btnEditBond.Visible = False
        btnAddBond.Visible = False
        ' We only want to show the Add/Edit bond button if there is only one charge selected because it is a lot of work to manage if you have a case with multiple defendants and there are multiple charges that are selected.  To lot of logic to manage.
        Dim selectedCharges As List(Of cCaseCharge) = GetSelectedCharges()
        If selectedCharges.Count = 1 Then
            Dim selectedCharge As cCaseCharge = selectedCharges.FirstOrDefault()
            btnAddBond.Visible = True
            If selectedCharge.CaseBond IsNot Nothing Then
                btnEditBond.Visible = True
            End If
        End If
    End Sub

    Private Sub btnAddBond_Click(sender As System.Object, e As System.EventArgs) Handles btnAddBond.Click
        ' Reads the charges from the charge selection. These can differ from the list
        ' GetSelectedCharges returns, which ChargeSelectionChange uses to decide whether this
        ' button is visible.
        Dim SelectedCharges As IEnumerable(Of cCaseCharge) = GetSelectedChargesFromChargeSelection.ToList()
        ' We only want to deal with one charge and one defendant for first time adding.  Even though we can handle multiple defendants for the same bond but we don't want to go there.
        If SelectedCharges.Count = 1 Then
            Dim Charge As cCaseCharge = SelectedCharges.FirstOrDefault()
            ' Every loaded case of the same defendant as the charge's parent case.
            ' The bond dialog is given all of them, so Charge.ParentCase must be set.
            Dim defendantCases As List(Of cCase) = _caseList.Where(Function(c) c.DefendantID = Charge.ParentCase.DefendantID).ToList()
            ' The nested Using blocks dispose both the bond control and its touch window, whether
            ' the dialog ends with OK or Cancel.
            Using bond As New ucCaseBond(Charge, defendantCases)
                Using touch As New frmTouch(bond, False)
                    touch.Text = "Case Bond"
                    touch.Size = New Size(850, 800)
                    If touch.ShowDialog() = DialogResult.OK Then
                        ' Sets all the action bonds to have the same case bond collection object.  This will allow us to not have to correct state changes.  Then save.
                        SetRelatedCaseBondParentCollection(bond.CaseBond, defendantCases)
                        bond.Save()
                        ' Invalidate marks the grid for repainting and Update paints it at once,
                        ' so the bond columns show the saved bond before control returns to the
                        ' user.
                        ChargesGrid.Invalidate()
                        ChargesGrid.Update()
                    End If
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Matches each related bond to a case by CaseNumber, and the first matching case wins. A
    ''' related bond whose case number is not in pRelatedCases keeps its current ParentCollection.
    ''' The loop runs over a ToList copy, so changing a bond's parent collection cannot alter the
    ''' sequence being looped over.
    ''' </summary>
    Private Sub SetRelatedCaseBondParentCollection(pCaseBond As cCaseBond, pRelatedCases As List(Of cCase))
        For Each relatedCaseBond As cRelatedCaseBond In pCaseBond.RelatedCaseBonds.ToList()
            Dim relatedCase As cCase = pRelatedCases.FirstOrDefault(Function(c) c.CaseNumber = relatedCaseBond.CaseNumber)
            If relatedCase IsNot Nothing Then
                relatedCaseBond.ParentCollection = relatedCase.RelatedCaseBonds
            End If
        Next
    End Sub

    Private Sub RefreshRelatedCaseBonds(pCaseBond As cCaseBond)
        ' This whole idea is odd to me. What I am trying to fix is the fact that the way things currently work, the FlexGrid events do not want to finish when calling the ShowDialog of user controls.  Until this is corrected, this is a way to get the UI to show proper.
        If pCaseBond IsNot Nothing AndAlso pCaseBond.RelatedCaseBonds.Count() > 0 Then
            ' Goes through every data row. A charge qualifies when its parent case's number
            ' appears among the bond's related bonds. Every CaseBond linked from that case's
            ' related bonds is then refreshed, so a case with several charge rows is refreshed
            ' once per row.
            For Each r As Row In ChargesGrid.Rows
                If r.Index >= ChargesGrid.Rows.Fixed AndAlso r.DataSource IsNot Nothing Then
                    Dim tempCharge As cCaseCharge = TryCast(r.DataSource, cCaseCharge)
                    If tempCharge IsNot Nothing AndAlso tempCharge.ParentCase IsNot Nothing AndAlso _
                                                        pCaseBond.RelatedCaseBonds.Any(Function(p) p.CaseNumber = tempCharge.ParentCase.CaseNumber) Then
                        For Each relatedCaseBond As cRelatedCaseBond In tempCharge.ParentCase.RelatedCaseBonds
                            If relatedCaseBond.CaseBond IsNot Nothing Then
                                relatedCaseBond.CaseBond.Refresh()
                            End If
                        Next
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub btnEditBond_Click(sender As System.Object, e As System.EventArgs) Handles btnEditBond.Click
        ' The selection rule is the same as for Add. Here, though, the charge must already have at
        ' least one bond.
        Dim SelectedCharges As IEnumerable(Of cCaseCharge) = GetSelectedChargesFromChargeSelection.ToList()
        ' We only want to deal with one charge and one defendant for first time adding.  Even though we can handle multiple defendants for the same bond but we don't want to go there.
        If SelectedCharges.Count = 1 Then
            Dim Charge As cCaseCharge = SelectedCharges.FirstOrDefault()
            Dim Bond As cCaseBond = Nothing
            Dim CaseBondControl As ucCaseBond = Nothing
            ' When the charge has more than one bond, the user picks one through SelectCaseBond.
            ' If that returns Nothing, no dialog opens and no handlers are attached.
            If Charge.CaseBonds.Count > 1 Then
                Bond = SelectCaseBond(Charge.CaseBonds)
            Else
                If Charge.CaseBond IsNot Nothing Then
                    Bond = Charge.CaseBond
                End If
            End If
            If Bond IsNot Nothing Then
                CaseBondControl = New ucCaseBond(Bond, Charge.ParentCase)
                ' The control's actions (post bond, pay estreature, release, motion, override,
                ' select release) are sent to this form's handlers only while the dialog is open.
                AddHandler CaseBondControl.ShowAddCaseEvent, AddressOf HandleShowAddPostBondEvent
                AddHandler CaseBondControl.PayEstreature, AddressOf HandlePayEstreatureEvent
                AddHandler CaseBondControl.ReleaseBond, AddressOf HandleReleaseBondEvent
                AddHandler CaseBondControl.MotionBondEvent, AddressOf HandleMotionBondEvent
                AddHandler CaseBondControl.Override, AddressOf HandleOverrideEvent
                AddHandler CaseBondControl.SelectRelease, AddressOf HandleSelectReleaseEvent

                Using CaseBondControl

                    Using touch As New frmTouch(CaseBondControl, True)
                        touch.Text = "Case Bond"
                        touch.Size = New Size(850, 800)
                        If touch.ShowDialog() = DialogResult.OK Then
                            CaseBondControl.Save()
                            ' After saving, the other charges' rows that share this bond through
                            ' related bonds are refreshed, so they show the new state.
                            RefreshRelatedCaseBonds(CaseBondControl.CaseBond)
                            ChargesGrid.Invalidate()
                            ChargesGrid.Update()
                        End If
                    End Using

                End Using
                ' Handlers are detached after the Using block has disposed the control. Removing
                ' them drops the control's references to this form's methods.
                RemoveHandler CaseBondControl.ShowAddCaseEvent, AddressOf HandleShowAddPostBondEvent
                RemoveHandler CaseBondControl.PayEstreature, AddressOf HandlePayEstreatureEvent
                RemoveHandler CaseBondControl.ReleaseBond, AddressOf HandleReleaseBondEvent
                RemoveHandler CaseBondControl.MotionBondEvent, AddressOf HandleMotionBondEvent
                RemoveHandler CaseBondControl.Override, AddressOf HandleOverrideEvent
                RemoveHandler CaseBondControl.SelectRelease, AddressOf HandleSelectReleaseEvent
            End If

        End If

    End Sub

    ''' <summary>
    ''' Acts only when exactly one charge is selected and that charge has a parent case. Otherwise
    ''' the click does nothing.
    ''' </summary>
    Private Sub btnCaseHistory_Click(sender As Object, e As System.EventArgs) Handles btnCaseHistory.Click
        Try
            Dim Charges As List(Of cCaseCharge) = GetSelectedCharges()

            ' We only handle one charge at a time for this.
            If Charges.Count = 1 Then

                Dim ChargeRow As cCaseCharge = Charges.FirstOrDefault()
                Dim Case_ As cCase = ChargeRow.ParentCase
                If Case_ IsNot Nothing Then

                    Try

                        ' The host (010) opens the case's history, as for the Case History menu.
                        RaiseEvent ShowCaseHistory(Me, EventArgs.Empty, Case_)


                    Catch ex As Exception
                        ' The inner wrap adds the case text to the message, and the outer Catch
                        ' wraps it again. A failure therefore carries both prefixes and leaves the
                        ' Click handler as an ApplicationException.
                        Throw New ApplicationException("Could not view case history from Case# " & Case_.ToString & ": " & ex.Message, ex)
                    End Try

                End If
            End If

        Catch ex As Exception
            Throw New ApplicationException("Could not view case history: " & ex.Message, ex)
        End Try
    End Sub

    Private Sub ShowHideTemplateButtons()
        ' The template button is shown whenever any sentence templates are loaded, whatever the
        ' selection.
        btnApplyCourtTypeTemplate.Visible = Globals.SentenceTemplates.Count() > 0

        Dim tempCharge As cCaseCharge
        tempCharge = GetSelectedCharge()
        btnRecommendation.Visible = False
        If tempCharge IsNot Nothing Then
            If tempCharge.ParentCase IsNot Nothing AndAlso tempCharge.ParentCase.CourtTypePresentation IsNot Nothing Then
                ' The recommendation button needs both things: the case's court type presentation
                ' enables prosecutor recommendations, and the charge has at least one Active
                ' recommendation. Any missing link in the chain leaves it hidden.
                If tempCharge.ParentCase.CourtTypePresentation.ProsecutorRecommendation = True AndAlso tempCharge.CaseChargeRecommendations.Where(Function(x) x.Active).FirstOrDefault() IsNot Nothing Then
                    btnRecommendation.Visible = True
                End If
            End If
        End If

    End Sub

    Private Sub ProsecutorPhase_ChargeAdded() Handles _ucProsecutorPhase.ChargeAdded
        ' Rebuilds the charge list from the cases currently selected in _ucCaseInfo, so the new
        ' charge appears in ChargesGrid.
        PopulateChargesList(_ucCaseInfo.SelectedCases, False)
    End Sub

    ''' <summary>
    ''' The sender is expected to be the changed charge. Codes are compared after trimming and
    ''' upper-casing both sides, so "dsm " matches "DSM". A blank code, or a code not found in
    ''' Globals.ProsecutorFinalActions, leaves sentencing enabled. A sender that is not a charge
    ''' only sets ForceReloadSentencing, so sentencing is reloaded later.
    ''' </summary>
    Private Sub _ucProsecutorPhase_ProsecutorFinalActionChanged(sender As Object, e As EventArgs) Handles _ucProsecutorPhase.ProsecutorFinalActionChanged
        Dim charge As cCaseCharge, finalAciton As cProsecutorFinalAction

        charge = TryCast(sender, cCaseCharge)

        If charge IsNot Nothing Then
            If charge.ProsecutorFinalAction.Trim.Length > 0 Then

                finalAciton = Globals.ProsecutorFinalActions.Where(Function(paction) paction.ProsecuterFinalActionCode.Trim.ToUpper = charge.ProsecutorFinalAction.Trim.ToUpper).FirstOrDefault

                If finalAciton IsNot Nothing Then
                    EnableDisableSentencing(finalAciton.AllowCourtPhase) 'If finalAction is one that allows the charge to be disposed,

                Else
                    ' can't find it gave us what we entered what do we do
                    EnableDisableSentencing(True)
                End If

            Else

                EnableDisableSentencing(True)
            End If
        Else
            ForceReloadSentencing = True
        End If
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Runs before _ucCaseInfo is disposed further down, because the selected cases are read
        ' from it. A case that is recording is finalized before it is saved.
        For Each CaseItem As cCase In _ucCaseInfo.SelectedCases
            If CaseItem.IsRecording Then CaseItem.FinalizeRecording()
            CaseItem.Save()
        Next

        ' Sentencing is applied after the cases are saved and before the bindings and controls are
        ' taken down.
        ApplySentencing()

        If _ucCaseInfo IsNot Nothing Then
            _ucCaseInfo.Dispose()

        End If

        _caseList = Nothing
        If _ucCaseFees IsNot Nothing Then _ucCaseFees.Dispose()

        _courtDocketManager = Nothing 'shouldnt be saving anything in manager anyway so just drop it 
        ClearBindings()
        DeconstructBindingConverters()

        ' Passes the grid's current data source, so the charge handlers are detached from those
        ' same charge objects.
        If ChargesGrid IsNot Nothing Then RemoveChargeHandlers(ChargesGrid.DataSource)

        If _ucDockets IsNot Nothing Then _ucDockets.ClearFlowLayoutPanel()

    End Sub

    Private Sub frmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only F3 is forwarded, to the case info control when it exists.
        If e.KeyData = Keys.F3 Then
            If _ucCaseInfo IsNot Nothing Then _ucCaseInfo.F3Pressed(e)
        End If
    End Sub


    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' _preLoad stays True while the first selection refresh and tab setup run. The Finally
            ' block clears it even if either step throws.
            _preLoad = True

            Me.MaximizeBox = True

            ' The Apply Sentencing menu tool starts hidden.
            Me.utmMain.Tools(MenuApplySentencing.Key).SharedProps.Visible = False


            Me.SelectedChargesChanged(sender, e)
            RedoSentencingTabVisiblity()
        Finally
            _preLoad = False
        End Try
    End Sub

    ''' <summary>
    ''' RemoveHandlers must run first. It needs _ucCaseInfo, _ucEvents, _ucProcessActions and
    ''' pnlForms still alive; after the disposals below have set those fields to Nothing, its null
    ''' checks would skip the detach. _courtDocketManager is released last.
    ''' </summary>
    Private Sub DisposeMyStuff()
        RemoveHandlers()
        Dispose_ucCasecharges()
        Dipsose_ucSummary()
        Dispose_caseList()
        Dispose_ucDockets()
        Dispose_ucMotions()
        Dispose_ucCompliances()
        Dispose_ucCaseFees()
        Dispose_ucProsecutorPhase()
        Dispose_ucProcessActions()
        Dispose_ucCourtAppearance()
        Dispose_copyCharge()
        Dispose_previousCase()
        Dispose_updateSentencingTab()
        Dispose_QuerySaveHeaders()
        Dispose_LastTab_QuickLinks()
        Dispose_LastTab_Sentencing()
        Dipose_currentICPButtons()
        Dispose_ucEvents()
        Dispose_courtDocketManager()
    End Sub

    Private Sub RemoveHandlers()
        If _ucCaseInfo IsNot Nothing AndAlso _ucEvents IsNot Nothing Then
            RemoveHandler _ucCaseInfo.SelectedChargesChanged, AddressOf _ucEvents.HandleCaseSelectionChanged
        End If
        If _ucCaseInfo IsNot Nothing AndAlso _ucProcessActions IsNot Nothing Then
            RemoveHandler _ucCaseInfo.SelectedChargesChanged, AddressOf _ucProcessActions.HandleCaseSelectionChanged
        End If

        If pnlForms IsNot Nothing Then
            ' The Done handler is detached only when the first control in pnlForms is a
            ' LookPanelPage. Pages in any other position are not unhooked.
            If pnlForms.Controls.Count > 0 AndAlso TypeOf (Me.pnlForms.Controls(0)) Is LookPanelPage Then
                Dim ctl As LookPanelPage = TryCast(Me.pnlForms.Controls(0), LookPanelPage)
                If ctl IsNot Nothing Then
                    RemoveHandler ctl.Done, AddressOf HandleDoneClicked
                End If
                ctl = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Dispose_ helper follows the same steps: detach this form's handlers, dispose the
    ''' control, then set the field to Nothing. The null check makes a second call do nothing.
    ''' </summary>
    Private Sub Dispose_ucEvents()
        If _ucEvents IsNot Nothing Then
            RemoveHandler _ucEvents.ShowAddCaseEvent, AddressOf HandleShowAddCaseEvent
            RemoveHandler _ucEvents.ShowAddSpecialCaseEvent, AddressOf HandleShowAddSpecialCaseEvent
            _ucEvents.Dispose()
            _ucEvents = Nothing
        End If
    End Sub

    Private Sub Dipose_currentICPButtons()
        If _currentICPButtons IsNot Nothing Then
            _currentICPButtons.Dispose()
            _currentICPButtons = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The saved tab state is cleared and the field is dropped.
    ''' </summary>
    Private Sub Dispose_LastTab_Sentencing()
        If LastTab_Sentencing IsNot Nothing Then
            LastTab_Sentencing.Clear()
            LastTab_Sentencing = Nothing
        End If
    End Sub

    Private Sub Dispose_LastTab_QuickLinks()
        If LastTab_QuickLinks IsNot Nothing Then
            LastTab_QuickLinks.Clear()
            LastTab_QuickLinks = Nothing
        End If
    End Sub

    Private Sub Dispose_CasesWithFormsToPrint()
        ' There is no null check, so _CasesWithFormsToPrint must still be set when this is called.
        _CasesWithFormsToPrint.Clear(True)
        _CasesWithFormsToPrint = Nothing
    End Sub

    Private Sub Dispose_QuerySaveHeaders()
        If _QuerySaveHeaders IsNot Nothing Then
            _QuerySaveHeaders.Clear()
            _QuerySaveHeaders = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only the reference is dropped; nothing is disposed.
    ''' </summary>
    Private Sub Dispose_updateSentencingTab()
        _updateSentencingTab = Nothing
    End Sub

    Private Sub Dispose_previousCase()
        _previousCase = Nothing
    End Sub

    Private Sub Dispose_copyCharge()
        _copyCharge = Nothing
    End Sub

    Private Sub Dispose_ucCourtAppearance()
        If _ucCourtAppearance IsNot Nothing Then
            _ucCourtAppearance.Dispose()
            _ucCourtAppearance = Nothing
        End If
    End Sub

    Private Sub Dispose_ucProcessActions()
        If _ucProcessActions IsNot Nothing Then
            RemoveHandler _ucProcessActions.ShowProcessAction, AddressOf HandleShowProcessAction
            RemoveHandler _ucProcessActions.ShowSearchCase, AddressOf HandleShowSearchCase
            RemoveHandler _ucProcessActions.PrintCPA_Type, AddressOf HandlePrintCPA_Type
            RemoveHandler _ucProcessActions.PrintInCourtFormWithItems, AddressOf HandlePrintInCourtFormWithItems
            _ucProcessActions.Dispose()
            _ucProcessActions = Nothing
        End If
    End Sub

    Private Sub Dispose_ucProsecutorPhase()
        If _ucProsecutorPhase IsNot Nothing Then
            RemoveHandler _ucProsecutorPhase.ChargeAdded, AddressOf ProsecutorPhase_ChargeAdded
            _ucProsecutorPhase.Dispose()
            _ucProsecutorPhase = Nothing
        End If
    End Sub

    Private Sub Dispose_courtDocketManager()
        If _courtDocketManager IsNot Nothing Then
            _courtDocketManager.Dispose()
            _courtDocketManager = Nothing
        End If
    End Sub

    Private Sub Dispose_ucCaseFees()
        If _ucCaseFees IsNot Nothing Then
            _ucCaseFees.Dispose()
            _ucCaseFees = Nothing
        End If
    End Sub

    Private Sub Dispose_ucCompliances()
        If _ucCompliances IsNot Nothing Then
            _ucCompliances.Dispose()
            _ucCompliances = Nothing
        End If
    End Sub

    Private Sub Dispose_ucMotions()
        If _ucMotions IsNot Nothing Then
            _ucMotions.Dispose()
            _ucMotions = Nothing
        End If
    End Sub

    Private Sub Dispose_ucDockets()
        If _ucDockets IsNot Nothing Then
            RemoveHandler _ucDockets.ShowDocketImages, AddressOf HandleShowDocketImages
            _ucDockets.Dispose()
            _ucDockets = Nothing
        End If
    End Sub

    Private Sub Dispose_caseList()
        _caseList = Nothing
    End Sub

    Private Sub Dipsose_ucSummary()
        If _ucSummary IsNot Nothing Then
            RemoveHandler _ucSummary.ReleaseBondClick, AddressOf ReleaseBondClick_EventHandler
            _ucSummary.Dispose()
            _ucSummary = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Releases _ucCaseInfo, the control that supplies the selected cases and charges.
    ''' </summary>
    Private Sub Dispose_ucCasecharges()

        If _ucCaseInfo IsNot Nothing Then
            _ucCaseInfo.Dispose()
            _ucCaseInfo = Nothing
        End If

    End Sub
    Private Sub txtnotes_validated(sender As Object, e As System.EventArgs) Handles txtNotes.Validated

        ' Skipped while the form is loading, so filling txtNotes does not write the notes back to
        ' the charges.
        If _loading Then Exit Sub

        ' The same note text is written to every selected charge, and each charge is saved on its
        ' own.
        For Each charge In GetSelectedChargesFromChargeSelection.ToList

            charge.SentenceNotes = txtNotes.Text
            charge.Save()
        Next

        Dim tab As UltraTab = Me.utcSentencing.Tabs("Provisions")
        ' The Provisions tab shows the check image when a provision or special provision is
        ' selected, or when the notes are not empty. Otherwise the image is removed from both the
        ' normal and the active appearance.
        If Me.lkpProvisions.SelectedItems.Count > 0 Or Me.lkpSpecialProvisions.SelectedItems.Count > 0 Or Me.txtNotes.Text.Length > 0 Then
            tab.Appearance.Image = My.Resources.Check2_24
            tab.ActiveAppearance.Image = My.Resources.Check2_24
        Else
            tab.Appearance.Image = Nothing
            tab.ActiveAppearance.Image = Nothing
        End If
        _updateSentencingTab.Invoke()

    End Sub
#End Region

    ''' <summary>
    ''' Shadows hides any inherited member named MotionBond, so callers using a frmMain reference
    ''' get this event.
    ''' </summary>
    Public Shadows Event MotionBond As MotionBondEventHandler

    ' Add this provisions section back in because we will be using it.


End Class
