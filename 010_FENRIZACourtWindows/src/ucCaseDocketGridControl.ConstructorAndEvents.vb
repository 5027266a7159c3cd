' Hosts a case's docket collection and keeps the docket toolbar and context menu in step with the
' docket the user has selected. The constructor passes the case's dockets to the base collection
' control, wires the image viewer toolbar, and hides the VOR items. After that, selection changes
' in the docket grid flow into SetDocketToolMenus, which recomputes check marks, visibility and
' enabled state from the active docket, user rights and global settings. The image-operation
' handlers reattach dockets coming back from the image viewer to this case and re-raise the events
' to the host.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports ABCPDF
Imports DrarivanTwainBridge
Imports CitationScanTransmitterInternal
Imports CourtConstants
Imports CourtGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.Common
Imports FENRIZA.Map
Imports FENRIZA.Windows
Imports FENRIZA.Court


Partial Public Class ucCaseDocketGridControl
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC
    Public Sub New(ByRef pcCase As cCase)
        ' The case's docket collection goes to the base before the designer components exist, and
        ' the case itself is kept in mcCase for the image handlers below.
        MyBase.New(pcCase.CaseDockets)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        mcCase = pcCase
        ' Removing the handler before adding it leaves exactly one subscription, even if one
        ' already existed, so a single toolbar click does not run HandleImageViewerToolBarAction
        ' twice.
        RemoveHandler ucImage.ToolBarItem_Clicked, AddressOf HandleImageViewerToolBarAction
        AddHandler ucImage.ToolBarItem_Clicked, AddressOf HandleImageViewerToolBarAction
        AddTextOnlyStampButtons()
        ' This only stores the delegate; it does not subscribe it to any event here.
        _toolstripHandler = AddressOf utmDockets_ToolClick
        ' The VOR buttons and their separators start hidden; SetDocketToolMenus shows them only
        ' for a docket with a VOR status or requirement, and only when the user has the VOR column
        ' right.
        btnCompleteVOR.Visible = False
        btnCompleteVOR2.Visible = False
        ToolStripSeparator17.Visible = False
        btnResetVOR.Visible = False
        btnResetVOR2.Visible = False
        tssVOR.Visible = False
    End Sub
#Region "Variables/Accessors"

    Private WithEvents _CaseDocketGrid As ucCaseDocketGrid2
    Private _casePetitionID As Integer = -1
    Private WithEvents mcQAGrid As CourtControls.PTGQAGrid
    Private WithEvents _DocPrinter As System.Drawing.Printing.PrintDocument
    Private m_PrintDocumentTotalPagecount As Integer = 0
    Private m_PrintPageNumber As Integer = 0
    Private _Loading As Boolean = False
    Private _EnablePasteImages As Boolean = False
    Private _AllowClearAttachments As Boolean = False
    Private _showDisburseFundsOnly As Boolean = False
    Private _showDisburseGarnishmentFundsOnly As Boolean = False
    Private _preventChanges As Boolean = False
    Private _toolstripHandler As ToolStripItemClickedEventHandler
    Private _ImageAccessType As eImageAccessType = 0

#End Region
#Region "Events"

	''' -----------------------------------------------------------------------------
	''' <summary>
	''' Show the docket context menu for the active CaseDocket.
	''' </summary>
	''' <history>
	''' 	10/16/2006	Commented for the case docket change
	''' </history>
	''' -----------------------------------------------------------------------------
    Private Sub _CaseDocketGrid_ContextMenuRequested(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.Events.ContextMenuRequestedEventArgs) Handles _CaseDocketGrid.ContextMenuRequested
      Dim lpcCaseDocket As cCaseDocket = CaseDocketGrid.GetActiveCaseDocket()
      ' Recall is offered only when a user is assigned an action and none has been taken. For
      ' example, ActionRequiredByUserID 12 with ActionTaken 0 shows it, and ActionTaken 1 hides
      ' it. With no active docket it is hidden.
      If lpcCaseDocket IsNot Nothing AndAlso (lpcCaseDocket.ActionRequiredByUserID > 0 AndAlso lpcCaseDocket.ActionTaken = 0) Then
         cmsRecallDocument.Visible = True
      Else
         cmsRecallDocument.Visible = False
      End If
      ' The menu opens at the event's point whether or not a docket is active.
      utmDocketsContext.Show(CType(e.DisplayPoint, Point))
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Update the docket tool menus for the newly selected CaseDocket.
    ''' </summary>
    ''' <history>
    ''' 	10/12/2006	Added the imaging tool strip support
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub _CaseDocketGrid_SelectedCaseDocketChanged(sender As Object, e As EventArgs) Handles _CaseDocketGrid.SelectedCaseDocketChanged
		' The active docket is read from the grid rather than from the event arguments.
		Dim lpcCaseDocket As cCaseDocket = CaseDocketGrid.GetActiveCaseDocket()
        SetDocketToolMenus(lpcCaseDocket)

    End Sub

    Public Sub SetDocketToolMenus(pActiveDocket As cCaseDocket)
        If pActiveDocket IsNot Nothing Then
            ' HideFromWeb holds one mode: 0 normal, 1 hide image, 2 hide entire docket, 3 always
            ' show. For values 0 to 3, exactly one toolbar check mark is set. The context menu has
            ' no item for mode 3.
            btnHideImage.Image = CType(IIf((pActiveDocket.HideFromWeb = 1), My.Resources.Resources.Check_16, Nothing), Image)
            cmsHideImageFromWeb.Image = CType(IIf((pActiveDocket.HideFromWeb = 1), My.Resources.Resources.Check_16, Nothing), Image)
            btnHideDocket.Image = CType(IIf((pActiveDocket.HideFromWeb = 2), My.Resources.Resources.Check_16, Nothing), Image)
            cmsHideEntireDocketFromWeb.Image = CType(IIf((pActiveDocket.HideFromWeb = 2), My.Resources.Resources.Check_16, Nothing), Image)
            btnShowAsNormal.Image = CType(IIf((pActiveDocket.HideFromWeb = 0), My.Resources.Resources.Check_16, Nothing), Image)
            cmsShowAsNormal.Image = CType(IIf((pActiveDocket.HideFromWeb = 0), My.Resources.Resources.Check_16, Nothing), Image)
            btnAlwaysShowDocketAndImageOnWeb.Image = CType(IIf((pActiveDocket.HideFromWeb = 3), My.Resources.Resources.Check_16, Nothing), Image)
            ' Re-stamp and resend appear only when an alternate e-record procedure name is
            ' configured (non-empty) and the docket's icon is Erecord.
            btnRestampERecord.Visible = (Globals.AlternateErecordStoredProcedure.Length > 0) AndAlso (pActiveDocket.DocketIcon = eImageStatus.Erecord)
            btnResendERecordImages.Visible = (Globals.AlternateErecordStoredProcedure.Length > 0) AndAlso (pActiveDocket.DocketIcon = eImageStatus.Erecord)
        Else
            ' With no active docket, the hide/show check marks keep whatever images they had
            ' before; only the e-record buttons change.
            btnRestampERecord.Visible = False
            btnResendERecordImages.Visible = False
        End If
        ' Signature stamps are hidden when the control is read-only, or when the selection's first
        ' document list exists but is empty or holds any read-only document. If DocketSelection or
        ' that list is Nothing, the rights checks decide instead.
        If [ReadOnly] OrElse (DocketSelection IsNot Nothing AndAlso DocketSelection.Documents(0) IsNot Nothing AndAlso (DocketSelection.Documents(0).Count() = 0 OrElse DocketSelection.Documents(0).ReadOnlyCount() > 0)) Then
            btnaddSig0.Visible = False
            btnaddSig1.Visible = False
            btnaddSig2.Visible = False
            btnaddSig3.Visible = False
            btnaddSig4.Visible = False
            btnaddSig5.Visible = False
            btnaddSig6.Visible = False
            btnaddSig7.Visible = False
            btnaddSig8.Visible = False
            btnaddSig9.Visible = False
            btnaddSig10.Visible = False
        Else
            btnaddSig0.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignatureMagistrate")
            btnaddSig1.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignatureJudge")
            btnaddSig2.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignatureDefendant")
            btnaddSig3.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignaturePlaintiff")
            btnaddSig4.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignatureOfficer")
            btnaddSig5.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignaturePrompt")
            ' Unlike the others, this button also needs CurrentUser to pass OnlyCanAccess for
            ' party selection, on top of the prompt right held by LoggedInParty.
            btnaddSig6.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignaturePrompt") AndAlso Globals.CurrentUser.Rights.OnlyCanAccess("ApplySignatureSelectParty")
            btnaddSig7.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignatureDateTime")
            btnaddSig8.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignatureCurrentUser")
            btnaddSig9.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignatureCurrentUser")
            btnaddSig10.Visible = Globals.LoggedInParty.Rights.CanAccess("ApplySignatureCurrentUser")

        End If
        ' The rest of the method works from the grid's active docket, not from pActiveDocket.
        Dim lpcCaseDocket As cCaseDocket = CaseDocketGrid.GetActiveCaseDocket()
        ' Any exception while evaluating the seal buttons is swallowed, and their previous
        ' visibility stays as it was.
        Try

            ' When the docket has documents, seal and unseal are mutually exclusive, chosen by
            ' IsSealed; without documents both are hidden.
            btnSealDocket.Visible = lpcCaseDocket IsNot Nothing AndAlso lpcCaseDocket.Documents(0) IsNot Nothing AndAlso lpcCaseDocket.DocumentCount > 0 AndAlso lpcCaseDocket.IsSealed = False
            btnUnSealDocket.Visible = lpcCaseDocket IsNot Nothing AndAlso lpcCaseDocket.Documents(0) IsNot Nothing AndAlso lpcCaseDocket.DocumentCount > 0 AndAlso lpcCaseDocket.IsSealed = True

        Catch ex As Exception
        End Try
        btnResetVOR.Visible = lpcCaseDocket IsNot Nothing AndAlso lpcCaseDocket.VORStatus > 0 AndAlso Globals.CurrentUser.Rights.OnlyCanAccess("ViewVORStatusColumn")
        btnResetVOR2.Visible = lpcCaseDocket IsNot Nothing AndAlso lpcCaseDocket.VORStatus > 0 AndAlso Globals.CurrentUser.Rights.OnlyCanAccess("ViewVORStatusColumn")
        btnCompleteVOR.Visible = lpcCaseDocket IsNot Nothing AndAlso lpcCaseDocket.VORRequired AndAlso Globals.CurrentUser.Rights.OnlyCanAccess("ViewVORStatusColumn")
        btnCompleteVOR2.Visible = lpcCaseDocket IsNot Nothing AndAlso lpcCaseDocket.VORRequired AndAlso Globals.CurrentUser.Rights.OnlyCanAccess("ViewVORStatusColumn")
        ' Both separators follow the first reset/complete pair; the second pair uses identical
        ' conditions, so the two pairs always agree.
        ToolStripSeparator17.Visible = btnResetVOR.Visible OrElse btnCompleteVOR.Visible
        tssVOR.Visible = btnResetVOR.Visible OrElse btnCompleteVOR.Visible
        ' AndAlso binds tighter than OrElse, so this needs an active docket with documents, plus
        ' either the SendToRedaction right or a docket code not flagged DontSendToRedaction. For
        ' example: no right, a code with the flag False and 2 documents gives True.
        Dim lblnHasRedactOptions As Boolean = lpcCaseDocket IsNot Nothing AndAlso (Globals.CurrentUser.Rights.OnlyCanAccess("SendToRedaction") OrElse Not lpcCaseDocket.DocketCodeObject Is Nothing AndAlso Not lpcCaseDocket.DocketCodeObject.DontSendToRedaction) AndAlso lpcCaseDocket.DocumentCount > 0
        btnSendToRedaction.Visible = lblnHasRedactOptions : tssRedaction.Visible = lblnHasRedactOptions
        Dim llstCaseEmails As List(Of cCaseEmail) = GetActiveCaseEmails(lpcCaseDocket)
        Dim llblnEmailOptions As Boolean = llstCaseEmails IsNot Nothing AndAlso llstCaseEmails.Count > 0
        btnSendPendingEmail.Visible = llblnEmailOptions : btnCancelPendingEmail.Visible = llblnEmailOptions
        tssPendingEmail.Visible = llblnEmailOptions
        SetPrintCurrentDocumentButtons(lpcCaseDocket)
        SetPrintAllDocumentsButtons()
    End Sub

    ''' <summary>
    ''' Returns Nothing for a null docket or when no email document matches; it can also return an
    ''' empty list if no email has the matching ID.
    ''' </summary>
    Private Function GetActiveCaseEmails(pActiveDocket As cCaseDocket) As List(Of cCaseEmail)
        If pActiveDocket Is Nothing Then
            Return Nothing
        End If
        ' This is a deferred query, so Count and the index below each enumerate CaseEmailDocuments
        ' again.
        Dim llstCaseEmailDocuments As IEnumerable(Of cCaseEmailDocument) = From cced As cCaseEmailDocument In pActiveDocket.ParentCase.CaseEmailDocuments Where cced.DocketNumber = pActiveDocket.DocketNumber
        If llstCaseEmailDocuments.Count > 0 Then
            ' Only the first matching email document is used, so a docket linked to several emails
            ' yields only the first one's emails.
            Return (From cce As cCaseEmail In pActiveDocket.ParentCase.CaseEmails Where cce.CaseEmailID = llstCaseEmailDocuments(0).CaseEmailUID).ToList
        End If
        Return Nothing
    End Function
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Sets the Enabled state of the btnPrintCurrentDocument and cmsPrintCurrentDocument depending on whether the active docket has documents
    ''' </summary>
    ''' <history>
    ''' 	12/20/2010	Added
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub SetPrintCurrentDocumentButtons(pActiveDocket As cCaseDocket)
        ' Printing needs a saved docket (nonzero CaseDocketID) whose first document list has at
        ' least one item; a new docket with ID 0 stays disabled.
        If pActiveDocket IsNot Nothing AndAlso pActiveDocket.CaseDocketID <> 0 AndAlso pActiveDocket.Documents(0) IsNot Nothing AndAlso pActiveDocket.Documents(0).Count() > 0 Then
            btnPrintCurrentDocument.Enabled = True
            cmsPrintCurrentDocument.Enabled = True
        Else
            btnPrintCurrentDocument.Enabled = False
            cmsPrintCurrentDocument.Enabled = False
        End If
    End Sub
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Sets the Enabled state of the btnPrintAllDocuments and cmsPrintAllDocuments depending on whether there are documents for any dockets
    ''' </summary>
    ''' <history>
    ''' 	6/1/2010	Added
    ''' </history>
    ''' -----------------------------------------------------------------------------
    Private Sub SetPrintAllDocumentsButtons()
        ' This depends on documents across all dockets, not on the current selection.
        If IsThereAtLeastOneCaseDocketDocument Then
            btnPrintAllDocuments.Enabled = True
            cmsPrintAllDocuments.Enabled = True
        Else
            btnPrintAllDocuments.Enabled = False
            cmsPrintAllDocuments.Enabled = False
        End If

    End Sub

    Public Sub ShowRecordAction(sender As Object, e As EventArgs) Handles _CaseDocketGrid.ShowRecordAction
        ' The raiser passes the flag itself as sender, and Convert.ToBoolean turns it into the
        ' enabled state; a Nothing sender converts to False.
        btneRecord.Enabled = Convert.ToBoolean(sender)
        cmsRecordDocument.Enabled = Convert.ToBoolean(sender)
    End Sub

    Public Sub HandleLastImageOperation(ByVal sender As Object, ByVal e As LastImageOperationEventArgs)
        Dim lDocket As cCaseDocket = Nothing
        ' Each docket held by the image viewer gets its parent collection and document event
        ' handlers reattached; entries that are not dockets are skipped.
        For Each lid In ImageControl.TheImageCollection.Keys
            lDocket = TryCast(ImageControl.TheImageCollection.Item(lid), cCaseDocket)
            If lDocket IsNot Nothing Then
                lDocket.ParentCollection = CaseDockets
                lDocket.AddChildEventHandlers(lDocket.Documents(0))
            End If
        Next
        ' The collection's parent is set only when missing, and the case then re-adds its
        ' handlers, so listeners of LastImageOperation see dockets already wired into this case.
        If CaseDockets.ParentItem Is Nothing Then
            CaseDockets.ParentItem = mcCase
        End If
        mcCase.AddChildEventHandlers(CaseDockets)
        RaiseEvent LastImageOperation(sender, e)
    End Sub
    Public Sub HandleImageOperationsCompleted()
        RaiseEvent ImageOperationsCompleted()
        'activecontrol for subsequent keypress events.
        'this might not be enough and is also handled in the dockets grid firstrowclicked method and
        'getactivecaseDocket
        Me.ActiveControl = CaseDocketGrid
        ' Focus moves to the grid and then its inner fgDockets so later key presses reach the
        ' docket grid; DoEvents lets the pending focus messages run before the method returns.
        CaseDocketGrid.Focus()
        CaseDocketGrid.ActiveControl = CaseDocketGrid.fgDockets
        CaseDocketGrid.fgDockets.Focus()
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Public Sub HandleImageDelete(sender As Object, e As DeletingImageEventArgs)
        ' The deletion arguments are forwarded unchanged, so a host handler works on the same
        ' event object.
        RaiseEvent DeletingImage(sender, e)
    End Sub


#End Region

End Class
