' Gathers the modal dialogs and small helpers that the court Windows client calls from many
' screens. It covers rights checks with an override prompt, and pickers for fee groups, fees,
' divisions, parties, cases, charges and events. It also handles report printing and PDF export,
' the signature-pad objects and a few string utilities. Most helpers build a form in a Using
' block, show it modally and turn DialogResult.OK into a value, returning a neutral value
' (Nothing, 0 or False) otherwise. Several helpers clear Application.UseWaitCursor so a modal
' dialog is not left under a busy cursor. The two signature-pad objects are shared module-wide,
' created on first use and released by DisposeSignetObjects.
Option Explicit On
Option Strict On
Imports System.Collections.Generic 'New for List(of )
Imports System.Data.SqlClient
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Imports FENRIZALib
Imports FENRIZA
Imports FENRIZA.Debug

Partial Public Module CourtGlobal

   ''' <summary>
   ''' Callback signatures that other parts of the client use for status text, failure reporting,
   ''' stack changes and log notifications. No method here invokes them.
   ''' </summary>
   Public Delegate Sub delegateTypeSetWarningStatusText(ByVal psValue As String)
   Public Delegate Sub delTypeFailedError(ByVal pEX As Exception)

   Public Delegate Sub delegateTypeTransChangeHandler(ByVal pTransItem As PTGDBStack)
   Public Delegate Sub delegateTypeLoadChangeHandler(ByVal pLoadItem As PTGDBStack)
   Public Delegate Sub LogItemAddedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

   ''' <summary>
   ''' Uses OnlyCanAccess, the strictest access test, so a user without that right must pass the
   ''' override form before the caller continues. A user who has the right gets True with no dialog.
   ''' </summary>
   Public Function CheckRightsIfExists(ByVal pcBaseClassItem As FENRIZABaseClassItem, ByVal psOverrideType As String, ByVal psRight As String) As Boolean
       If (Database.CurrentUser.Rights.OnlyCanAccess(psRight)) = False Then
           'WE DON'T HAVE ADMIN ACCESS TO VIEW THIS SCREEN
           Dim frmOverride As New frmOverrideRights(pcBaseClassItem, psOverrideType, psRight)
           ' Precedence makes this read as (ShowDialog() = OK) = False, so any result other than
           ' OK, including Cancel or closing the window, takes this branch.
           If frmOverride.ShowDialog() = System.Windows.forms.DialogResult.OK = False Then
               frmOverride.Dispose()
               ' Clears a wait cursor the caller may have set, so the refusal is not shown under a
               ' busy cursor.
               System.Windows.Forms.Application.UseWaitCursor = False
               Return False
           End If
           frmOverride.Dispose()
       End If
       Return True
   End Function
   ''' <summary>
   ''' Maps the requested operation to the matching rights test; Read and ReadWithAudit share
   ''' CanAccess. Any PermissionEnum value not listed leaves both flags False, so the method returns
   ''' False without showing the override form.
   ''' </summary>
   Public Function CheckRightsCRUD(ByVal pbaseItem As FENRIZABaseClassItem, ByVal poverrideType As String, ByVal prightName As String, ByVal pCRUD As FENRIZARight.PermissionEnum) As Boolean
       Dim lReturn As Boolean = False
       Dim bshowoverideScreen As Boolean = False
       Select Case pCRUD
           Case FENRIZARight.PermissionEnum.Read, FENRIZARight.PermissionEnum.ReadWithAudit
               If CurrentUser.Rights.CanAccess(prightName) = False Then
                   bshowoverideScreen = True
               Else
                   ' A granted right returns True immediately, and no override form appears for
                   ' it.
                   lReturn = True 'still allow a hidden override
               End If

           Case FENRIZARight.PermissionEnum.Update
               If CurrentUser.Rights.CanUpdate(prightName) = False Then
                   bshowoverideScreen = True
               Else
                   lReturn = True 'still allow a hidden override
               End If
           Case FENRIZARight.PermissionEnum.Create
               If CurrentUser.Rights.CanAdd(prightName) = False Then
                   bshowoverideScreen = True
               Else
                   lReturn = True 'still allow a hidden override
               End If
           Case FENRIZARight.PermissionEnum.Delete
               If CurrentUser.Rights.CanDelete(prightName) = False Then
                   bshowoverideScreen = True
               Else
                   lReturn = True 'still allow a hidden override
               End If
       End Select

       'unfortunately if a form will display partial data with no rights to complete fucntion (can update but shouldn't see some data)
       'then this needs to be checked in each form.
       If bshowoverideScreen Then
           ' Only a user lacking the right reaches this form; the result of the dialog alone
           ' decides the return value.
           Using frmOverride As New frmOverrideRights(pbaseItem, poverrideType, prightName)
               If frmOverride.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                   frmOverride.Dispose()
                   System.Windows.Forms.Application.UseWaitCursor = False
                   lReturn = False
               Else
                   lReturn = True
               End If
           End Using
       End If
       Return lReturn
   End Function

   Public Function ShowMessageBox(message As String, title As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As System.Windows.Forms.DialogResult
       Return System.Windows.Forms.MessageBox.Show(message, title, buttons, icon)
   End Function

   ''' <summary>
   ''' Returns the group chosen in the dialog, or Nothing if the user does not confirm with OK.
   ''' </summary>
   Public Function SelectFeeGroup(ByVal theList As List(Of cFeeGroup)) As cFeeGroup
       Dim lReturn As cFeeGroup = Nothing
       System.Windows.Forms.Application.UseWaitCursor = False
       ' DoEvents lets the cursor change above be processed before the modal dialog takes over the
       ' message loop.
       System.Windows.Forms.Application.DoEvents()
       Using frmSelectFeeGroup As New frmSelectFeeGroup(theList)
           If frmSelectFeeGroup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               lReturn = frmSelectFeeGroup.SelectedFeeGroup
           End If
       End Using
       Return lReturn
   End Function

   Public Function DisplayStampedImages(ByVal cd As cCaseDocket) As Boolean
       Dim lReturn As Boolean = False
       Try
           Dim dict As New System.Collections.Specialized.ListDictionary
           ' The dictionary holds this one docket entry, keyed as "<table name>|<CaseDocketID>"
           ' (for example "X|42" when the table name is X and the ID is 42).
           dict.Add(cd.GetTableName & "|" & cd.CaseDocketID.ToString, cd)
           Using a_frmImageControl As New frmImageControl(dict, ucImage.eActionMode.None, ucImage.eReplaceMode.None)
               With a_frmImageControl
                   .pnlSearch.Visible = False
                   ' The dialog is turned into a view-only screen: search is hidden, Cancel is
                   ' hidden, and the Continue button takes Cancel's position.
                   .butOK.Text = "Continue"
                   .butCancel.Visible = False
                   .butOK.Location = .butCancel.Location
                   .ProvideRestampeRecordOption = True
                   System.Windows.Forms.Application.UseWaitCursor = False
                   .ShowDialog()
                   ' Set after the dialog closes whatever the user did, so the function returns
                   ' True whenever the form could be shown.
                   lReturn = True

               End With
           End Using
       Catch ex As Exception
           Throw
       End Try
       Return lReturn
   End Function

   ''' <summary>
   ''' Returns the FeeID of the chosen fee, or 0 when the dialog is not confirmed.
   ''' </summary>
   Public Function SelectFeeFromList(ByVal thelist As List(Of Integer), ByVal isOverage As Boolean) As Integer
       Dim lReturn As Integer = 0
       Using frmSelectFeeFromList As New frmSelectFeeFromList(thelist, isOverage)
           If frmSelectFeeFromList.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               lReturn = frmSelectFeeFromList.SelectedFee.FeeID
           End If
       End Using
       Return lReturn

   End Function
   Public Function SelectDivision(ByVal pcase As Business.cCase) As Integer
       Dim lReturn As Integer = 0
       Using frmLookup As New FENRIZA.DradaNo.frmLookup

           Dim pcms As Business.cDivisions = Nothing
           ' The division list is chosen by priority: the assigned judge's divisions, then the
           ' court type's divisions, then the case type's divisions. The first non-empty list
           ' wins.
           If pcase.JudgeID > 0 AndAlso pcase.Judge IsNot Nothing AndAlso CType(pcase.Judge, Business.cPartyJudge).Divisions.Count() > 0 Then
               pcms = CType(pcase.Judge, Business.cPartyJudge).Divisions
           ElseIf pcase.CourtType.Divisions.Count > 0 Then
               pcms = pcase.CourtType.Divisions
           ElseIf pcase.CaseType IsNot Nothing AndAlso pcase.CaseType.Divisions.Count > 0 Then 'case is required before get to this point.

               pcms = pcase.CaseType.Divisions
           End If

           ' With no non-empty list, no dialog is shown and the function returns 0, leaving
           ' pcase.DivisionID unchanged.
           If pcms IsNot Nothing Then

               ' The lookup grid shows only the division name; the hidden DivisionID column is the
               ' value returned through SelectedValue.
               frmLookup.DataSource = pcms

               Dim descColumn As New FENRIZA.DradaNo.FENRIZAColumnInfo("DivisionName")
               descColumn.Caption = "Division"
               descColumn.ShowOnSearch = False
               Dim idColumn As New FENRIZA.DradaNo.FENRIZAColumnInfo("DivisionID")
               idColumn.ShowOnSearch = False
               idColumn.Hidden = True
               'Set the grid columns
               frmLookup.LookupControl.GridColumns.Add(idColumn)
               frmLookup.LookupControl.GridColumns.Add(descColumn)

               'Set up the value field name for the lookup.
               frmLookup.LookupControl.ValueFieldName = "DivisionID"

               'Show the search text box at the bottom of the search screen
               frmLookup.LookupControl.ShowSearch = True

               'Now actually show the dialog.  Check to see if the user clicked OK
               If frmLookup.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                   ' Writes the choice straight onto the case as well as returning it, so callers
                   ' see the new DivisionID on pcase immediately.
                   pcase.DivisionID = CIntFromObj(frmLookup.SelectedValue)
                   lReturn = pcase.DivisionID

               End If
           End If
       End Using
       Return lReturn
   End Function

   Public Sub ShowRollBackForm(ByVal pex As cRollBackException)
       ' Appends, rather than overwrites, to RollbackExceptions.txt in the application base
       ' directory. Each entry is a timestamp from DataBase.GetCurrentDateTime, the exception text
       ' and two line feeds. If this write throws, the error form below is not shown.
       My.Computer.FileSystem.WriteAllText(System.AppDomain.CurrentDomain.BaseDirectory & "RollbackExceptions.txt", DataLayer.DataBase.GetCurrentDateTime.ToString & "  " & pex.ToString & ControlChars.Lf & ControlChars.Lf, True)
       CourtGlobal.ShowError(pex, "")
   End Sub


   ''' <summary>
   ''' Shows the 'next room' report. so don't need to run a report screen (assign short and long name to a queryID?)
   ''' </summary>
   ''' <param name="pQueryID">report id</param>
   ''' <param name="pBaseItems">the instance of startup items (BaseItem() for the report)</param>
   ''' <param name="pBaseItemFieldNames">Names of the fields for the startup items</param>
   ''' <remarks>Good for just showing preview reports then disposing of.</remarks>
   Public Sub ShowReport(ByVal pQueryID As Integer, ByVal pBaseItems() As FENRIZABaseClassItem, ByVal pBaseItemFieldNames() As String, ByVal pBaseItemDispose() As Boolean, ByVal pCase As Business.cCase, Optional ByVal pEvent As Business.cEvent = Nothing, Optional ByVal pDestObject As FENRIZABaseClassItem = Nothing)
       Try
           ' An unknown query ID produces an information message and no report.
           Dim lquery As Business.cQuery = Globals.Queries.GetByQueryID(pQueryID)
           If lquery Is Nothing Then
               MessageBox.Show(String.Format("QueryID = {0} does not exist.", pQueryID), "Cannot Run Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
               Exit Sub
           Else
               Dim report As cReport = Nothing
               ' When pDestObject is supplied, the report is constructed with it; otherwise only
               ' the query is used.
               If pDestObject IsNot Nothing Then
                   report = New cReport(lquery, pDestObject)
               Else
                   report = New cReport(lquery)
               End If
               ' The three arrays are read in parallel by index, so pBaseItemFieldNames and
               ' pBaseItemDispose need at least as many entries as pBaseItems. When
               ' pBaseItemFieldNames is Nothing, nothing is added or printed.
               If report IsNot Nothing AndAlso pBaseItemFieldNames IsNot Nothing Then
                   For liCount = 0 To pBaseItems.Length - 1
                       ' An empty field name selects the AddBaseItem overload that takes no field
                       ' name.
                       If pBaseItemFieldNames(liCount).Length > 0 Then
                           report.AddBaseItem(pBaseItems(liCount), pBaseItemFieldNames(liCount), pBaseItemDispose(liCount))
                       Else
                           report.AddBaseItem(pBaseItems(liCount), pBaseItemDispose(liCount))
                       End If
                   Next
                   FENRIZA.Court.Windows.Printing.Print(report, pCase, pEvent)

               End If
           End If
       Catch ex As Exception
           ' Any failure while building or printing is shown to the user instead of propagating.
           CourtGlobal.ShowError(ex)
       End Try
   End Sub


   ''' <summary>
   ''' Returns the captured image on OK. On any other result it returns Nothing.
   ''' </summary>
   Public Function GetSignature(ByVal prompt As String) As Image

       Using frmSignature As New frmSignature(prompt)

           If frmSignature.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               Return frmSignature.Signature

           End If

       End Using
       Return Nothing

   End Function

   Public Function PDFStreamFromReport(ByVal pCase As cCase, ByVal query As cQuery, ByVal BaseItems As List(Of FENRIZABaseClassItem), ByVal BaseITemFieldNames As List(Of String)) As System.IO.Stream
       Dim report As IReport = Nothing
       ' Queries flagged as WordForm are rendered through cWordReport; all others use cReport.
       ' Both are driven through the IReport interface.
       If query.WordForm = True Then
           report = New cWordReport(query)
       Else
           report = New cReport(query)
       End If

       If report IsNot Nothing Then
           ' BaseItems and BaseITemFieldNames are parallel lists, paired by index.
           For IndexNum As Integer = 0 To BaseItems.Count - 1
               report.AddBaseItem(BaseItems(IndexNum), BaseITemFieldNames(IndexNum))
           Next

           Try
               ' Query fields are loaded for the case before FillReport, since the fill step
               ' follows them; no event is passed.
               report.LoadQueryFieldsAsNecessary(pCase, Nothing)

               report.FillReport()
               Dim lstream As System.IO.Stream
               lstream = report.ExportToStream(IReport.ExportFormatType.PortableDocFormat)
               Return lstream
           Finally
               ' The report is disposed once exported or on failure. The returned stream belongs to
               ' the caller, who must dispose it.
               report.Dispose()
           End Try

       End If
       Return Nothing
   End Function
   ''' <summary>
   ''' used to get a pdf string for the iStar interface.  
   ''' this will include checking for needed docket events, printing out those spots,
   ''' and then posting docket events.
   ''' </summary>
   ''' <param name="pCase">The case to print against</param>
   ''' <param name="pEvent">The event to print against...can be null and it will try to find event</param>
   ''' <param name="query">The queryID to print</param>
   ''' <param name="items">The base items for search criteria</param>
   ''' <returns>A document stream ready to be saved...or null if something goes wrong</returns>
   ''' <remarks>You have to dispose of this document</remarks>
   Public Function PDFStreamFromReportAndAutoDocket(ByVal pCase As cCase, ByVal pEvent As cEvent, ByVal query As cQuery, ByVal items() As FENRIZABaseClassItem) As System.IO.Stream

       ' Delegates to Printing.Print, asking for PDF output, skipping judge-signature handling and
       ' finalizing only when signatures are complete.
       Return Printing.Print(pCase, pEvent, query, items, 0, Printing.JudgeSignatureConditions.Skip, Printing.FinalizeConditions.SignaturesComplete, Nothing, IReport.ExportFormatType.PortableDocFormat)

   End Function
   Private Function GetPrinterName(ByVal printerType As String) As String
       ' printerType must be the exact name of a Printing.Printers member. Enum.Parse raises
       ' ArgumentException for any other string.
       Return Printing.GetPrinterName(CType([Enum].Parse(GetType(Printing.Printers), printerType), Printing.Printers), 1)
   End Function

   ''' <summary>
   ''' True only when the prompt is confirmed with OK. The values and codes are handed to the form,
   ''' which may fill them in.
   ''' </summary>
   Public Function ShowValuePrompt(ByVal pvalues As List(Of Object), ByVal pCodes As List(Of String)) As Boolean

       Using frmValuePrompt As New frmValuePrompt(pvalues, pCodes)
           If frmValuePrompt.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               Return True
           Else
               Return False
           End If
       End Using

   End Function


   ''' <summary>
   ''' partyID is assigned only on OK; on cancel it keeps the caller's value and the function
   ''' returns False.
   ''' </summary>
   Public Function ShowSearchParty(ByRef partyID As Integer) As Boolean
       Dim liReturn As Boolean = True
       Using frmSearchParty As New frmSearchParty(True)
           If frmSearchParty.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               partyID = frmSearchParty.Party.PartyID

           Else
               liReturn = False
           End If
       End Using
       Return liReturn

   End Function

   Public Function ShowSearchPartyByCode(ByVal code As String) As Business.cParty

       Using frmSearchParty As New frmSearchParty(True)
           ' Limits the search to parties of the given type code before the dialog opens.
           frmSearchParty.PartyTypeCode = code

           If frmSearchParty.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               Return frmSearchParty.Party
           End If
       End Using
       Return Nothing
   End Function

   Public Function ShowEditParty(ByVal tParty As Business.cParty) As Business.cParty
       Using frmEditParty As New frmEditParty(tParty, False)
           ' Party data is loaded before ShowDialog so the form opens already filled. The edited
           ' party is returned on OK, otherwise Nothing.
           frmEditParty.LoadPartyInformation()
           If frmEditParty.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               Return frmEditParty.Party
           End If
       End Using
       Return Nothing
   End Function

   Public Function ShowSearchCase() As Integer
       Using frmSearchCase As New frmSearchCase(Nothing)
           frmSearchCase.SearchMode = frmSearchCase.eSearchMode.Standard
           frmSearchCase.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Single
           If frmSearchCase.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               ' With single selection, FirstOrDefault gives the chosen case ID, or 0 when nothing
               ' was selected.
               Return frmSearchCase.SelectedCases.FirstOrDefault
           End If
       End Using
       Return 0
   End Function

   Public Function ShowSearchCaseCharge(ByVal c As Business.cCase) As Business.cCaseCharge

       Using frmSearchCaseCharges As New frmSearchCaseCharges(c)

           frmSearchCaseCharges.SelectionMode = frmSearchCaseCharges.eSelectionMode.Single
           frmSearchCaseCharges.AllowSearchCase = False
           frmSearchCaseCharges.CurrentCase = c
           If frmSearchCaseCharges.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
               ' Returns the single selected charge, or Nothing on cancel or an empty selection.
               Return frmSearchCaseCharges.SelectedCharges.FirstOrDefault
           End If
       End Using
       Return Nothing

   End Function
#Region "  Emailer (PaymentHearingNotice)  "

   Public Function ShowNextEvent() As List(Of Integer)
       Dim lList As New List(Of Integer)
       Dim pcEvent As Business.cEvent
       Try
           ' A new event with the current date and time seeds the dialog's starting point.
           pcEvent = New Business.cEvent(Database, Globals)
           pcEvent.StartDateTime = DataLayer.DataBase.GetCurrentDateTime
           Using frmNextEvent As New frmNextEvent2(pcEvent)
               If frmNextEvent.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                   For Each pevent In frmNextEvent.SelectedEvents
                       ' Skips IDs of zero or less and duplicates, so each positive EventID
                       ' appears once, in selection order.
                       If pevent.EventID > 0 AndAlso lList.Contains(pevent.EventID) = False Then
                           lList.Add(pevent.EventID)
                       End If
                   Next
               End If
           End Using
       Catch ex As Exception
           ' Errors are shown to the user, and the list gathered so far is still returned (empty
           ' if nothing was added).
           CourtGlobal.ShowError(ex, "")
       End Try
       Return lList
   End Function

#End Region

#Region "  SIGNET TOPAZ SIGNATURE SUPPORT"

   ''' <summary>
   ''' Created on first access and then reused by every caller until DisposeSignetObjects clears it.
   ''' </summary>
   Public ReadOnly Property SigPlusNet1_Global() As Topaz.SigPlusNET
       Get
           If _SigPlusNET1 Is Nothing Then
               _SigPlusNET1 = New Topaz.SigPlusNET
               _SigPlusNET1.SetTabletState(1)
           End If
           Return _SigPlusNET1
       End Get
   End Property

   ''' <summary>
   ''' A second, independent pad object kept apart from the one above, created on first use in the
   ''' same way.
   ''' </summary>
   Public ReadOnly Property SigPlusNet2ForImaging_Global() As Topaz.SigPlusNET
       Get
           If _SigPlusNET2ForImaging Is Nothing Then
               _SigPlusNET2ForImaging = New Topaz.SigPlusNET
               _SigPlusNET2ForImaging.SetTabletState(1)
           End If
           Return _SigPlusNET2ForImaging
       End Get
   End Property

   ''' <summary>
   ''' Disposing and resetting both fields lets the next property access create fresh instances
   ''' instead of returning disposed ones.
   ''' </summary>
   Public Sub DisposeSignetObjects()
       If _SigPlusNET2ForImaging IsNot Nothing Then
           _SigPlusNET2ForImaging.Dispose()
           _SigPlusNET2ForImaging = Nothing
       End If
       If _SigPlusNET1 IsNot Nothing Then
           _SigPlusNET1.Dispose()
           _SigPlusNET1 = Nothing
       End If
   End Sub

#End Region

#Region "  Public String Utility  "

   ''' <summary>
   ''' Returns at most the first length characters, e.g. Left("ABCDE", 3) = "ABC" and Left("AB", 3)
   ''' = "AB". A negative length throws, and a Nothing string raises NullReferenceException.
   ''' </summary>
   Public Function Left(ByVal inString As String, ByVal length As Integer) As String

       If length < 0 Then

           Throw New System.Exception("Argument 'Length' must be greater or equal to zero")

       ElseIf inString.Length >= length Then

           Left = inString.Substring(0, length)

       Else

           Left = inString

       End If

   End Function

   ''' <summary>
   ''' Returns at most the last length characters. For Right("ABCDE", 2), the length 5 exceeds 2, so
   ''' Substring(3) gives "DE"; a string no longer than length comes back whole.
   ''' </summary>
   Public Function Right(ByVal inString As String, ByVal length As Integer) As String

       If length < 0 Then

           Throw New System.Exception("Argument 'Length' must be greater or equal to zero")

       ElseIf inString.Length <= length Then

           Right = inString

       Else

           Right = inString.Substring(inString.Length - length)

       End If

   End Function

   ''' <summary>
   ''' Nothing, "" and whitespace-only strings such as "   " all give True, because the trimmed text
   ''' is tested for emptiness.
   ''' </summary>
   Public Function IsNullEmptyOrWhiteSpace(ByVal currString As String) As Boolean
       Dim lReturn As Boolean = True
       If currString IsNot Nothing Then
           lReturn = String.IsNullOrEmpty(currString.Trim)
       End If
       Return lReturn
   End Function

#End Region

   Public Function GetOverridePrompt(ByVal doc As cDocument, ByVal overrideType As String) As Boolean
       ' Only documents whose image access type is Original are restricted. Nothing or any other
       ' access type returns True at once.
       If doc IsNot Nothing AndAlso doc.ImageAccessType = eImageAccessType.Original Then
           Dim msg As New StringBuilder
           msg.Append("You may not perform this operation on an original image" & ControlChars.Lf)
           ' Settings.RequireOverride decides whether the user is offered a supervisor override or
           ' simply told the operation is blocked.
           If Settings.RequireOverride = True Then
               msg.Append("Would you like to override?")

               If System.Windows.Forms.MessageBox.Show(msg.ToString, "Initiate Supervisor Override?", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                   ' Success requires both a Yes on the question and OK on the override form;
                   ' either refusal returns False.
                   Using frmOverride As New frmOverride(CType(doc, FENRIZABaseClassItem), overrideType)
                       If frmOverride.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                           Return False
                       End If
                   End Using
               Else
                   Return False
               End If
           Else
               MessageBox.Show(msg.ToString, "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
               Return False
           End If
       End If
       Return True
   End Function

End Module
