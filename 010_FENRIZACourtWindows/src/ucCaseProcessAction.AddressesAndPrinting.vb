' Builds the party-address drop-downs, the report and print actions, saving, case-event selection
' and reason entry for the process-action editor control. Each address list is rebuilt from a
' freshly loaded party. While a list is rebuilt, the shared _loadingissueaddr flag keeps the
' selection handlers from writing to CaseProcessAction, and the populate method then pushes a
' default choice into the model itself. Printing saves the action, then finds the auto docket, the
' configured query and any saved report header before handing an IReport to Printing.Print.
' CreateReport and CreatePDFForDocketEntry build the same kind of report for preview and for PDF
' storage on the auto docket.
#Region " Imports "

Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion

#End Region

Partial Public Class ucCaseProcessAction
    Inherits FENRIZABaseSingleUC
    Implements ICaseProcessAction

#Region " Fields "

#End Region


#Region " Nested Classes "

#End Region

#Region " Private Methods "

#Region " Loading "


#Region " PopulatecboPartyAddressID "

    ''' <summary>
    ''' Rebuilds the issued-to address list for partyID and syncs it with
    ''' CaseProcessAction.IssuedToPartyAddressID; a partyID of zero or less gives a list holding
    ''' only the blank entry.
    ''' </summary>
    Private Sub PopulatecboPartyAddressID(ByVal partyID As Integer)

        Try

            ' Binding a new DataSource and setting SelectedValue both raise SelectedValueChanged;
            ' this flag makes the handler ignore them so loading never overwrites the saved
            ' address, and Finally clears it even after an error.
            _loadingissueaddr = True 'cboIssuedToPartyAddressID.SelectedValueChanged


            Dim comboList As New List(Of cComboItem)
            Dim addr As cComboItem = Nothing


            ' The blank item with value 0 is always first, so "no address" can be chosen and is
            ' what binding selects when nothing else is set.
            comboList.Add(New cComboItem("", 0))

            Dim party As New cParty(CourtGlobal.Database, CourtGlobal.Globals)

            If partyID > 0 Then

                party.Load(partyID)


                Dim maxWidth As Integer = 0

                For Each ppa In party.PartyAddresses
                    ' Line breaks become spaces so each address fits on one row; because LF is
                    ' replaced first, a CRLF pair ends up as two spaces.
                    Dim display As String = ppa.DisplayAddress.Replace(vbLf, " ").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                    ' The widest rendered address sets DropDownWidth so long addresses are not cut
                    ' off in the open list; the closed box keeps its own width.
                    Dim width As Integer = TextRenderer.MeasureText(display, cboIssuedToPartyAddressID.Font).Width
                    If width > maxWidth Then
                        maxWidth = width
                    End If

                    addr = New cComboItem(display, ppa.PartyAddressID)
                    comboList.Add(addr)

                Next

                If (maxWidth > 0) Then
                    cboIssuedToPartyAddressID.DropDownWidth = maxWidth
                End If

            End If

            With cboIssuedToPartyAddressID
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = comboList
            End With

            If partyID > 0 Then
                ' The saved address is selected only if it belongs to this party; otherwise the
                ' blank entry is chosen, so an address from a previously chosen party is never
                ' shown.
                If CaseProcessAction.ParentCase IsNot Nothing AndAlso party IsNot Nothing Then
                    If party.PartyAddresses.GetByPartyAddressID(CaseProcessAction.IssuedToPartyAddressID) IsNot Nothing Then
                        cboIssuedToPartyAddressID.SelectedValue = CaseProcessAction.IssuedToPartyAddressID
                    Else
                        cboIssuedToPartyAddressID.SelectedValue = 0
                    End If
                End If
            End If

            ' When the model has no address, or one that is not among this party's addresses,
            ' whatever the combo now shows is written back, but only if it is a real address above
            ' zero. For example, with a saved ID of 0 and the blank entry selected, nothing is
            ' written.
            If CaseProcessAction.IssuedToPartyAddressID = 0 OrElse Not party.PartyAddresses.Contains(CaseProcessAction.IssuedToPartyAddressID) Then
                If CIntFromObj(cboIssuedToPartyAddressID.SelectedValue) > 0 Then
                    CaseProcessAction.IssuedToPartyAddressID = CIntFromObj(cboIssuedToPartyAddressID.SelectedValue)
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            _loadingissueaddr = False
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' User-driven selection writes straight to the model; choosing the blank entry stores 0.
    ''' </summary>
    Private Sub cboPartyAddressID_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboIssuedToPartyAddressID.SelectedValueChanged
        If _loadingissueaddr Then Return
        Dim selpartyaddrID As Integer = CIntFromObj(cboIssuedToPartyAddressID.SelectedValue)
        CaseProcessAction.IssuedToPartyAddressID = selpartyaddrID

    End Sub

#Region " Requested By Party "

    ''' <summary>
    ''' A positive selection replaces the model's requesting party, but a blank selection leaves it
    ''' unchanged, so the address list is then rebuilt for the previous party. For example, picking
    ''' blank while RequestedByPartyID is 7 reloads party 7's addresses.
    ''' </summary>
    Private Sub cboRequestedByParty_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRequestedByParty.SelectedIndexChanged

        Dim partyID As Integer = CIntFromObj(cboRequestedByParty.SelectedValue)

        If partyID > 0 Then
            CaseProcessAction.RequestedByPartyID = partyID
        End If

        If CaseProcessAction.RequestedByPartyID > 0 Then
            partyID = CaseProcessAction.RequestedByPartyID

        End If
        PopulateRequestingPartyAddressID(partyID)

    End Sub

#End Region

#Region " Requested By Party Address "

    ''' <summary>
    ''' Same pattern as PopulatecboPartyAddressID but for the requesting party's address, and it
    ''' reuses the same _loadingissueaddr flag, so both address handlers are muted while either list
    ''' loads.
    ''' </summary>
    Private Sub PopulateRequestingPartyAddressID(ByVal partyID As Integer)

        Try
            _loadingissueaddr = True

            Dim comboList As New List(Of cComboItem)
            Dim addr As cComboItem = Nothing
            comboList.Add(New cComboItem("", 0))

            Dim party As New cParty(CourtGlobal.Database, CourtGlobal.Globals)

            If partyID > 0 Then
                party.Load(partyID)

                Dim maxWidth As Integer = 0

                For Each ppa In party.PartyAddresses
                    Dim display As String = ppa.DisplayAddress.Replace(vbLf, " ").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
                    Dim width As Integer = TextRenderer.MeasureText(display, cboRequestedByPartyAddress.Font).Width
                    If width > maxWidth Then
                        maxWidth = width
                    End If

                    addr = New cComboItem(display, ppa.PartyAddressID)
                    comboList.Add(addr)
                Next

                If (maxWidth > 0) Then
                    cboRequestedByPartyAddress.DropDownWidth = maxWidth
                End If
            End If

            With cboRequestedByPartyAddress
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = comboList
            End With

            If partyID > 0 Then
                If CaseProcessAction.ParentCase IsNot Nothing Then
                    If party.PartyAddresses.GetByPartyAddressID(CaseProcessAction.RequestedByAddressID) Is Nothing Then
                        cboRequestedByPartyAddress.SelectedValue = 0
                    Else
                        cboRequestedByPartyAddress.SelectedValue = CaseProcessAction.RequestedByAddressID
                    End If
                End If
            End If

            ' Unlike the issued-to version, this test looks at RequestedByPartyID rather than the
            ' address ID, so a missing address is filled from the combo when the model has no
            ' requesting party or its address is not among this party's addresses.
            If (CaseProcessAction.RequestedByPartyID = 0 OrElse Not party.PartyAddresses.Contains(CaseProcessAction.RequestedByAddressID)) Then
                If CIntFromObj(cboRequestedByPartyAddress.SelectedValue) > 0 Then
                    CaseProcessAction.RequestedByAddressID = CIntFromObj(cboRequestedByPartyAddress.SelectedValue)
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            _loadingissueaddr = False
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Ignored while either address list is being rebuilt; otherwise the chosen address ID, 0 for
    ''' blank, goes straight to the model.
    ''' </summary>
    Private Sub cboRequestedByPartyAddress_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboRequestedByPartyAddress.SelectedValueChanged
        If _loadingissueaddr Then
            Return
        End If

        Dim selpartyaddrID As Integer = CIntFromObj(cboRequestedByPartyAddress.SelectedValue)

        CaseProcessAction.RequestedByAddressID = selpartyaddrID

    End Sub

#End Region

#Region " Formatting "

#End Region


#End Region

#Region " Properties "

#End Region

#Region " Methods "

#Region " New/Delete "


#End Region

#Region " Loading "

    ''' <summary>
    ''' Subscribes to status changes first, then builds the toolbar's form buttons with Print as the
    ''' action, fills the charge and party lists, and applies the warrant-number and settings rules
    ''' last so they act on filled controls.
    ''' </summary>
    Private Sub ucCaseProcessAction_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            AddHandler CaseProcessAction.ExecuteStatusCodeChanged, AddressOf HandleExecuteStatusChanged

            CourtGlobal.PopulateFormsOnToolbar(ToolStrip1, "CaseProcessActions", Print, AddressOf toolClick, 0)


            PopulatefgChargesComboLists()

            PopulateCboIssuedToPartyID()
            PopulateCboRequestedByPartyID()

            CheckToDisableWarrantNumber()

            EnforceSettings()

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The warrant number stays editable unless the action and its case have a type and court type
    ''' and CheckToUseSequenceNumber(False) reports that a sequence number is used, in which case
    ''' the box is disabled.
    ''' </summary>
    Private Sub CheckToDisableWarrantNumber()
        txtWarrantNumber.Enabled = True
        If (CaseProcessAction IsNot Nothing) AndAlso CaseProcessAction.ParentCase IsNot Nothing AndAlso CaseProcessAction.ProcessActionTypeID > 0 AndAlso CaseProcessAction.ParentCase.CourtTypeID > 0 Then
            If CaseProcessAction.CheckToUseSequenceNumber(False) Then
                txtWarrantNumber.Enabled = False
            End If
        End If
    End Sub

#Region " PopulateCboIssuedToPartyID "

#End Region

#End Region

#Region " Unloading "

#End Region

#Region " Printing "

    ''' <summary>
    ''' Previews the report in a modal viewer at 50% zoom; both the report and the viewer are
    ''' disposed by the Using blocks. A missing or not-ready report only produces an information
    ''' message.
    ''' </summary>
    Private Sub btnView_Click(sender As Object, e As EventArgs)
        Try

            Using rpt = CreateReport()
                If rpt IsNot Nothing AndAlso rpt.IsReady Then
                    Using rptview As New frmShowReport(rpt, CourtGlobal.Globals.ProcessActionTypes(CaseProcessAction.ProcessActionTypeID).ProcessActionTypeDescription)
                        rptview.crvReportViewer.Zoom(50)
                        rptview.ShowDialog()
                    End Using

                Else
                    Dim msg As New StringBuilder
                    msg.Append("The report could not be generated.")
                    msg.Append(vbLf)
                    msg.Append("One or more of the query values were not set.")

                    MessageBox.Show(msg.ToString, "Query Not Ready", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shared entry point that prints a docket-entry report for any process action. The action is
    ''' saved first so it has a stored CaseProcessActionID for the charge match below and for the
    ''' docket lookup.
    ''' </summary>
    Public Shared Sub PrintDocument(ByVal processAction As cCaseProcessAction)

        'we are printing a docket entry to represent a process action
        'Therefore, save the process action first
        If processAction Is Nothing Then
            MessageBox.Show("Please select a process action before printing.", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        Else
            processAction.Save()
        End If

        ' Warn the user they are attempting to print a report that does not use charges
        Dim intNumSelected As Integer = 0
        ' Counts the case charges linked to this action; when none are linked and the court type's
        ' presentation uses charges, printing stops.
        For Each chg In processAction.ParentCase.CaseCharges
            If chg.CaseProcessActionID = processAction.CaseProcessActionID Then
                intNumSelected += 1
            End If
        Next chg
        If intNumSelected = 0 AndAlso processAction.ParentCase IsNot Nothing AndAlso processAction.ParentCase IsNot Nothing AndAlso processAction.ParentCase.CourtTypePresentation IsNot Nothing AndAlso processAction.ParentCase.CourtTypePresentation.Charges Then
            MessageBox.Show("There are no charges selected for this Process Action.", "Select Charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        'GET AUTO DOCKET

        Dim cDockets As cCaseDocket = processAction.ParentCase.CaseDockets.FindAutoDocket(processAction, processAction.ProcessActionType.ProcessActionTypeCode)


        ' The report query is looked up by the process action type code; without one nothing is
        ' printed.
        Dim report As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey(processAction.ProcessActionType.ProcessActionTypeCode)
        If report Is Nothing Then
            MessageBox.Show("This Report has not been configured.", "Report Not Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If


        ' The clerk is the party of the currently logged-in user; the judge is the action's own
        ' judge when one is set, or else the case judge.
        Dim clerk As New cParty(CourtDataLayer.DataBaseShared, CourtDataLayer.GlobalsShared)
        clerk.Load(CourtDataLayer.DataBaseShared.CurrentUser.PartyID)

        Dim judge As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        If processAction.PartyJudgeID > 0 Then
            judge.Load(processAction.PartyJudgeID)
        Else
            judge.Load(processAction.ParentCase.JudgeID)
        End If

        '----added to enable the ability to regenerate a report---
        Dim oQuerySaveHeader As cQuerySaveHeader = Nothing
        If cDockets IsNot Nothing Then
            ' A saved header for this docket and query means the report was started before, so the
            ' user chooses between regenerating it and reopening it.
            oQuerySaveHeader = processAction.ParentCase.QuerySaveHeaders.GetBySourceTableNameSourceTableIDQueryID(cDockets.GetTableName, cDockets.ID, report.QueryID)
        End If
        Dim bCreatedNew As Boolean = oQuerySaveHeader Is Nothing

        If oQuerySaveHeader IsNot Nothing Then
            Dim msg As New StringBuilder
            msg.AppendLine("This report has already been started and has a status of " & oQuerySaveHeader.eFinalizeStatus.ToString & ".")
            msg.AppendLine("Would you like to regenerate this report?")
            msg.AppendLine("")
            msg.AppendLine("Choosing 'Yes' will delete all current information, including signatures,")
            msg.AppendLine("AND will delete any images on the docket.")
            msg.AppendLine("")
            msg.AppendLine("Choosing 'No' will open the existing report.")
            Dim intReturn As Integer = MessageBox.Show(msg.ToString, "Report Already Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If intReturn = vbYes Then
                ' Negating the IDs detaches the old header from its docket and case without
                ' deleting the row; for example, SourceTableID 42 becomes -42, so later lookups by
                ' docket and query no longer find it.
                oQuerySaveHeader.SourceTableID = (oQuerySaveHeader.SourceTableID * -1)
                oQuerySaveHeader.CaseID = (oQuerySaveHeader.CaseID * -1)
                If TypeOf oQuerySaveHeader.ParentCollection.ParentItem Is cCase AndAlso processAction.ParentCase.QuerySaveHeaders.Contains(oQuerySaveHeader) Then
                    processAction.ParentCase.QuerySaveHeaders.Remove(oQuerySaveHeader)
                End If
                oQuerySaveHeader.Save()

                ' Regenerating also deletes every document image on the docket, saves that
                ' deletion, empties the in-memory list and sets DocumentCount to -1.
                cDockets.Documents.DeleteAllItemsInCollection()
                cDockets.Documents.Save()
                cDockets.Documents.Clear()
                cDockets.DocumentCount = -1
                cDockets.Save()


                oQuerySaveHeader = Nothing
                bCreatedNew = True
            Else
                bCreatedNew = False
            End If

        End If

        Dim bAddCaseEvent As Boolean = False

        ' A case-event prompt is needed only for a new report on a docket whose query has a field
        ' object containing "caseevent", in any letter case, and only if no header exists yet for
        ' that docket and query.
        If bCreatedNew Then
            If cDockets IsNot Nothing Then
                For Each qf In report.QueryFields
                    If qf.FieldObject.ToLower.IndexOf("caseevent") >= 0 AndAlso processAction.ParentCase.QuerySaveHeaders.HasQuerySaveHeader(cDockets, report.QueryID) = False Then
                        bAddCaseEvent = True
                        Exit For
                    End If
                Next
            End If

        Else
            'Don't add the caseEvent, and insert the values from the previous querysave
            bAddCaseEvent = False
            ' Reopening an existing report fills the query fields from the values saved under the
            ' old header, so earlier entries reappear.
            report.QueryFields.LoadQueryFieldsFromQuerySaves(oQuerySaveHeader.QuerySaves)

        End If


        Dim oReport As IReport = bReport.CreateReport(report, cDockets, processAction)
        oReport.QuerySaveHeader = oQuerySaveHeader

        ' The wait cursor is switched off while the event picker is open and back on afterwards;
        ' cancelling the picker or choosing nothing adds no event.
        If bAddCaseEvent Then
            Using frm As New frmCaseEvents(processAction.ParentCase)
                System.Windows.Forms.Application.UseWaitCursor = False
                If frm.ShowDialog = DialogResult.OK Then
                    If frm.SelectedEvent IsNot Nothing Then
                        oReport.AddBaseItem(frm.SelectedEvent.ToBaseItem)
                    End If
                End If
                System.Windows.Forms.Application.UseWaitCursor = True
            End Using
        End If

        'Get Event Date from the case event--if there is one
        Dim caseEvent As cCaseEvent = Nothing
        Dim paEvent As cEvent = Nothing


        Dim bIsProcessActionSigned As Boolean = False
        ' Any failure in this lookup, such as no row for this court type and action type, is
        ' swallowed and leaves the flag False.
        Try
            bIsProcessActionSigned = _
                CourtGlobal.Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(processAction.ParentCase.CourtTypeID, processAction.ProcessActionTypeID).RequiredSignature
        Catch ex As Exception
        End Try

        'Add Process Action to report
        If bCreatedNew Then
            oReport.AddBaseItem(processAction.ToBaseItem)
            oReport.AddBaseItem(processAction.ParentCase.ToBaseItem)
            oReport.AddBaseItem(clerk.ToBaseItem, "CLKPartyID", True, True)
            oReport.AddBaseItem(judge.ToBaseItem, "JDGPartyID", True, True)
            caseEvent = processAction.ParentCase.CaseEvents.GetByCaseProcessAction(processAction)
            If caseEvent IsNot Nothing Then
                paEvent = caseEvent.ParentEvent
            End If
        End If

        ' Print variables from a previous run are cleared before printing.
        Printing.ClearPrintVariables()
        Printing.Print(oReport, processAction.ParentCase, paEvent, True)

        cDockets = Nothing
        clerk = Nothing
        report = Nothing
        judge = Nothing
        caseEvent = Nothing
        paEvent = Nothing

        ' Refreshing lets the case's header collection pick up headers saved during printing, so
        ' the next print of this action offers to regenerate.
        processAction.ParentCase.QuerySaveHeaders.Refresh()

    End Sub

    ''' <summary>
    ''' Builds the report for this control's action from the query keyed by the type code with query
    ''' type "Report". It returns Nothing when the query is missing or an error occurs, and the
    ''' caller owns and must dispose the result.
    ''' </summary>
    Private Function CreateReport() As IReport
        Dim report As IReport = Nothing

        Try
            Dim chCase As cCase = CaseProcessAction.ParentCase

            Dim processActionKey As String = CaseProcessAction.ProcessActionType.ProcessActionTypeCode

            'CHANGES made 7.26.22

            If processActionKey = "CP" Then processActionKey = "Capias" 'added 7.28.22 changed processActionKey to "Capias" 9.6.22

            'get reports by key and type
            Dim report1 As cQuery = CourtGlobal.Globals.Queries.GetQueryByKeyAndType(processActionKey, "Report")

            If report1 IsNot Nothing Then

                ' Query fields are filled from the case, its first defendant, the current user's
                ' party and the process action, in that order.
                report1.LoadQueryFieldsFromItem(chCase)

                Dim defendant As cParty = chCase.FirstDefendant.Party
                report1.LoadQueryFieldsFromItem(defendant)

                Dim clerk As cParty = CourtGlobal.Globals.PartyUsers(CourtGlobal.Database.CurrentUser.PartyID)
                report1.LoadQueryFieldsFromItem(clerk)

                report1.LoadQueryFieldsFromItem(CaseProcessAction)


                report = bReport.CreateReport(report1)
            Else
                ' A missing query is both logged as a warning and shown to the user, naming the
                ' key and query type that were searched.
                Dim msg As String = CaseProcessAction.ProcessActionType.ProcessActionTypeCode & " Report does not exist." & vbCrLf & "Could Not find QueryKey " & CaseProcessAction.ProcessActionType.ProcessActionTypeCode & " under QueryType Report"
                CourtGlobal.LogMessage(msg, , TraceEventType.Warning, False)
                MessageBox.Show(msg, "Missing Query Key", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

        Return report


    End Function


    ''' <summary>
    ''' Sets each Crystal formula whose name starts with "_" to the description of the lookup with
    ''' the same code in the "ReportVariables" group. The description is wrapped in double quotes so
    ''' the formula yields it as text; formulas with no matching lookup are left unchanged.
    ''' </summary>
    Private Shared Sub AddReportVariables(ByRef poReport As CrystalDecisions.CrystalReports.Engine.ReportDocument)

        Try

            For Each poFormula As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition In poReport.DataDefinition.FormulaFields
                '---Report variable should begin with an underscore---
                If String.Compare(poFormula.Name.Substring(0, 1), "_") = 0 Then
                    Dim oLkup As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(poFormula.Name, "ReportVariables")
                    If oLkup IsNot Nothing Then
                        poFormula.Text = """" & oLkup.Description & """"
                    End If
                End If
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Exports this action's report as PDF and stores it as a new document on the auto docket. It
    ''' returns early when no query is configured for the type code or CreateReport returns Nothing.
    ''' </summary>
    Private Sub CreatePDFForDocketEntry()

        Try

            Dim chCase As cCase = CaseProcessAction.ParentCase

            'MIG_API 4.6.23
            Dim oReport As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey(CaseProcessAction.ProcessActionType.ProcessActionTypeCode)
            If oReport Is Nothing Then Return
            oReport.LoadQueryFieldsFromItem(chCase)

            Dim defendant As cParty = chCase.CaseParties(chCase.FirstDefendantID).Party
            oReport.LoadQueryFieldsFromItem(defendant)


            Using oPrintReport As IReport = CreateReport()
                If oPrintReport Is Nothing Then Return

                Dim myMemoryStream As Stream = oPrintReport.ExportToStream(IReport.ExportFormatType.PortableDocFormat)

                ' The new document comes from the docket's first document entry, takes that
                ' entry's next sequence number, is page 1 with a "pdf" extension and is linked
                ' back to the docket by table name and CaseDocketID.
                Dim oDocument As cDocument = AutoCaseDocket.Documents(0).CreateNew
                oDocument.DocumentSequence = AutoCaseDocket.Documents(0).GetNextDocSequence
                oDocument.DocumentExtension = "pdf"
                oDocument.PageSequence = 1
                oDocument.SourceTableName = AutoCaseDocket.GetTableName
                oDocument.SourceTableID = AutoCaseDocket.CaseDocketID
                ' The record is saved before the image is written and saved again afterwards; when
                ' the export yields no stream, only the empty document record is kept.
                oDocument.Save()
                If myMemoryStream IsNot Nothing Then
                    oDocument.SaveImage(myMemoryStream, True, , True)
                End If
                oDocument.Save()
                oDocument = Nothing
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

#End Region

#Region " Saving "

    ''' <summary>
    ''' Saves the action itself first, then its charges, and returns whatever the base control's
    ''' Save returns.
    ''' </summary>
    Public Overrides Function Save() As Integer Implements ICaseProcessAction.Save


        CaseProcessAction.Save()
        'Save Charges

        SetCharges()

        Return MyBase.Save()
    End Function

#End Region

#Region " Case Event "

    Private Sub lblCaseEvent_Click(sender As Object, e As EventArgs) Handles lblCaseEvent.Click
        Dim bChange As Boolean = False
        ' An action with no event (ID zero or less) gets one without asking; replacing an existing
        ' event needs a Yes from the user.
        If CaseProcessAction.CaseEventID <= 0 Then
            bChange = True
        ElseIf MessageBox.Show("Are you sure you wish to change this event?", "Confirm Change", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            bChange = True
        End If

        If bChange Then
            Using frmSelect As New frmSelectItem(CaseProcessAction.ParentCaseProcessActions.ParentCase.CaseEvents, "", False)
                frmSelect.Text = "Select a Case Event"
                If frmSelect.ShowDialog = DialogResult.OK Then
                    ' The cached CaseEvent object is cleared before the new ID is set so the
                    ' action does not keep pointing at the old event, then the event-dependent
                    ' requirements are reapplied.
                    CaseProcessAction.CaseEvent = Nothing
                    CaseProcessAction.CaseEventID = frmSelect.Selection.ID
                    SetRequireEventInfo()
                End If
            End Using
        End If


    End Sub

#End Region

#Region " Process Action Reason "

    ''' <summary>
    ''' Adds the reasons chosen in the dialog to the existing reason text, each on its own line;
    ''' cancelling changes nothing.
    ''' </summary>
    Private Sub picSearch_Click(sender As Object, e As EventArgs) Handles picSearch.Click

        Using frmReasonCode As New frmProcessActionReason
            If frmReasonCode.ShowDialog() = DialogResult.OK Then
                'Add a carriage return, and add all new Reasons to the text
                Dim strReasons As String = CaseProcessAction.ProcessActionReasonCode

                ' Existing text gets a line break before the new reasons, and every added reason
                ' ends with one. For example, "A" plus reasons B and C gives "A", "B" and "C" on
                ' separate lines with a trailing line break.
                If strReasons.Length > 0 Then strReasons += vbCrLf

                For Each reason As String In frmReasonCode.Reasons
                    strReasons += reason & vbCrLf
                Next

                ' The model and the text box are both set, so they match without waiting for data
                ' binding.
                CaseProcessAction.ProcessActionReasonCode = strReasons
                txtProcessActionReasonCode.Text = strReasons
                txtProcessActionReasonCode.Refresh()
            End If
        End Using

    End Sub

#End Region

#Region " Copy/Paste Events "


#End Region

#End Region

End Class
