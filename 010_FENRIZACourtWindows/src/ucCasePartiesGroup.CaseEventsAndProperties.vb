Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion

Partial Public Class ucCasePartiesGroup
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "Juvenile"

#Region "Private Variables"

#End Region


#Region "Public Events"
#End Region


    ''' <summary>
    ''' this function handles a change of an individual item in the UI.  We need to re-validate the citations 
    ''' for TCATS in order to clear an error on the Cit/Chg/Vio tab of the Citations form.
    ''' </summary>
    ''' <param name="sender">not used</param>
    ''' <param name="e">contains the item that has a property that was changed</param>
    ''' <remarks>Added code to test whether any of the
    ''' citations associated with the CaseParties object have not yet been sent to Tcats.  If they have
    ''' we call the function to validate the case for TCATS.</remarks>
    Private Sub HandleChildPartyChanged(ByVal sender As System.Object, ByVal e As BaseItemChangedEventArgs)
        'once a citation is submitted to Tcats we only allow validation for specific fields changed in the case or
        'defendant party.  If any of the listed fields of defendant party or case is changed, we need to validate
        'the citations for Tcats.
        If TypeOf e.Item Is cCaseParty OrElse TypeOf e.Item Is cParty Then
            ' test for unsent Citations and return if there are no such citations.
            If Not CaseObject Is Nothing AndAlso CaseObject.Citations.Count > 0 AndAlso CaseObject.Citations.CountNotSentToTCATS > 0 Then
                Dim id As Integer
                Dim cp As cCaseParty
                id = CIntFromObj(e.Item.FieldByName("PartyID"))
                ' ContainsPartyID is checked first, so GetByPartyID is only called for a party
                ' this case holds.
                If CaseObject.CaseParties.ContainsPartyID(id) Then
                    cp = CaseParties.GetByPartyID(id)
                    If Not cp Is Nothing Then
                        'we only need to validate for Tcats when the Defendant party is changed.
                        If cp.CasePartyType = "DEF" AndAlso cParty.IsTcatsField(e.PropertyName) Then
                            CaseObject.Citations.ValidateForTCATS()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub _case_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _case.ChildChanged

        If TypeOf e.Item Is cCaseParty Then
            Dim cp As cCaseParty = DirectCast(e.Item, cCaseParty)
            ' Property names are lowercased, so matching is case-insensitive.
            Select Case e.PropertyName.ToLower
                Case "partysequence", "parentcasepartyid"
                    ' the sequence is being updated, we need to find
                    ' the parent's record in the grid and update the attorney column
                    If cp.CasePartyType = "ATT" Then
                        If CaseParties.Contains(cp.ParentCasePartyID) Then
                            'don't refresh the case party if its attorney party sequence is greater than 1
                            If cp.PartySequence = 1 Then
                                cp = CaseParties(cp.ParentCasePartyID)
                                For Each row As Row In fg.Rows
                                    If TypeOf DirectCast(row, RowCol).UserData Is cCaseParty AndAlso _
                                    DirectCast(DirectCast(row, RowCol).UserData, cCaseParty).ID = cp.ID Then
                                        Me.RefreshRow(row)
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                Case "familyid"
                    ' the familyid is being updated, we need to refresh
                    ' this record in the grid when the FamilyID column is visible
                    If Me.fg.Cols(GridColumns.FamilyID).Visible Then
                        For Each row As Row In fg.Rows
                            If TypeOf DirectCast(row, RowCol).UserData Is cCaseParty AndAlso _
                            DirectCast(DirectCast(row, RowCol).UserData, cCaseParty).ID = cp.ID Then
                                Me.RefreshRow(row)
                                Exit For
                            End If
                        Next row
                    End If

                Case "casepartytype", "partyid"
                    ' partytype or pid being updated, ensure this cp is in this grid
                    If cp.CasePartyType = Me.CasePartyType.CasePartyType Then
                        ' Both IDs must be positive before the party is checked against the grid.
                        If cp.PartyID > 0 AndAlso cp.ID > 0 Then
                            ' this cp may not yet be in the grid, add it
                            Me.EnsurePartyContainedInGroup(cp)
                        End If
                    End If
                Case "addedparty"

                    ' this is the party being set, we need to update the 
                    ' cells for this record in the grid
                    For Each row As Row In fg.Rows
                        If TypeOf DirectCast(row, RowCol).UserData Is cCaseParty AndAlso _
                        DirectCast(DirectCast(row, RowCol).UserData, cCaseParty).ID = cp.ID Then
                            Me.RefreshRow(row)
                            Exit For
                        End If
                    Next row
            End Select

        End If
    End Sub
    Private Sub EnsurePartyContainedInGroup(ByVal cp As FENRIZA.Court.Business.cCaseParty)
        Dim found As Boolean = False
        Dim row As Row = Nothing
        If fg.Rows.Count > 0 Then
            For index As Integer = 0 To fg.Rows.Count - 1
                row = fg.Rows(index)
                If TypeOf DirectCast(row, RowCol).UserData Is FENRIZA.Court.Business.cCaseParty AndAlso _
                                DirectCast(DirectCast(row, RowCol).UserData, FENRIZA.Court.Business.cCaseParty).ID = cp.ID Then
                    found = True
                    Exit For
                End If
            Next
        End If
        ' An existing row needs nothing. A missing one triggers a full reload rather than a single
        ' row insert.
        If found Then
            Exit Sub
        Else
            ' this party is not in the grid already, cause the grid to reload
            LoadFG("")
            Exit Sub
        End If
    End Sub

    Private Sub _case_NewChildSaved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _case.NewChildSaved
        If TypeOf e.ItemAdded Is cCaseParty Then
            Dim cp As cCaseParty = DirectCast(e.ItemAdded, cCaseParty)
            ' A saved party of this group's type with a party assigned changes the row set, so the
            ' grid is rebuilt.
            If cp.CasePartyType = CasePartyType.CasePartyType AndAlso cp.PartyID > 0 Then
                ' the defendant is the only party in the list on arrival
                ' the grid will need to be reloaded
                LoadFG("")
            End If

            ' if this is an attorney, the grid row on the parent case party should be updated with the attorney information
            For x As Integer = fg.Rows.Fixed To (fg.Rows.Count - 1)
                Dim row As cCaseParty = TryCast(DirectCast(fg.Rows(x), RowCol).UserData, cCaseParty)
                If row IsNot Nothing AndAlso row.CasePartyID = cp.ParentCasePartyID Then
                    Me.RefreshRow(fg.Rows(x))
                    Return
                End If
            Next

        End If
    End Sub

    Private Sub _case_ChildRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _case.ChildRemoved
        If TypeOf e.ItemRemoved Is cCaseParty AndAlso _
        DirectCast(e.ItemRemoved, cCaseParty).CasePartyType = Me.CasePartyType.CasePartyType Then
            ' we need to reload the defendant grid
            Me.LoadFG("")
        End If
    End Sub

    Private Sub _case_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _case.PropertyChanged
        Select Case e.PropertyName
            Case "DefendantAttorneyID"
                If Me.CasePartyType.CasePartyType = "DEF" Then
                    For Each row As Row In Me.fg.Rows
                        If TypeOf DirectCast(row, RowCol).UserData Is cCaseParty AndAlso _
                            DirectCast(row, RowCol).UserData Is CaseObject.FirstDefendantCaseParty Then
                            Me.RefreshRow(row)
                        End If
                    Next
                End If

            Case "PlaintiffAttorneyID"
                If Me.CasePartyType.CasePartyType = "PLTF" Then
                    For Each row As Row In Me.fg.Rows
                        If TypeOf DirectCast(row, RowCol).UserData Is cCaseParty AndAlso _
                            DirectCast(row, RowCol).UserData Is CaseObject.FirstPlaintiffCaseParty Then
                            Me.RefreshRow(row)
                        End If
                    Next
                End If
        End Select
    End Sub

    Public Sub SetGridColumns(ByVal DOB As Boolean, ByVal DOD As Boolean, ByVal Gender As Boolean, ByVal FamilyID As Boolean, ByVal hasdetails As Boolean)
        If BugOff() Then
            Exit Sub
        End If
        ' A grid with no columns is left unchanged, including ParentHasDetails.
        If Me.fg.Cols.Count = 0 Then
            Exit Sub
        End If
        ' fgHeader gets the same settings so the header grid stays aligned with the data grid.
        Me.fg.Cols(GridColumns.DOB).Visible = DOB
        Me.fg.Cols(GridColumns.DOD).Visible = DOD
        Me.fg.Cols(GridColumns.Gender).Visible = Gender
        Me.fg.Cols(GridColumns.FamilyID).Visible = FamilyID
        Me.fgHeader.Cols(GridColumns.DOB).Visible = DOB
        Me.fgHeader.Cols(GridColumns.DOD).Visible = DOD
        Me.fgHeader.Cols(GridColumns.Gender).Visible = Gender
        Me.fgHeader.Cols(GridColumns.FamilyID).Visible = FamilyID
        Me.ParentHasDetails = hasdetails
    End Sub


    Private Sub SetCase()
        If Not CaseParties Is Nothing Then
            _case = CaseParties.ParentCase
        End If
    End Sub

    Public ReadOnly Property CaseObject() As cCase
        Get
            Return _case
        End Get
    End Property
    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal Value As Integer)
            _index = Value
            ' The column-header panel is shown only on the group at index 0. The height changes by
            ' 20 only when visibility actually flips, so setting the same index again does not
            ' resize the control.
            If _index = 0 Then
                If Not Me.pnlGridCols.Visible Then
                    Me.pnlGridCols.Visible = True
                    Me.Height += 20
                End If
            Else
                If Me.pnlGridCols.Visible Then
                    Me.pnlGridCols.Visible = False
                    Me.Height -= 20
                End If
            End If
        End Set
    End Property
    Public Property CasePartyType() As cCasePartyType
        Get
            Return _casePartyType
        End Get
        Set(ByVal value As cCasePartyType)

            _casePartyType = value
            If Not value Is Nothing Then
                Me.ugbPartyType.HeaderAppearance.Image = GetCategoryImage(value.CasePartyType)
                Me.ugbPartyType.Text = value.Description
            End If

        End Set
    End Property
    Public Property CaseParties() As cCaseParties
        Get
            Return _caseParties
        End Get
        Set(ByVal Value As cCaseParties)

            ' Handlers must come off the old collection before the swap, or it would keep raising
            ' HandleChildPartyChanged here. Setting the WithEvents _case to Nothing also detaches
            ' the Handles _case events until SetCase runs.
            If Not _caseParties Is Nothing Then
                RemoveHandler _caseParties.ChildPartyChanged, AddressOf HandleChildPartyChanged
                RemoveHandler _caseParties.ChildOfChildPartyChanged, AddressOf HandleChildPartyChanged
                _case = Nothing
            End If

            _caseParties = Value
            If Not _caseParties Is Nothing AndAlso
                Not CaseParties.ParentCase Is Nothing Then
                _caseParties.PopulateMemoryDisplayNames(DirectCast(CaseParties.ParentCase, cBaseCase).CaseID)
            End If
            ' _loading stays True through the reload so lblPage_Click ignores clicks made while
            ' the grid is being rebuilt.
            _loading = True
            LoadFG("")

            If Not _caseParties Is Nothing Then
                AddHandler _caseParties.ChildPartyChanged, AddressOf HandleChildPartyChanged
                AddHandler _caseParties.ChildOfChildPartyChanged, AddressOf HandleChildPartyChanged
                ' SetCase runs after the reload and only when a collection is set, so a Nothing
                ' value leaves _case cleared.
                SetCase()
            End If
            _loading = False

        End Set
    End Property
    Public Property CurrentCaseParty() As FENRIZA.Court.Business.cCaseParty
        Get
            Return _currentCaseParty
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCaseParty)
            Dim [raiseEvent] As Boolean = False
            ' CasePartySelected is raised only when the reference changes. SetActivateDeactivate
            ' runs on every set, including a repeat of the same party.
            If value IsNot _currentCaseParty Then
                [raiseEvent] = True
            End If
            _currentCaseParty = value
            If [raiseEvent] Then
                RaiseEvent CasePartySelected(Me, New CasePartySelectedEventArgs(_currentCaseParty))
            End If

            Me.SetActivateDeactivate()
        End Set
    End Property

    Public Sub UpdateDescription(ByVal desc As String)
        Me.ugbPartyType.Text = desc
    End Sub

    Public Sub SelectFirstParty()
        If fg.Rows.Count > fg.Rows.Fixed Then
            ' This writes the field directly rather than using CurrentCaseParty, so the event
            ' fires even when this party was already current and SetActivateDeactivate is not
            ' called.
            _currentCaseParty = TryCast(DirectCast(fg.Rows(fg.Rows.Fixed), RowCol).UserData, cCaseParty)
            If _currentCaseParty IsNot Nothing Then
                RaiseEvent CasePartySelected(Me, New CasePartySelectedEventArgs(_currentCaseParty))
            End If
            fg.Row = fg.Rows.Fixed
        End If
    End Sub

    Public Sub ClearAllSelected()
        ' -1 leaves the grid with no cursor row or column. The current party is cleared without
        ' raising CasePartySelected.
        fg.Row = -1
        fg.Col = -1
        fg.RowSel = -1
        fg.ColSel = -1
        For Each row As Row In fg.Rows
            row.Selected = False
        Next
        _currentCaseParty = Nothing
    End Sub

    Public Sub RefreshRow(ByVal cp As cCaseParty)
        ' this function will refresh the specified caseparty row in the grid
        ' with respect to any changes to the row

        If BugOff() Then
            Exit Sub
        End If

        Dim myDeactivatedRow As Row = Nothing
        Dim myActiveRow As Row = Nothing

        ' Rows are matched on CasePartyID, and each match is redrawn by the Row overload before it
        ' is repositioned.
        For Each row As Row In fg.Rows
            If TypeOf DirectCast(row, RowCol).UserData Is cCaseParty AndAlso _
            DirectCast(DirectCast(row, RowCol).UserData, cCaseParty).CasePartyID = cp.CasePartyID Then
                Me.RefreshRow(row)
                ' A DeactivateDate later than Date.MinValue marks the party as deactivated;
                ' Date.MinValue itself means active.
                If DirectCast(DirectCast(row, RowCol).UserData, cCaseParty).DeactivateDate > CDate(Date.MinValue) Then
                    myDeactivatedRow = row
                Else
                    myActiveRow = row
                End If
            End If
        Next

        ' If matching rows are both active and deactivated, only the deactivated one is moved.
        If Not myDeactivatedRow Is Nothing Then
            ' Active parties are kept above deactivated ones. A deactivated row sinks past every
            ' active row below it and stops at the first deactivated row or at the last row.
            Do While Not myDeactivatedRow.Index >= fg.Rows.Count - 1
                If DirectCast(DirectCast(fg.Rows(myDeactivatedRow.Index + 1), RowCol).UserData, cCaseParty).DeactivateDate = CDate(Date.MinValue) Then
                    fg.Rows.Move(myDeactivatedRow.Index, myDeactivatedRow.Index + 1)
                Else
                    Exit Do
                End If
            Loop
        ElseIf Not myActiveRow Is Nothing Then
            ' An active row rises past every deactivated row above it and stops at the first
            ' active row or at the first row below the fixed rows.
            Do While Not myActiveRow.Index <= fg.Rows.Fixed
                If DirectCast(DirectCast(fg.Rows(myActiveRow.Index - 1), RowCol).UserData, cCaseParty).DeactivateDate > CDate(Date.MinValue) Then
                    fg.Rows.Move(myActiveRow.Index, myActiveRow.Index - 1)
                Else
                    Exit Do
                End If
            Loop
        End If

    End Sub

    Private Sub lblPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPage.Click
        If _loading Then
            Exit Sub
        End If
        ' The lookup list is built on the first click and reused after that. LookupID is the key's
        ' position in the sorted page list, and Code and Description both hold the page key.
        If _lookupList Is Nothing Then
            ' create the lookuplist
            _lookupList = New cLookups(Database, Globals)
            Dim c As cLookup = Nothing
            Dim key As String = String.Empty
            For x As Integer = 0 To casePartiesPage.Keys.Count - 1
                c = New cLookup(Database, Globals)
                key = casePartiesPage.Keys.ElementAt(x)
                c.LookupID = x
                c.Code = key
                c.Description = key
                c.Active = True
                c.ICPEnabled = True
                _lookupList.Add(c)
            Next
        End If
        Using fpg As New frmPopLookups("Parties", _lookupList, False, False)
            If fpg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If fpg.SelectedItems.Count > 0 Then
                    ' Only the first selected page is used.
                    SelectPage(fpg.SelectedItems.ElementAt(0).Code)
                End If
            End If
        End Using
    End Sub

    Private Sub SelectPage(ByVal key As String)
        ' Empty keys and keys not in the page list are ignored, so the grid is not reloaded.
        If key.Length > 0 AndAlso casePartiesPage.ContainsKey(key) Then
            LoadFG(key)
        End If
    End Sub

    Private Sub RefreshPartiesNow()
        System.Windows.Forms.Application.UseWaitCursor = True
        ' The grid is disabled while it reloads so user input cannot reach rows that are being
        ' replaced.
        Me.fg.SuspendLayout()
        Me.fg.Enabled = False
        Dim rowRestore As Integer = fg.Row
        Me.LoadFG("")
        Me.fg.ResumeLayout()
        Me.fg.Enabled = True
        ' The previous row is reselected only if the reloaded grid still has that many rows.
        If rowRestore < fg.Rows.Count Then
            fg.Select(rowRestore, 0)
        End If
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Public Function BugOff() As Boolean
        ' True while the grid is missing or being torn down. Callers exit early so they do not
        ' touch a disposed control.
        Return (fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing)
    End Function

    Public Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' The count includes fixed header rows, so header indexes are treated as in range.
        Return index < 0 OrElse index >= fg.Rows.Count
    End Function

#End Region

End Class
