' Fills a FlexGrid with the case parties of one party type, one row per party, and splits long
' lists into alphabetical pages. LoadFG filters and orders the parties. When there are 50 or more,
' DeterminePartyPages builds the first page at once and starts a BackgroundWorker that builds the
' rest into casePartiesPage. Both sides lock casePartiesPage, so a load that needs the page map
' waits until every page is built. AddPartyRow and RefreshRow fill each row's cells, and
' RefreshRow picks the attorney through the two attorney helpers. The grid's edit and click
' handlers read the party back from each row's UserData.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports System.ComponentModel

Partial Public Class ucCasePartiesGroup
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    Public Sub LoadFG(Optional ByVal key As String = "")

        ' Loads the parties of this control's type into the grid. When the list is paged, key
        ' picks which page to show.
        If Me.BugOff() Then Exit Sub

        ' Clears the grid first, so each load rebuilds every row.
        ClearFG()

        Dim listCP As List(Of cCaseParty) = Nothing

        If CaseParties IsNot Nothing Then
            Dim cp As cCaseParty = Nothing

            'sort parties to keep row order
            listCP = (From x As cCaseParty In CaseParties
                      Where x.CasePartyType.ToUpper = CasePartyType.CasePartyType.ToUpper AndAlso ((x.CasePartyType.ToUpper = "ATT" AndAlso x.ParentCasePartyID = 0) OrElse x.CasePartyType.ToUpper <> "ATT")
                      Order By x.PartySequence).ToList()

            ' Lists of 50 or more are paged. Display names are loaded first because the pages are
            ' sorted and keyed by MemoryDisplayName.
            If listCP.Count >= 50 Then
                CaseParties.PopulateMemoryDisplayNames(CaseParties.ParentCase.CaseID)
                ' Locked because DetermineTheRest adds pages under the same lock, so this waits
                ' until the background pages are done.
                SyncLock casePartiesPage
                If key.Trim.Length > 0 AndAlso casePartiesPage.ContainsKey(key) Then
                    _lastKey = key
                    listCP = casePartiesPage.Item(key)
                End If
                ' An empty page map means this type has not been paged yet. Otherwise the page
                ' from _lastKey is shown (set from key just above when it matched), or else the
                ' first key.
                If casePartiesPage.Count = 0 Then
                    listCP = DeterminePartyPages(CasePartyType.CasePartyType)
                Else
                    If _lastKey.Length > 0 AndAlso casePartiesPage.ContainsKey(_lastKey) Then
                        listCP = casePartiesPage(_lastKey)
                    Else
                        listCP = casePartiesPage.Item(casePartiesPage.Keys(0))
                        _lastKey = casePartiesPage.Keys(0)
                    End If
                End If
                End SyncLock
            End If

            ' Rows take their style by list index, so rows 0, 2, 4 get the alternate style.
            For c As Integer = 0 To listCP.Count - 1
                cp = listCP(c)

                'this is here because if we have more than 50 
                'parties, the plaintiffs aren't pulled because
                'the department query parser is slow

                If cp.ParentCaseParties Is Nothing Then
                    ' Only parties that are not yet in the collection are added, so reloading adds
                    ' no duplicates.
                    If CaseParties.Contains(cp) = False Then
                        Me.CaseParties.Add(cp)
                    End If
                End If

                ' Parties without a Party object get no row, but they still count toward the
                ' height below.
                If cp.Party IsNot Nothing Then
                    cp.Party.SortPartyNames()
                    AddPartyRow(cp, c Mod 2 = 0)
                    RefreshRow(cp)
                End If
            Next
        Else
            listCP = New List(Of cCaseParty)
        End If

        ' Allows one 20-pixel line per party plus three, with 20 more for the first control. For
        ' example, 5 parties at Index 0 give 20*8+20 = 180.
        Me.Height = (20 * (listCP.Count + 3)) + If(Me.Index = 0, 20, 0)
        Me.Visible = listCP.Count > 0

        ' The page label only changes when pages exist.
        If casePartiesPage.Count = 0 Then
            listCP.Clear()
        Else
            Me.lblPage.Text = _lastKey
        End If

        listCP = Nothing

        ' Leaves no row selected after a reload.
        Me.fg.Row = -1

    End Sub

    ''' <summary>
    ''' Builds the first page synchronously, keys it, shows the key in lblPage, and returns that
    ''' page for display. It starts the background build of the remaining pages.
    ''' </summary>
    Private Function DeterminePartyPages(ByVal partyTypeCode As String) As List(Of cCaseParty)
        Dim pageList As New List(Of cCaseParty)

        'sort parties by name to build alphabetical pages
        Dim sortedParties As List(Of cCaseParty) = (From x As cCaseParty In CaseParties
                                                    Where x.CasePartyType.ToUpper = partyTypeCode.ToUpper AndAlso (x.CasePartyType.ToUpper <> "ATT" OrElse x.ParentCasePartyID = 0)
                                                    Order By x.MemoryDisplayName).ToList()

        ' Aims for at most 25 per page, then spreads the parties evenly. For 60 parties, pages = 3
        ' and countPerPage = 20. For 51, pages = 3 and countPerPage = 17.
        Dim pages As Integer = CInt(Math.Ceiling(sortedParties.Count / 25))
        Dim countPerPage As Integer = CInt(Math.Ceiling(sortedParties.Count / pages))
        Dim pageKey As String = "Aa-"

        ' The first page's key is "Aa-" plus the first two characters of its last name. For
        ' example, if it ends with "Jones", the key is "Aa-Jo".
        For p As Integer = 0 To countPerPage - 1
            pageList.Add(sortedParties(p))
            If p = countPerPage - 1 Then
                ' Names shorter than two characters are padded with spaces so Substring(0, 2)
                ' cannot throw. This changes MemoryDisplayName on the party itself.
                If pageList(countPerPage - 1).MemoryDisplayName.Length < 2 Then
                    pageList(countPerPage - 1).MemoryDisplayName &= "  "
                End If
                pageKey &= pageList(countPerPage - 1).MemoryDisplayName.Substring(0, 2)
            End If
        Next

        ' Trim removes the trailing spaces that padding may leave in the key.
        casePartiesPage.Add(pageKey.Trim, pageList)

        'the remaining pages are built in the background
        DetermineTheRestAsync(sortedParties, pages, countPerPage)

        lblPage.Visible = True
        lblPage.Enabled = False
        lblPage.Text = pageKey
        lblPage.Enabled = True

        Return pageList
    End Function

    ''' <summary>
    ''' The DoWork handler gets no arguments of its own, so the sorted list and page sizes are
    ''' passed through fields.
    ''' </summary>
    Private Sub DetermineTheRestAsync(ByVal listCP As List(Of cCaseParty), ByVal pages As Integer, ByVal countPerPage As Integer)
        _pages = pages
        _countPerPage = countPerPage
        _listCP = listCP

        'Create a background task
        Dim bg As BackgroundWorker

        bg = New BackgroundWorker
        AddHandler bg.DoWork, AddressOf DetermineTheRest
        ' Once the work finishes, the completed handler disposes the worker.
        AddHandler bg.RunWorkerCompleted, AddressOf DisposeWorker
        bg.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and builds pages 2 through _pages into casePartiesPage. Each key
    ''' is the first two characters of the first name and of the last name, such as "Ma-Mo".
    ''' </summary>
    Private Sub DetermineTheRest(ByVal sender As Object, ByVal e As DoWorkEventArgs)

        Dim strt As Integer = 0
        Dim nd As Integer = 0
        Dim listCP As List(Of cCaseParty) = Nothing
        Dim lastKey As String = ""
        Dim dupKey As Integer = 0
        SyncLock casePartiesPage
        For g As Integer = 2 To _pages

            lastKey = String.Empty
            ' Page g starts at (g-1)*countPerPage, and the last page runs to the end of the list.
            ' For 51 parties with 17 per page, page 3 covers indexes 34 to 50.
            strt = ((g - 1) * _countPerPage)
            If g < _pages Then
                nd = strt + _countPerPage - 1
            Else
                nd = _listCP.Count - 1
            End If

            listCP = New List(Of cCaseParty)

            For s As Integer = strt To nd
                If s = strt Then
                    If _listCP.Item(s).MemoryDisplayName.Length < 2 Then
                        _listCP.Item(s).MemoryDisplayName &= "  "
                    End If
                    lastKey = _listCP.Item(s).MemoryDisplayName.Substring(0, 2)
                End If
                listCP.Add(_listCP.Item(s))
                If s = nd Then
                    If _listCP.Item(s).MemoryDisplayName.Length < 2 Then
                        _listCP.Item(s).MemoryDisplayName &= "  "
                    End If
                    lastKey &= "-" & _listCP.Item(s).MemoryDisplayName.Substring(0, 2)

                    ' Repeated keys get a suffix: the first clash adds " 2", and each clash in a
                    ' row raises the number. A page with a new key resets the counter to 0.
                    If casePartiesPage.ContainsKey(lastKey) Then
                        If dupKey = 0 Then
                            dupKey = 2
                        Else
                            dupKey += 1
                        End If
                        lastKey &= String.Format(" {0}", dupKey)
                    Else
                        dupKey = 0
                    End If

                End If
            Next
            casePartiesPage.Add(lastKey.Trim, listCP)
        Next
        End SyncLock

    End Sub

    Private Sub DisposeWorker(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        Dim bg As BackgroundWorker = TryCast(sender, BackgroundWorker)
        If bg IsNot Nothing Then
            bg.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Drops each row's party reference, then cuts the grid back to its fixed header rows.
    ''' </summary>
    Public Sub ClearFG()

        If Me.BugOff() Then Exit Sub

        For r As Integer = 0 To fg.Rows.Count - 1
            fg.Rows.Item(r).UserData = Nothing
        Next

        Me.fg.Rows.Count = Me.fg.Rows.Fixed

    End Sub

    ''' <summary>
    ''' Fills one row's cells from the cCaseParty stored in its UserData. Rows without one are left
    ''' alone.
    ''' </summary>
    Private Sub RefreshRow(ByVal row As Row)
        Dim cp As cCaseParty = TryCast(row.UserData, cCaseParty)

        If cp IsNot Nothing Then
            Dim name As String = String.Empty

            Try

                ' The stored name is replaced by DisplayName when it is blank, or when the party
                ' or its parent case has a security level above zero.
                If (cp.MemoryDisplayName.Trim.Length = 0 OrElse cp.PartySecurity > 0) OrElse
                    (cp.ParentCaseParties IsNot Nothing AndAlso cp.ParentCaseParties.ParentCase IsNot Nothing AndAlso cp.ParentCaseParties.ParentCase.CaseSecurity > 0) Then
                    cp.MemoryDisplayName = cp.DisplayName
                End If

                name = cp.MemoryDisplayName

            Catch ex As NullReferenceException
                name = "No Party Name"

            Finally

                ' Runs after both the normal and the NullReferenceException path, so the party ID
                ' is always appended, as in "Smith, John (1234)".
                name &= " (" & cp.PartyID.ToString & ")"
                row.Item("PartyName") = name

            End Try

            '//if allows attorney...find it...first defendant and first plaintiff
            If Me.CasePartyType.AllowAttorney AndAlso cp.DeactivateDate <= Date.MinValue Then
                Dim a As List(Of cCaseParty) = cp.Attorneys
                If a IsNot Nothing AndAlso a.Count > 0 Then
                    name = String.Empty
                    If Me.CaseObject IsNot Nothing Then

                        ' The case's first defendant and first plaintiff show the attorney
                        ' recorded on the case. Other parties show their first active attorney.
                        If Me.CaseObject.FirstDefendantID = cp.PartyID Then
                            SetAttorneyByCaseAttorneyID(row, Me.CaseObject.DefendantAttorneyID, a)
                        ElseIf Me.CaseObject.FirstPlaintiffID = cp.PartyID Then
                            SetAttorneyByCaseAttorneyID(row, Me.CaseObject.PlaintiffAttorneyID, a)
                        Else
                            SetAttorneyByFirstNotDeactivated(row, a)
                        End If
                    Else
                        SetAttorneyByFirstNotDeactivated(row, a)
                    End If
                Else
                    row.Item("Attorney") = ""
                End If
            ElseIf Me.CasePartyType.SpecialUseCode = 16 Then
                'activate and deactivate dates
                row.Item("Attorney") = $"Activated: {cp.CreateDate.ToShortDateString}  {If(cp.DeactivateDate > Date.MinValue, "Deactivated " & cp.DeactivateDate.ToShortDateString, "")}".Trim
            ElseIf Me.CasePartyType.AllowDeactivate Then
                'deactivate date
                row.Item("Attorney") = $"{If(cp.DeactivateDate > Date.MinValue, "Deactivated " & cp.DeactivateDate.ToShortDateString, "")}".Trim
            Else
                row.Item("Attorney") = ""
            End If

            ' For witness types without deactivation, the witness type description replaces
            ' whatever was put in the Attorney column above.
            If CasePartyType.CasePartyType = "WIT" AndAlso CasePartyType.AllowDeactivate = False Then
                Dim witnessType As cLookup = CourtGlobal.Globals.Lookups.GetByCode(cp.CasePartySubType, "WitnessType")
                If witnessType IsNot Nothing Then
                    row.Item("Attorney") = witnessType.Description
                Else
                    row.Item("Attorney") = ""
                End If
            End If

            ' A date equal to the default value is shown as blank.
            row.Item("DOB") = If(cp.Party.DOB <> Nothing, cp.Party.DOB.ToShortDateString, "")
            row.Item("DOD") = If(cp.Party.DOD <> Nothing, cp.Party.DOD.ToShortDateString, "")
            row.Item("Gender") = cp.Party.Gender
            row.Item("FamilyID") = cp.Party.FamilyCode

        End If

    End Sub

    ''' <summary>
    ''' Adds a grid row that keeps the party in UserData, so RefreshRow and the click handler can
    ''' find it again.
    ''' </summary>
    Private Sub AddPartyRow(ByVal caseParty As cCaseParty, ByVal alt As Boolean)

        If caseParty.Party IsNot Nothing Then
            Dim row As Row = fg.Rows.Add

            If alt Then
                row.Style = _itemStyleB
            Else
                row.Style = _itemStyleA
            End If

            row.UserData = caseParty

            RefreshRow(row)
        End If

    End Sub

#Region "Attorney Handling"

    ''' <summary>
    ''' Shows the name of the lowest-sequence attorney with no deactivation date. The column stays
    ''' blank if there is none.
    ''' </summary>
    Private Sub SetAttorneyByFirstNotDeactivated(ByVal row As Row, ByVal attorneys As List(Of cCaseParty))
        Dim name As String = String.Empty

        row.Item("Attorney") = ""

        Dim cpsFound As Boolean = False

        Dim orderedAttorneys As List(Of cCaseParty) = attorneys.OrderBy(Function(x) x.PartySequence).ToList()

        For y As Integer = 0 To orderedAttorneys.Count - 1
            If orderedAttorneys.Item(y).DeactivateDate = Date.MinValue Then
                cpsFound = True
                ' The Finally block writes the name to the cell before Exit For leaves the loop.
                Try
                    If orderedAttorneys.Item(y).MemoryDisplayName.Trim.Length = 0 Then orderedAttorneys.Item(y).MemoryDisplayName = orderedAttorneys.Item(y).DisplayName
                    name = orderedAttorneys.Item(y).MemoryDisplayName
                    Exit For
                Catch ex As NullReferenceException
                    name = "No Party Name"
                    Exit For
                Finally
                    row.Item("Attorney") = name
                End Try
            End If
        Next

        If cpsFound = False Then
            row.Item("Attorney") = ""
        End If

        ' Repaints only the Attorney cell, and Update forces the repaint at once.
        Me.fg.Invalidate(row.Index, Me.fg.Cols("Attorney").Index)
        Me.fg.Update()

    End Sub

    ''' <summary>
    ''' Shows the attorney whose PartyID matches the ID recorded on the case. The cell is blank if
    ''' no attorney matches or the match is deactivated.
    ''' </summary>
    Private Sub SetAttorneyByCaseAttorneyID(ByVal row As Row, ByVal attorneyID As Integer, ByVal attorneys As List(Of cCaseParty))
        Dim cp As cCaseParty = attorneys.FirstOrDefault(Function(x) x.PartyID = attorneyID)

        If cp IsNot Nothing AndAlso cp.DeactivateDate = Date.MinValue Then
            row.Item("Attorney") = cp.MemoryDisplayName
        Else
            row.Item("Attorney") = ""
        End If
    End Sub

#End Region

    Private Function GetCategoryImage(ByVal code As String) As System.Drawing.Image
        ' Codes with no image in the Select below, such as AGCY, CTY, SCH and SYS, keep this blank
        ' 16 by 16 bitmap.
        Dim image As System.Drawing.Image = New System.Drawing.Bitmap(16, 16)

        Select Case code
            Case "AGCY", "BD", "BI"
                'private agency

            Case "CLK", "CTYCLK"
                'employee
                image = My.Resources.Resources.UserHomeFemaleEdit_16

            Case "CTY"
                'company

            Case "DEF"
                image = My.Resources.Resources.party_other_16

            Case "EMP"
                image = My.Resources.Resources.party_other_16

            Case "JDG"
                image = My.Resources.Resources.party_judge_16

            Case "LF", "ATT"
                image = My.Resources.Resources.party_attorney_16

            Case "OFF"
                image = My.Resources.Resources.party_officer_16

            Case "PG"
                image = My.Resources.Resources.party_other_16

            Case "PLTF"
                image = My.Resources.Resources.party_other_16

            Case "SCH"

            Case "SYS"

            Case "WIT", "VICT"
                image = My.Resources.Resources.party_other_16

            ' Unknown codes fall back to the generic party image.
            Case Else
                image = My.Resources.Resources.party_other_16

        End Select

        Return image
    End Function

    ''' <summary>
    ''' Creates the header style and the two row styles that AddPartyRow alternates between. They
    ''' differ only in back colour.
    ''' </summary>
    Private Sub CreateStyles()

        _headerStyle = Me.fg.Styles.Add("HeaderStyle")
        _itemStyleA = Me.fg.Styles.Add("ItemStyleA")
        _itemStyleB = Me.fg.Styles.Add("ItemStyleB")

        With _headerStyle
            .Font = New System.Drawing.Font("Tahoma", 8, Drawing.FontStyle.Bold)
            .ForeColor = Color.FromArgb(21, 66, 139)
            .ImageAlign = ImageAlignEnum.LeftCenter
            .ImageSpacing = 5
            .BackgroundImage = My.Resources.gridPartiesHeader
            .BackgroundImageLayout = ImageAlignEnum.TileStretch
        End With

        With _itemStyleA
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = BorderDirEnum.Horizontal
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Width = 1
        End With

        With _itemStyleB
            .BackColor = Color.AliceBlue
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = BorderDirEnum.Horizontal
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Width = 1
        End With

    End Sub

    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit

        If Me.BugOff() Then Exit Sub
        If Me.IndexOutOfRange(fg.Row) Then Exit Sub

        ' No editing is allowed unless the parent has details.
        If Not ParentHasDetails Then
            e.Cancel = True
            Exit Sub
        End If

        ' When no attorney is being selected and the current party has a primary party type, only
        ' column 5 can be edited, except for judges. Other cells lose their column selection and
        ' the edit is cancelled.
        If Not _selectingAttorney AndAlso CurrentCaseParty IsNot Nothing _
            AndAlso CurrentCaseParty.Party IsNot Nothing AndAlso CurrentCaseParty.Party.PrimaryPartyType.Trim.Length > 0 _
            AndAlso fg.Col <> 5 AndAlso CasePartyType.CasePartyType <> "JDG" Then
            fg.Col = -1
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange

        If Me.BugOff() Then Exit Sub
        ' Acts only when keysdownup is set, so a row change by keyboard runs the same path as a
        ' click.
        If Not keysdownup Then Exit Sub

        If Me.IndexOutOfRange(fg.Row) Then Exit Sub

        ' Fakes a left click just inside the row's first cell so fg_MouseClick selects that row's
        ' party.
        Dim r As Rectangle = fg.GetCellRect(fg.Row, 0)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, r.X + 1, r.Y + 1, 0)

        fg_MouseClick(Me, args)

        keysdownup = False

    End Sub

    Private Sub fg_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseClick

        If Me.BugOff() Then Exit Sub

        ' If the hit test throws, the click is ignored.
        Dim ht As New HitTestInfo
        Try
            ht = fg.HitTest(e.Location)
        Catch
            Exit Sub
        End Try

        If Me.IndexOutOfRange(ht.Row) Then Exit Sub

        ' Only rows that carry a party change CurrentCaseParty.
        If TypeOf fg.Rows.Item(ht.Row).UserData Is cCaseParty Then
            Me.CurrentCaseParty = TryCast(fg.Rows.Item(ht.Row).UserData, cCaseParty)
            Select Case ht.Column
                Case 3

            End Select
        End If

    End Sub

End Class
