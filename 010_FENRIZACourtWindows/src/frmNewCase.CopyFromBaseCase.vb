' Copies parties, dockets and events from the codefendant base case into the case being built on
' this form. Each handler opens the base case with Globals.OpenGlobalCase and builds a SQL query
' listing its candidate rows. It shows that query in a ucGenericSelection inside a modal
' frmGeneric, then clones each chosen row into the matching collection of _case with CopyTo and
' saves that collection. Whenever the base case was opened, a Finally block releases it with
' CloseGlobalCase, including on early exits. Only the party handler checks the user's rights and
' assigns new party types and parent links.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports CourtConstants
Imports CourtGlobal
Imports FENRIZALib.Conversion
Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm
#Region " Declarations "

#End Region

#Region " Event Handlers "
    ''' <summary>
    ''' Lets the user choose parties from the base case, filtered by the user's security rights, and
    ''' give each one a party type in the new case before it is copied.
    ''' </summary>
    Private Sub btnSelectParties_Click(sender As Object, e As EventArgs) Handles btnSelectParties.Click
        ' An ID of zero or less means no base case is chosen, so nothing is opened.
        If CodefendentBaseCaseID <= 0 Then
            MessageBox.Show("No Base Case is selected!", "Cannot Select Parties", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim sourceCase As cCase = Nothing
        Try
            Dim casePartyTypes As String = String.Empty
            Dim types As List(Of cCasePartyType) = Nothing
            If _case IsNot Nothing Then
                ' Party types come from the case type when it defines any, otherwise from the
                ' court type, and only active types are kept.
                If _case.CaseType IsNot Nothing AndAlso _case.CaseType.CasePartyTypes.Count > 0 Then
                    types = _case.CaseType.CasePartyTypes.Where(Function(x) x.Active).ToList()
                ElseIf _case.CourtType IsNot Nothing Then
                    types = _case.CourtType.CasePartyTypes.Where(Function(x) x.Active).ToList()
                End If
                If types Is Nothing OrElse types.Count = 0 Then
                    MessageBox.Show("Could not find party types for this case's courtype/casetype", "Cannot Select Parties", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' The distinct type codes are joined with "|" and passed to the selection control
                ' as the choices for the new party type.
                casePartyTypes = String.Join("|", types.Select(Function(x) x.CasePartyType).Distinct().ToArray())
            Else
                ' Without a case loaded there is nowhere to copy to, so the handler stops before
                ' the base case is opened.
                Exit Sub
            End If


            sourceCase = Globals.OpenGlobalCase(CodefendentBaseCaseID)
            ' The Finally block still closes the case returned here.
            If sourceCase.ID <= 0 Then
                Exit Sub
            End If

            ' Parties are grouped by their PartySecurity value: 1, 2 and 4 each form a group,
            ' while 0 and 3 go straight to the restricted list. A party with any other value is in
            ' no group and is never offered.
            Dim publicParties = sourceCase.CaseParties.Where(Function(x) x.PartySecurity = 1).ToList()
            Dim privateParties = sourceCase.CaseParties.Where(Function(x) x.PartySecurity = 2).ToList()
            Dim officerParties = sourceCase.CaseParties.Where(Function(x) x.PartySecurity = 4).ToList()
            Dim restrictedParties = sourceCase.CaseParties.Where(Function(x) x.PartySecurity = 0 OrElse x.PartySecurity = 3).ToList()

            Dim sql As String = String.Empty
            Dim cpIds As New List(Of cCaseParty)
            Dim partiesSql As String = String.Empty
            If publicParties.Count > 0 Then
                ' Only the first party's PartySecurityRight is checked, and the result applies to
                ' the whole group. A group the user cannot access is moved into the restricted
                ' list instead of being dropped.
                If Not CurrentUser.Rights.CanAccess(publicParties(0).PartySecurityRight) Then
                    restrictedParties.AddRange(publicParties)
                Else
                    cpIds.AddRange(publicParties)
                End If
            End If
            If privateParties.Count > 0 Then
                If Not CurrentUser.Rights.CanAccess(privateParties(0).PartySecurityRight) Then
                    restrictedParties.AddRange(privateParties)
                Else
                    cpIds.AddRange(privateParties)
                End If
            End If
            If officerParties.Count > 0 Then
                If Not CurrentUser.Rights.CanAccess(officerParties(0).PartySecurityRight) Then
                    restrictedParties.AddRange(officerParties)
                Else
                    cpIds.AddRange(officerParties)
                End If
            End If
            If cpIds.Count > 0 Then
                'Allow selecting more than once, 
                'EG: Create many dockets for a case based on a codefendant base case
                partiesSql = "SELECT 0 as [Select],CasePartyID,dbo.fnGetDisplayNameByPartyID(OriginalPartyID) as [Name],CasePartyType as [Party Type In Parent Case], '' as [Party Type In New Case] FROM tblCaseParty cp WITH (NOLOCK) WHERE CasePartyID in (@CasePartyIDS)"
                ' The IDs are inlined into the IN list. For example, parties 12 and 15 produce
                ' "WHERE CasePartyID in (12,15)".
                partiesSql = partiesSql.Replace("@CasePartyIDS", String.Join(",", cpIds.Select(Function(x) x.CasePartyID.ToString()).ToArray()))
            End If
            If restrictedParties.Count > 0 Then
                ' For restricted parties, the display name is looked up from PartyID rather than
                ' OriginalPartyID.
                sql = "SELECT 0 as [Select],CasePartyID,dbo.fnGetDisplayNameByPartyID(PartyID) as [Name],CasePartyType as [Party Type In Parent Case], '' as [Party Type In New Case] FROM tblCaseParty cp WITH (NOLOCK) WHERE CasePartyID in (@CasePartyIDS)"
                sql = sql.Replace("@CasePartyIDS", String.Join(",", restrictedParties.Select(Function(x) x.CasePartyID.ToString()).ToArray()))
            End If

            ' When both queries exist they are joined with UNION ALL and ordered by CasePartyID.
            ' When only the accessible query exists it gets the ORDER BY alone. When neither
            ' exists, sql stays empty and no dialog is shown.
            If sql.Length > 0 Then
                If partiesSql.Length > 0 Then 'restricted users need the persontype
                    sql &= " UNION ALL " & partiesSql & " Order By CasePartyID"
                End If
            Else
                sql = partiesSql
                If sql.Length > 0 Then sql &= " Order By CasePartyID"
            End If

            If sql.Length > 0 Then
                Using frm As New frmGeneric()
                    frm.Name = "frmSelectParties_NC"
                    frm.StartPosition = FormStartPosition.CenterScreen
                    frm.Text = ""
                    Dim uc As New ucGenericSelection(sql, casePartyTypes, "Select Parties")
                    uc.Dock = DockStyle.Fill
                    frm.MainContainer.Controls.Add(uc)
                    frm.BackColor = Color.AliceBlue
                    If frm.ShowDialog() = DialogResult.OK Then
                        Dim lstIDs As New List(Of Integer)
                        Dim lstTypes As New List(Of String)
                        ' Rows are sorted by the chosen new type in descending order, which sets
                        ' the creation order inside each pass. The IDs and types are kept in two
                        ' parallel lists that are later matched by index.
                        For Each row In uc.Selection.OrderByDescending(Function(x) x("Party Type In New Case")).ToList()
                            lstIDs.Add(CIntFromObj(row("CasePartyID")))
                            lstTypes.Add(CStrFromObj(row("Party Type In New Case")))
                        Next
                        Dim newCaseParty As cCaseParty = Nothing
                        Dim cpCopyIgnoreProperties = New String() {"CaseID", "ParentCasePartyID"}
                        ' The first pass copies only parties whose type is not ATT. This way the
                        ' parties that attorneys may point to already exist in the new case before
                        ' the second pass looks them up.
                        For Each i As Integer In lstIDs
                            Dim cpSourceCopy As cCaseParty = sourceCase.CaseParties(i)
                            Dim newType As String = lstTypes(lstIDs.IndexOf(i))
                            ' A row left without a new type keeps its type from the base case.
                            If String.IsNullOrEmpty(newType) Then newType = cpSourceCopy.CasePartyType
                            If Not String.Equals(cpSourceCopy.CasePartyType, "ATT", StringComparison.CurrentCultureIgnoreCase) Then
                                ' A party already present with the same PartyID and type is
                                ' skipped. Running the selection again therefore adds no
                                ' duplicates.
                                Dim cpDest As cCaseParty = _case.CaseParties.GetByPartyIDCasePartyType(cpSourceCopy.PartyID, newType)
                                If cpDest Is Nothing Then
                                    newCaseParty = _case.CaseParties.CreateNew()
                                    ' CaseID and ParentCasePartyID are not copied. The new party
                                    ' keeps the new case's CaseID, and its parent link is
                                    ' recomputed below.
                                    cpSourceCopy.CopyTo(newCaseParty, cpCopyIgnoreProperties)
                                    newCaseParty.CasePartyType = newType
                                    ' The parent is looked up in the new case by the base-case
                                    ' parent's PartyID and its original type. If that parent was
                                    ' given a different type here, no match is found and no parent
                                    ' link is set.
                                    If cpSourceCopy.ParentCasePartyID > 0 Then
                                        Dim sourceCaseParty As cCaseParty = sourceCase.CaseParties.FirstOrDefault(Function(x) x.CasePartyID = cpSourceCopy.ParentCasePartyID)
                                        If sourceCaseParty IsNot Nothing Then
                                            Dim destCaseParty As cCaseParty = _case.CaseParties.FirstOrDefault(Function(x) x.PartyID = sourceCaseParty.PartyID AndAlso x.CasePartyType = sourceCaseParty.CasePartyType)
                                            If destCaseParty IsNot Nothing Then newCaseParty.ParentCasePartyID = destCaseParty.CasePartyID
                                        End If
                                    End If
                                    newCaseParty.Save()
                                End If
                            End If
                        Next
                        ' The second pass repeats the same copy steps for ATT parties only, so
                        ' their parent lookups can find parties created in the first pass.
                        For Each i As Integer In lstIDs
                            Dim cpSourceCopy As cCaseParty = sourceCase.CaseParties(i)
                            Dim newType As String = lstTypes(lstIDs.IndexOf(i))
                            If String.IsNullOrEmpty(newType) Then newType = cpSourceCopy.CasePartyType
                            If String.Equals(cpSourceCopy.CasePartyType, "ATT", StringComparison.CurrentCultureIgnoreCase) Then
                                Dim cpDest As cCaseParty = _case.CaseParties.GetByPartyIDCasePartyType(cpSourceCopy.PartyID, newType)
                                If cpDest Is Nothing Then
                                    newCaseParty = _case.CaseParties.CreateNew()
                                    cpSourceCopy.CopyTo(newCaseParty, cpCopyIgnoreProperties)
                                    newCaseParty.CasePartyType = newType
                                    If cpSourceCopy.ParentCasePartyID > 0 Then
                                        Dim sourceCaseParty As cCaseParty = sourceCase.CaseParties.FirstOrDefault(Function(x) x.CasePartyID = cpSourceCopy.ParentCasePartyID)
                                        If sourceCaseParty IsNot Nothing Then
                                            Dim destCaseParty As cCaseParty = _case.CaseParties.FirstOrDefault(Function(x) x.PartyID = sourceCaseParty.PartyID AndAlso x.CasePartyType = sourceCaseParty.CasePartyType)
                                            If destCaseParty IsNot Nothing Then newCaseParty.ParentCasePartyID = destCaseParty.CasePartyID
                                        End If
                                    End If
                                    newCaseParty.Save()
                                End If
                            End If
                        Next
                        ' Each new party is saved in the loops; the collection is then saved as a
                        ' whole and the party display is refreshed.
                        _case.CaseParties.Save()
                        DisplayCaseParties()
                    End If
                End Using
            End If
        Finally
            ' The base case is closed here on every exit after it was opened, including the early
            ' Exit Sub and any exception.
            If sourceCase IsNot Nothing Then Globals.CloseGlobalCase(sourceCase, False)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick dockets from the base case and appends copies of them to the new case.
    ''' </summary>
    Private Sub btnSelectDockets_Click(sender As Object, e As EventArgs) Handles btnSelectDockets.Click
        If CodefendentBaseCaseID <= 0 Then
            MessageBox.Show("No Base Case is selected!", "Cannot Select Parties", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim sourceCase As cCase = Nothing
        Try
            sourceCase = Globals.OpenGlobalCase(CodefendentBaseCaseID)
            ' Dockets are listed newest first by date, then by sequence number, and the CaseID is
            ' inlined into the query.
            Dim sql As String = "SELECT 0 as [Select], CaseDocketID, DocketDate, DocketText FROM tblCaseDocket WHERE CaseID = " & sourceCase.CaseID.ToString() _
                & " ORDER BY DocketDate DESC, DocketsequenceNumber DESC"
            Using frm As New frmGeneric()
                frm.Name = "frmSelectDockets_NC"
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.Text = ""
                Dim uc As New ucGenericSelection(sql, "", "Select Dockets")
                uc.Dock = DockStyle.Fill
                frm.MainContainer.Controls.Add(uc)
                frm.BackColor = Color.AliceBlue
                If frm.ShowDialog() = DialogResult.OK Then
                    Dim lstIDs As New List(Of Integer)
                    For Each row In uc.Selection
                        lstIDs.Add(CIntFromObj(row("CaseDocketID")))
                    Next
                    Dim newCaseDocket As cCaseDocket = Nothing
                    Dim dockIgnoreProperties = New String() {"CaseID"}
                    ' Each selected docket becomes a new docket on this case, with only CaseID
                    ' left uncopied. There is no check for existing copies, so choosing the same
                    ' docket again adds it again.
                    For Each i As Integer In lstIDs
                        Dim cpSourceCopy As cCaseDocket = sourceCase.CaseDockets(i)
                        newCaseDocket = _case.CaseDockets.CreateNew()
                        cpSourceCopy.CopyTo(newCaseDocket, dockIgnoreProperties)
                    Next
                    ' Nothing is written until the whole docket collection is saved here.
                    _case.CaseDockets.Save()
                End If
            End Using
        Finally
            If sourceCase IsNot Nothing Then Globals.CloseGlobalCase(sourceCase, False)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick events linked to the base case and appends copies of those case-event
    ''' links to the new case.
    ''' </summary>
    Private Sub btnSelectEvents_Click(sender As Object, e As EventArgs) Handles btnSelectEvents.Click
        If CodefendentBaseCaseID <= 0 Then
            MessageBox.Show("No Base Case is selected!", "Cannot Select Parties", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim sourceCase As cCase = Nothing
        Try
            sourceCase = Globals.OpenGlobalCase(CodefendentBaseCaseID)
            ' The joins to tblEvent and tblEventType give each row its event type code and start
            ' time, newest first.
            Dim sql As String = "SELECT 0 as [Select], CaseEventID, et.EventTypeCode as [Type], e.StartDateTime as [Date] FROM tblCaseEvent ce WITH (NOLOCK) " _
                & "INNER JOIN tblEvent e WITH (NOLOCK) ON ce.EventID = e.EventID " _
                & "INNER JOIN tblEventType et WITH (NOLOCK) ON e.EventTypeID = et.EventTypeID " _
                & "WHERE ce.CaseID = " & sourceCase.CaseID.ToString() _
                & " ORDER BY e.StartDateTime DESC"

            Using frm As New frmGeneric()
                frm.Name = "frmSelectEvents_NC"
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.Text = ""
                Dim uc As New ucGenericSelection(sql, "", "Select Events")
                uc.Dock = DockStyle.Fill
                frm.MainContainer.Controls.Add(uc)
                frm.BackColor = Color.AliceBlue
                If frm.ShowDialog() = DialogResult.OK Then
                    Dim lstIDs As New List(Of Integer)
                    For Each row In uc.Selection
                        lstIDs.Add(CIntFromObj(row("CaseEventID")))
                    Next
                    Dim newCaseEvent As cCaseEvent = Nothing
                    Dim ignoreProperties = New String() {"CaseID"}
                    ' Each selected case-event is copied with only CaseID left uncopied, and as
                    ' with dockets, repeated selections add repeated copies.
                    For Each i As Integer In lstIDs
                        Dim cpSourceCopy As cCaseEvent = sourceCase.CaseEvents(i)
                        newCaseEvent = _case.CaseEvents.CreateNew()
                        cpSourceCopy.CopyTo(newCaseEvent, ignoreProperties)
                    Next
                    _case.CaseEvents.Save()
                End If
            End Using
        Finally
            ' The base case is released whether or not the dialog was confirmed.
            If sourceCase IsNot Nothing Then Globals.CloseGlobalCase(sourceCase, False)
        End Try
    End Sub

#End Region

End Class
