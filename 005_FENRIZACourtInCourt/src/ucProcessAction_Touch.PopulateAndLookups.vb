' Fills the touch control's selection buttons with readable text for the current ProcessAction,
' showing "Not Selected" when the underlying ID or code is unset. Party buttons resolve against
' the parent case's parties first, matching sealed, expunged or confidential parties by
' OriginalPartyID. Judge, agency and officer buttons resolve against lists cached on Globals, and
' code fields resolve against lookup tables without regard to case. The shared CreateLookups
' helpers turn business item lists into cLookups, and PopLookups shows them in a picker dialog and
' returns the choice. The process action type click handler builds lookups, preselects the current
' type, shows the picker, writes back the ID and refreshes the button.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting


Partial Public Class ucProcessAction_Touch
    Inherits System.Windows.Forms.UserControl

#Region " Populate "

    Private Sub Populate_btnIssuedToPartyID()
        ' An ID of zero or less counts as unset.
        If ProcessAction IsNot Nothing AndAlso ProcessAction.IssuedToPartyID > 0 Then
            If ProcessAction.ParentCase.CaseParties.GetByPartyID(ProcessAction.IssuedToPartyID) IsNot Nothing Then
                ' A hidden party's current PartyID differs from the ID stored on the action, so
                ' sealed, expunged or confidential parties are matched by OriginalPartyID and the
                ' others by PartyID.
                btnIssuedToPartyID.Text = (From x As cCaseParty In ProcessAction.ParentCase.CaseParties Where If(x.IsSealed OrElse x.IsExpunged OrElse x.IsConfidential, x.OriginalPartyID, x.PartyID) = ProcessAction.IssuedToPartyID).FirstOrDefault().DisplayName
            Else
                ' A party that is not on the parent case still gets a name, fetched by ID through
                ' cParty, rather than "Not Selected".
                btnIssuedToPartyID.Text = cParty.GetPartyDisplayName(ProcessAction.IssuedToPartyID)
            End If
        Else
            btnIssuedToPartyID.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnIssuedToPartyAddressID()
        ' The address must belong to the issued-to party's own address collection, so an address
        ' ID left over from a previously chosen party shows "Not Selected".
        If ProcessAction IsNot Nothing AndAlso ProcessAction.IssuedToPartyAddressID > 0 AndAlso ProcessAction.IssuedToParty IsNot Nothing AndAlso ProcessAction.IssuedToParty.PartyAddresses.Contains(ProcessAction.IssuedToPartyAddressID) Then
            btnIssuedToPartyAddressID.Text = (From x As cPartyAddress In ProcessAction.IssuedToParty.PartyAddresses Where x.PartyAddressID = ProcessAction.IssuedToPartyAddressID).FirstOrDefault().DisplayAddress
        Else
            btnIssuedToPartyAddressID.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnRequestedByPartyID()
        ' Same resolution as the issued-to party: case parties first, with OriginalPartyID used
        ' for hidden parties, then a direct name lookup by ID.
        If ProcessAction IsNot Nothing AndAlso ProcessAction.RequestedByPartyID > 0 Then
            If ProcessAction.ParentCase.CaseParties.GetByPartyID(ProcessAction.RequestedByPartyID) IsNot Nothing Then
                btnRequestedByPartyID.Text = (From x As cCaseParty In ProcessAction.ParentCase.CaseParties Where If(x.IsSealed OrElse x.IsExpunged OrElse x.IsConfidential, x.OriginalPartyID, x.PartyID) = ProcessAction.RequestedByPartyID).FirstOrDefault().DisplayName
            Else
                ' LOAD Party..
                btnRequestedByPartyID.Text = cParty.GetPartyDisplayName(ProcessAction.RequestedByPartyID)
            End If
        Else
            btnRequestedByPartyID.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnRequestedByAddressID()
        ' The address is only shown when RequestedByAddressID is set. The requesting party's
        ' addresses are read from a freshly loaded party, not from the parent case.
        If ProcessAction IsNot Nothing AndAlso ProcessAction.RequestedByAddressID > 0 Then
            ' LOAD PARTY
            Dim p As New cParty(Globals.Database, Globals)
            ' The party is loaded by RequestedByPartyID. A result ID above zero shows that a party
            ' was found, and only then are its addresses checked.
            p.Load(ProcessAction.RequestedByPartyID)
            If p.ID > 0 AndAlso p.PartyAddresses.Contains(ProcessAction.RequestedByAddressID) Then
                btnRequestedByAddressID.Text = (From x As cPartyAddress In p.PartyAddresses Where x.PartyAddressID = ProcessAction.RequestedByAddressID).FirstOrDefault().DisplayAddress
            Else
                btnRequestedByAddressID.Text = "Not Selected"
            End If
            'UNLOAD PARTY
            p.Dispose()
            p = Nothing
        Else
            btnRequestedByAddressID.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnPartyJudgeID()
        If ProcessAction IsNot Nothing AndAlso ProcessAction.PartyJudgeID > 0 Then
            ' Only judges in the Globals.PartyJudges cache can be shown. A judge ID missing from
            ' that list displays "Not Selected" and is not loaded.
            If Globals.PartyJudges.Contains(ProcessAction.PartyJudgeID) Then
                btnPartyJudgeID.Text = (From x As cParty In Globals.PartyJudges Where x.PartyID = ProcessAction.PartyJudgeID).FirstOrDefault().DisplayName
            Else
                btnPartyJudgeID.Text = "Not Selected"
            End If
        Else
            btnPartyJudgeID.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnExecuteStatusCode()
        ' The code is trimmed before testing for blank, so a code of only spaces counts as unset.
        If ProcessAction IsNot Nothing AndAlso ProcessAction.ExecuteStatusCode.Trim().Length > 0 Then
            ' Both sides are trimmed and lowercased, so a stored code " ws " matches a lookup code
            ' "WS". The first match wins.
            Dim l As cLookup = (From x In Globals.Lookups.GetLookups("ExecuteStatus", "", "") Where x.Code.Trim().ToLower() = ProcessAction.ExecuteStatusCode.Trim().ToLower()).FirstOrDefault()
            If l IsNot Nothing Then
                btnExecuteStatusCode.Text = l.Description
            Else
                btnExecuteStatusCode.Text = "Not Selected"
            End If
        Else
            btnExecuteStatusCode.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnMethod()
        If ProcessAction IsNot Nothing AndAlso ProcessAction.Method.Trim.Length > 0 Then
            ' Same case-insensitive match as the execute status, against the "ProcessActionMethod"
            ' lookup category.
            Dim l As cLookup = (From x In Globals.Lookups.GetLookups("ProcessActionMethod", "", "") Where x.Code.Trim.ToLower = ProcessAction.Method.Trim.ToLower).FirstOrDefault
            If l IsNot Nothing Then
                btnMethod.Text = l.Description
            Else
                btnMethod.Text = "Not Selected"
            End If
        Else
            btnMethod.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_ExecuteAgencyPartyID()
        If ProcessAction IsNot Nothing AndAlso ProcessAction.ExecuteAgencyPartyID > 0 Then
            ' Agencies resolve only against the Globals.PartyAgencies cache, the same way judges
            ' do.
            If Globals.PartyAgencies.Contains(ProcessAction.ExecuteAgencyPartyID) Then
                btnExecuteAgencyPartyID.Text = (From x As cParty In Globals.PartyAgencies Where x.PartyID = ProcessAction.ExecuteAgencyPartyID).FirstOrDefault().DisplayName
            Else
                btnExecuteAgencyPartyID.Text = "Not Selected"
            End If
        Else
            btnExecuteAgencyPartyID.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnExecuteOfficerPartyID()
        If ProcessAction IsNot Nothing AndAlso ProcessAction.ExecuteOfficerPartyID > 0 Then
            ' Officers resolve only against the Globals.PartyOfficers cache.
            If Globals.PartyOfficers.Contains(ProcessAction.ExecuteOfficerPartyID) Then
                btnExecuteOfficerPartyID.Text = (From x As cParty In Globals.PartyOfficers Where x.PartyID = ProcessAction.ExecuteOfficerPartyID).FirstOrDefault().DisplayName
            Else
                btnExecuteOfficerPartyID.Text = "Not Selected"
            End If
        Else
            btnExecuteOfficerPartyID.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnReleaseOptions()
        If ProcessAction IsNot Nothing AndAlso ProcessAction.ReleaseOptions.Trim.Length > 0 Then
            ' Release options are stored as a lookup code and resolved in the "ReleaseOptions"
            ' category with the same trimmed, lowercased comparison.
            Dim l As cLookup = (From x In Globals.Lookups.GetLookups("ReleaseOptions", "", "") Where x.Code.Trim.ToLower = ProcessAction.ReleaseOptions.Trim.ToLower).FirstOrDefault
            If l IsNot Nothing Then
                btnReleaseOptions.Text = l.Description
            Else
                btnReleaseOptions.Text = "Not Selected"
            End If
        Else
            btnReleaseOptions.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnCaseEventID()
        ' The event must be in the parent case's CaseEvents collection. The button text is
        ' whatever cCaseEvent.ToString produces.
        If ProcessAction IsNot Nothing AndAlso ProcessAction.CaseEventID > 0 AndAlso ProcessAction.ParentCase.CaseEvents.Contains(ProcessAction.CaseEventID) Then
            Dim ce As cCaseEvent = ProcessAction.ParentCase.CaseEvents(ProcessAction.CaseEventID)
            If ce IsNot Nothing Then
                btnCaseEventID.Text = ce.ToString()
            Else
                btnCaseEventID.Text = "Not Selected"
            End If
        Else
            btnCaseEventID.Text = "Not Selected"
        End If
    End Sub

#End Region

#Region " Pop Lookups "

    ''' <summary>
    ''' Shows the picker dialog with the given lookups and returns the user's choice. On OK it
    ''' returns the dialog's SelectedItems. On any other result it returns the same selected list
    ''' that was passed in, so callers see cancel as "no change".
    ''' </summary>
    Public Shared Function PopLookups(ByVal title As String, ByVal lookups As cLookups, ByVal selected As List(Of cLookup), ByVal multi As Boolean, Optional ByVal doublewidthbuttons As Boolean = False) As List(Of cLookup)
        PopLookups = Nothing

        Using frm As New CourtControls.frmPopLookups(title, lookups, multi, doublewidthbuttons)
            ' The current selection is preselected in the dialog before it opens.
            frm.SelectLookupsSilent(selected)
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Return frm.SelectedItems
            Else
                Return selected
            End If
        End Using

    End Function

    ''' <summary>
    ''' Converts business items into an active, ICP-enabled cLookups collection with SuppressDirty
    ''' set. The lookup ID is the item ID. The code and description come from the named fields.
    ''' </summary>
    Public Shared Function CreateLookups(ByVal fenrizaCol As List(Of FENRIZABaseClassItem), ByVal codeFieldName As String, ByVal descriptionFieldName As String) As cLookups
        CreateLookups = New cLookups(Globals.Database, Globals)
        Dim lk As cLookup = Nothing
        Dim fenrizaItem As FENRIZABaseClassItem = Nothing
        For i As Integer = 0 To fenrizaCol.Count - 1 Step 1
            fenrizaItem = fenrizaCol.ElementAt(i)
            lk = New cLookup(Globals.Database, Globals)
            lk.SuppressDirty = True
            lk.Active = True
            lk.ICPEnabled = True
            lk.ID = fenrizaItem.ID
            ' DisplayOrder is taken from a DisplayOrder field, otherwise from
            ' ProsecutorSequenceNumber. If the item has neither, the lookup keeps its default
            ' order.
            If fenrizaItem.FieldExists("DisplayOrder") Then
                lk.DisplayOrder = CType(fenrizaItem.FieldByName("DisplayOrder"), Integer)
            ElseIf fenrizaItem.FieldExists("ProsecutorSequenceNumber") Then
                lk.DisplayOrder = CType(fenrizaItem.FieldByName("ProsecutorSequenceNumber"), Integer)
            End If
            If TypeOf (fenrizaItem) Is cCaseParty Then
                Dim cp As cCaseParty = TryCast(fenrizaItem, cCaseParty)
                If cp IsNot Nothing Then
                    ' Hidden case parties get OriginalPartyID as their code, matching how the
                    ' Populate methods resolve party IDs.
                    If cp.IsExpunged OrElse cp.IsConfidential OrElse cp.IsSealed Then
                        lk.Code = cp.OriginalPartyID.ToString()
                    Else
                        lk.Code = fenrizaItem.FieldByName(codeFieldName)
                    End If
                End If
            Else
                lk.Code = CStr(fenrizaItem.FieldByName(codeFieldName))
            End If
            ' A description field name containing "|" names several fields whose values are joined
            ' line by line. For example, "Name|Address" gives the name, a newline, then the
            ' address.
            If Not descriptionFieldName.Contains("|") Then
                lk.Description = CStr(fenrizaItem.FieldByName(descriptionFieldName))
            Else
                Dim descriptionFields() As String = descriptionFieldName.Split("|")
                lk.Description = CStr(fenrizaItem.FieldByName(descriptionFields(0)))
                For Each fld As String In descriptionFields.Skip(1)
                    lk.Description = String.Concat(lk.Description, Environment.NewLine, CStr(fenrizaItem.FieldByName(fld)))
                Next
            End If
            CreateLookups.Add(lk)
        Next
    End Function

    ''' <summary>
    ''' Builds one lookup collection from several item lists, each converted the same way as in the
    ''' single-list overload. List j uses code and description field names at index j.
    ''' </summary>
    Public Shared Function CreateLookups(ByVal fenrizaCols As List(Of List(Of FENRIZABaseClassItem)), ByVal codeFieldNames As List(Of String), ByVal descriptionFieldNames As List(Of String)) As cLookups
        CreateLookups = New cLookups(Globals.Database, Globals)
        For j As Integer = 0 To fenrizaCols.Count - 1 Step 1
            Dim fenrizaCol As List(Of FENRIZABaseClassItem) = fenrizaCols.ElementAt(j)
            Dim codeFieldName As String
            ' When there are fewer names than lists, the first name is reused. For example, three
            ' lists with one code field name all use that one name.
            If j < codeFieldNames.Count Then
                codeFieldName = codeFieldNames.ElementAt(j)
            Else
                codeFieldName = codeFieldNames.FirstOrDefault
            End If
            Dim descriptionFieldName As String
            If j < descriptionFieldNames.Count Then
                descriptionFieldName = descriptionFieldNames.ElementAt(j)
            Else
                descriptionFieldName = descriptionFieldNames.FirstOrDefault
            End If
            For Each fenrizaItem As FENRIZABaseClassItem In fenrizaCol
                Dim lk As New cLookup(Globals.Database, Globals)
                lk.SuppressDirty = True
                lk.Active = True
                lk.ICPEnabled = True
                lk.ID = fenrizaItem.ID
                If fenrizaItem.FieldExists("DisplayOrder") Then
                    lk.DisplayOrder = CType(fenrizaItem.FieldByName("DisplayOrder"), Integer)
                ElseIf fenrizaItem.FieldExists("ProsecutorSequenceNumber") Then
                    lk.DisplayOrder = CType(fenrizaItem.FieldByName("ProsecutorSequenceNumber"), Integer)
                End If
                If TypeOf (fenrizaItem) Is cCaseParty Then
                    Dim cp As cCaseParty = TryCast(fenrizaItem, cCaseParty)
                    If cp IsNot Nothing Then
                        If cp.IsExpunged OrElse cp.IsConfidential OrElse cp.IsSealed Then
                            lk.Code = cp.OriginalPartyID.ToString()
                        Else
                            lk.Code = fenrizaItem.FieldByName(codeFieldName)
                        End If
                    End If
                Else
                    lk.Code = CStr(fenrizaItem.FieldByName(codeFieldName))
                End If
                If Not descriptionFieldName.Contains("|") Then
                    lk.Description = CStr(fenrizaItem.FieldByName(descriptionFieldName))
                Else
                    Dim descriptionFields() As String = descriptionFieldName.Split("|")
                    lk.Description = CStr(fenrizaItem.FieldByName(descriptionFields(0)))
                    For Each fld As String In descriptionFields.Skip(1)
                        lk.Description = String.Concat(lk.Description, Environment.NewLine, CStr(fenrizaItem.FieldByName(fld)))
                    Next
                End If
                CreateLookups.Add(lk)
            Next
        Next
    End Function

#End Region

    Private Sub btnProcessActionTypeID_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnProcessActionTypeID.Click
        ' Does nothing until a process action is bound.
        If ProcessAction Is Nothing Then Return
        Dim lks As New cLookups(Globals.Database, Globals)
        ' Process action types are sorted by description before conversion, so the picker lists
        ' them alphabetically. This result replaces the collection created on the line above.
        lks = CreateLookups(Globals.ProcessActionTypes.OrderBy(Function(x) x.ProcessActionTypeDescription).Select(Function(y) y.ToBaseItem()).ToList, "ProcessActionTypeCode", "ProcessActionTypeDescription")
        Dim selLk As cLookup = Nothing
        Dim selected As New List(Of cLookup)
        If ProcessAction.ProcessActionTypeID > 0 Then
            ' The lookups are keyed by ID, so the current type is preselected by its ID.
            If lks.Contains(ProcessAction.ProcessActionTypeID) Then
                selected.Add(lks(ProcessAction.ProcessActionTypeID))
            Else
                ' If the current type is not in the built list, a lookup is made directly from
                ' Globals.ProcessActionTypes so the picker still shows the current value as
                ' selected.
                selLk = New cLookup(Globals.Database, Globals)
                selLk.SuppressDirty = True
                selLk.Active = True
                selLk.ICPEnabled = True
                selLk.ID = ProcessAction.ProcessActionTypeID
                selLk.Code = Globals.ProcessActionTypes(selLk.ID).ProcessActionTypeCode
                selLk.Description = Globals.ProcessActionTypes(selLk.ID).ProcessActionTypeDescription
                selected.Add(selLk)
            End If
        End If
        ' Single selection only (multi is False).
        selected = PopLookups("Process Action Type", lks, selected, False)
        ' Exactly one selection sets the type. An empty result clears it to 0. A cancel returns
        ' the prior selection, so an existing type is kept.
        If selected.Count = 1 Then
            ProcessAction.ProcessActionTypeID = selected(0).ID
        Else
            ProcessAction.ProcessActionTypeID = 0
        End If
        Populate_btnProcessActionTypeID()
        ' The lookups and the selected items are disposed once the button text has been refreshed.
        lks.Dispose()
        lks = Nothing
        For Each l As cLookup In selected
            l.Dispose()
        Next
        selected.Clear()
        ' Clears the touch button's Selected state after the picker closes.
        btnProcessActionTypeID.Selected = False
    End Sub

End Class
