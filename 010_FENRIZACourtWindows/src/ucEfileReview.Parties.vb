' Builds the docket-code choices for the documents grid and fills the party, detail and
' alternate-name grids of the e-file review control. DetermineDocketCodeCombo filters active,
' non-automatic docket codes by the case's court-type group and adds any code already on a
' document. LoadPartyGrid adds one row per party, hooks each party's search events and starts its
' match search, then parses alias text into four lists that are always appended together, so one
' index names the same alias in each. ShowPartyDetail shows a chosen party's values, maps that
' party's aliases back to those indices, and shows or hides the search results by search state.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.DradaNo
Imports FENRIZA.Shared


Partial Public Class ucEfileReview
    Inherits FENRIZABaseSingleUC

    ''' <summary>
    ''' Holds the last-name text of each parsed alias, in step with AltNameList; ShowPartyDetail
    ''' shows it in column 1 of the alternate-names grid.
    ''' </summary>
    Private _unparsedNameList As List(Of String)
    ''' <summary>
    ''' Set by ShowPartyDetail to the first alias of the party being shown.
    ''' </summary>
    Private _currSelectedName As cPartyName
    ''' <summary>
    ''' Entry k holds the shared-list index of the alias in alternate-names row k + 1, so grid rows
    ''' map back to AltNameList, AltNameAddList and _unparsedNameList.
    ''' </summary>
    Private _currNameListIndices As List(Of Integer)

    ''' <summary>
    ''' Sets the Docket Code combo of fgDocs to the allowed codes plus any code a document already
    ''' uses, so a document's existing code stays selectable.
    ''' </summary>
    Sub DetermineDocketCodeCombo()
        Dim allCodes = (From x In Globals.DocketCodes Where x.Active AndAlso Not x.AutoDocket).ToList
        Dim filteredCodes As List(Of cDocketCode)
        If _CaseObject IsNot Nothing Then
            If _CaseObject.CourtType IsNot Nothing Then
                If _CaseObject.CourtType.DocketCodeGroup.Trim.Length > 0 Then
                    ' Wrapping the group list in commas makes the match whole-token only. A
                    ' group setting "Civil, Traffic " becomes ",civil,traffic," so a code in
                    ' group "civil" matches ",civil," but a code in group "civ" does not.
                    Dim DocketCodeGroup = ("," & String.Join(",", _CaseObject.CourtType.DocketCodeGroup.Split(","c).Select(Function(s) s.Trim)) & ",").ToLower
                    ' The list is sorted by docket code, and allowedDocketCodes keeps the trimmed
                    ' codes in that order.
                    filteredCodes = (From x In allCodes Where DocketCodeGroup.IndexOf("," & x.DocketCodeGroup.ToLower.Trim & ",") > -1 Order By x.DocketCode).ToList
                    allowedDocketCodes = (From x In filteredCodes Select x.DocketCode.Trim).ToList
                Else
                    ' A court type with a blank group, a case with no court type, and no case at
                    ' all each fall back to the codes whose own group is blank.
                    filteredCodes = (From x In allCodes Where x.DocketCodeGroup.Trim.Length = 0 Order By x.DocketCode).ToList
                    allowedDocketCodes = (From x In filteredCodes Select x.DocketCode.Trim).ToList
                End If
            Else
                filteredCodes = (From x In allCodes Where x.DocketCodeGroup.Trim.Length = 0 Order By x.DocketCode).ToList
                allowedDocketCodes = (From x In filteredCodes Select x.DocketCode.Trim).ToList
            End If
        Else
            filteredCodes = (From x In allCodes Where x.DocketCodeGroup.Trim.Length = 0 Order By x.DocketCode).ToList
            allowedDocketCodes = (From x In filteredCodes Select x.DocketCode.Trim).ToList
        End If

        Dim retPB As cDocketCode = Nothing
        ' Looks up each document's assigned code in the full list, inactive or automatic codes
        ' included, and appends it once if it is not yet allowed.
        For i As Integer = 0 To Documents.Count - 1
            Dim doc = Documents.ElementAt(i)
            If doc.DocketCodeID > 0 Then
                retPB = (From x In Globals.DocketCodes Where x.DocketCodeID = doc.DocketCodeID).FirstOrDefault

                If retPB IsNot Nothing Then
                    If allowedDocketCodes.Contains(retPB.DocketCode) = False Then
                        allowedDocketCodes.Add(retPB.DocketCode)
                    End If
                End If
            End If
        Next
        ' The combo entries are the allowed codes sorted alphabetically and joined with "|".
        fgDocs.Cols("Docket Code").ComboList = Join((From x In allowedDocketCodes Order By x).ToArray, "|")
    End Sub

    Private Sub LoadPartyGrid()
        ' Keeps only the first row, dropping party rows from any earlier load.
        fg.Rows.Count = 1
        ' The alias lists are created only when missing; entries already in them are kept.
        If Me.AltNameEFPidList Is Nothing Then
            Me.AltNameEFPidList = New List(Of Int32)
        End If
        If Me.AltNameList Is Nothing Then
            Me.AltNameList = New List(Of cPartyName)
        End If

        If Me._unparsedNameList Is Nothing Then
            Me._unparsedNameList = New List(Of String)
        End If

        If Me.AltNameAddList Is Nothing Then
            Me.AltNameAddList = New List(Of Boolean)
        End If

        For Each x In Parties
            ' Both handlers are attached before SearchForMatches runs, so the search can update
            ' this row's match column.
            AddHandler x.SearchStarted, AddressOf PartySearchStarted
            AddHandler x.SearchComplete, AddressOf PartySearchComplete
            Dim r As C1.Win.C1FlexGrid.Row = fg.Rows.Add
            r.UserData = x
            r.Item("PartyName") = x.DisplayName
            r.Item("PartyType") = x.PartyType
            x.SearchForMatches()
            ' Lets the window process pending messages after each party's search starts.
            Application.DoEvents()

            If String.IsNullOrEmpty(x.AliasName) = False Then
                ' Aliases are comma-separated "[Last|First]" entries; "[Smith|John],[Doe|Jane]"
                ' gives two aliases, and an entry that does not split into exactly two parts on
                ' "|" is skipped.
                Dim names = x.AliasName.Split(","c)

                If names IsNot Nothing AndAlso names.Count > 0 Then
                    For Each aName In names
                        Dim aPair = aName.Trim(New Char() {CChar("["), CChar("]")}).Split(CChar("|"))
                        If aPair IsNot Nothing AndAlso aPair.Count = 2 Then
                            Dim lastname As String = aPair(0)
                            Dim firstname As String = aPair(1)
                            Dim pn As New cPartyName(database, Globals)
                            pn.PartyNameType = PartyNameTypeEnum.NonStandardInput
                            pn.LastOrBusinessName = lastname
                            pn.FirstName = firstname
                            ' These four appends must stay together so the shared index lines up;
                            ' each new alias starts checked (True) and is tagged with its party's
                            ' e-file ID.
                            Me.AltNameList.Add(pn)
                            Me.AltNameAddList.Add(True)
                            Me.AltNameEFPidList.Add(x.EfilePartyID)
                            _unparsedNameList.Add(lastname)
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the grid row whose UserData is the sending party and shows progress text and image in
    ''' column 4; it does nothing while _loading is set.
    ''' </summary>
    Private Sub PartySearchStarted(sender As Object, e As System.EventArgs)
        If _loading Then Exit Sub

        For i As Integer = 1 To fg.Rows.Count - 1
            If fg.Rows(i).UserData Is sender Then
                fg.Rows(i).Item(4) = "Searching for matches..."
                fg.SetCellImage(i, 4, My.Resources.flash_progress)
                fg.Invalidate(i, 4)
                fg.Refresh()
                Exit Sub
            End If
        Next
    End Sub
    Private Sub PartySearchComplete(sender As Object, e As System.EventArgs)
        If _loading Then Exit Sub

        ' Stops here if the grid has been disposed before the search finished.
        If fg.IsDisposed Then Exit Sub

        For i As Integer = 1 To fg.Rows.Count - 1
            If fg.Rows(i).UserData Is sender Then
                fg.SetCellImage(i, 4, Nothing)
                ' Replaces the progress image with the party's possible-match value as text.
                fg.Rows(i).Item(4) = DirectCast(sender, cEfileParty).PossibleMatches.ToString
                fg.Invalidate(i, 4)
                fg.Refresh()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' i is the party row in fg whose UserData holds the cEfileParty to show.
    ''' </summary>
    Private Sub ShowPartyDetail(ByVal i As Integer)
        Dim p As cEfileParty = DirectCast(fg.Rows(i).UserData, cEfileParty)

        ' Rows 0–4 hold name, SSN and DOB, rows 5–7 hold email, phone and service, and rows 8–12
        ' hold one address; each further address adds five rows, so three addresses give 13 + 2 ×
        ' 5 = 23 rows.
        fgDetail.Rows.Count = 13

        If p.EFilePartyAddresss.Count() > 1 Then
            fgDetail.Rows.Count += (p.EFilePartyAddresss.Count() - 1) * 5
        End If

        ' A linked record is loaded when PartyID or AttorneyID is set, with PartyID taking
        ' precedence; once loaded, its values replace the e-filed ones even where its address,
        ' email or phone is missing and the cell is left blank.
        Dim linkedParty As cParty = If(p.AttorneyID > 0 OrElse p.PartyID > 0, New cParty(Globals.Database, Globals), Nothing)

        Dim partyAddress As cPartyAddress = Nothing
        Dim partyEmail As cPartyEMail = Nothing
        Dim partyPhone As cPartyPhone = Nothing

        If linkedParty IsNot Nothing Then
            If p.PartyID > 0 Then
                linkedParty.Load(p.PartyID)
            ElseIf p.AttorneyID > 0 Then
                linkedParty.Load(p.AttorneyID)
            End If

            partyAddress = linkedParty.CurrentAddress
            ' Uses the linked party's email whose type is "PRIMARY", if there is one.
            partyEmail = (From x In linkedParty.PartyEMails Where x.EMailType = "PRIMARY").FirstOrDefault
            partyPhone = linkedParty.PrimaryPhone
        End If

        Dim useLinkedPartyValues As Boolean = linkedParty IsNot Nothing

        With fgDetail
            .Rows(0)(1) = If(useLinkedPartyValues, linkedParty.PartyNames.FirstOrDefault.LastOrBusinessName, p.LastOrBusinessName)
            .Rows(1)(1) = If(useLinkedPartyValues, linkedParty.PartyNames.FirstOrDefault.FirstName, p.FirstName)
            .Rows(2)(1) = If(useLinkedPartyValues, linkedParty.PartyNames.FirstOrDefault.MiddleName, p.MiddleName)
            .Rows(3)(1) = If(useLinkedPartyValues, linkedParty.SSN, p.SSN)
            ' A DOB at or before Date.MinValue is treated as unset and shown blank.
            .Rows(4)(1) = If(useLinkedPartyValues, If(linkedParty.DOB <= Date.MinValue, Nothing, linkedParty.DOB.ToShortDateString), If(p.DOB <= Date.MinValue, Nothing, p.DOB.ToShortDateString))

            .Rows(8)(1) = If(useLinkedPartyValues, If(partyAddress IsNot Nothing, partyAddress.Address1, Nothing), p.Address1)
            .Rows(9)(1) = If(useLinkedPartyValues, If(partyAddress IsNot Nothing, partyAddress.Address2, Nothing), p.Address2)
            .Rows(10)(1) = If(useLinkedPartyValues, If(partyAddress IsNot Nothing, partyAddress.City, Nothing), p.City)
            .Rows(11)(1) = If(useLinkedPartyValues, If(partyAddress IsNot Nothing, partyAddress.State, Nothing), p.State)
            .Rows(12)(1) = If(useLinkedPartyValues, If(partyAddress IsNot Nothing, partyAddress.Zip, Nothing), p.Zip)

            .Rows(5)(1) = If(useLinkedPartyValues, If(partyEmail IsNot Nothing, partyEmail.EMailAddress, Nothing), p.EmailAddress)
            .Rows(6)(1) = If(useLinkedPartyValues, If(partyPhone IsNot Nothing, partyPhone.PhoneNumber, Nothing), p.PhoneNumber)
            ' Service requested always comes from the e-filed party, even when a linked record
            ' exists.
            .Rows(7)(1) = p.ServiceRequested.ToString
        End With

        ' Extra addresses start at row 13 and are labelled from "2 - " upward; the first address
        ' list entry is skipped, and a row is added only if the grid is still short.
        Dim startFrom As Integer = 13
        Dim addCount As Integer = 2
        For Each address In p.EFilePartyAddresss.Skip(1)
            With fgDetail
                If .Rows.Count <= startFrom Then .Rows.Add()
                .Rows(startFrom)(0) = addCount.ToString & " - Address"
                .Rows(startFrom)(1) = address.Address1
                startFrom += 1

                If .Rows.Count <= startFrom Then .Rows.Add()
                .Rows(startFrom)(0) = addCount.ToString & " - Address 2"
                .Rows(startFrom)(1) = address.Address2
                startFrom += 1

                If .Rows.Count <= startFrom Then .Rows.Add()
                .Rows(startFrom)(0) = addCount.ToString & " - City"
                .Rows(startFrom)(1) = address.City
                startFrom += 1

                If .Rows.Count <= startFrom Then .Rows.Add()
                .Rows(startFrom)(0) = addCount.ToString & " - State"
                .Rows(startFrom)(1) = address.State
                startFrom += 1

                If .Rows.Count <= startFrom Then .Rows.Add()
                .Rows(startFrom)(0) = addCount.ToString & " - Zip"
                .Rows(startFrom)(1) = address.Zip
                startFrom += 1
            End With

            addCount += 1
        Next

        ' Resets the alternate-names grid and the row-to-index map before this party's aliases are
        ' added.
        fgAlternateNames.Rows.Count = 1
        If _currNameListIndices Is Nothing Then
            _currNameListIndices = New List(Of Integer)
        End If
        If _currNameListIndices IsNot Nothing AndAlso _currNameListIndices.Count > 0 Then
            _currNameListIndices.Clear()
        End If
        Dim tempNamesList As List(Of cPartyName) = New List(Of cPartyName)
        Dim tempUnparsedNamesList As List(Of String) = New List(Of String)
        ' The shared lists are read only when the ID and name lists are non-empty and equal in
        ' length; each match also collects its unparsed text and shared index.
        If AltNameEFPidList IsNot Nothing AndAlso AltNameEFPidList.Count > 0 AndAlso AltNameList IsNot Nothing AndAlso AltNameList.Count > 0 AndAlso AltNameEFPidList.Count = AltNameList.Count Then
            For ff As Int32 = 0 To AltNameEFPidList.Count - 1
                If AltNameEFPidList(ff) = p.EfilePartyID Then
                    tempNamesList.Add(AltNameList(ff))
                    tempUnparsedNamesList.Add(_unparsedNameList(ff))
                    _currNameListIndices.Add(ff)
                End If
            Next
        End If
        If tempNamesList.Count > 0 Then
            'loop through tempNamesList and add them to the Alt Names grid
            _loading = True
            For k As Int32 = 0 To tempNamesList.Count - 1
                Dim namePair As cPartyName = tempNamesList.Item(k)
                Dim nprsePair As String = tempUnparsedNamesList.Item(k)
                ' The check state is read through the shared index, so a checkbox change made for
                ' one party remains when another party is shown and then this one again.
                Dim isChecked As Boolean = AltNameAddList(_currNameListIndices(k))
                Dim pnRow As C1.Win.C1FlexGrid.Row = Me.fgAlternateNames.Rows.Add
                pnRow.Item(0) = isChecked
                pnRow.Item(1) = nprsePair
                pnRow.Item(2) = "AKA"
                pnRow.Item(3) = namePair.LastOrBusinessName
                pnRow.Item(4) = namePair.FirstName
                pnRow.Item(5) = namePair.MiddleName
                pnRow.Item(6) = namePair.PrefixName
                pnRow.Item(7) = namePair.SuffixName
            Next
            ' Index 0 is safe here because this block runs only when at least one alias matched.
            _currSelectedName = AltNameList.Item(_currNameListIndices(0))
            _loading = False
        End If

        ' A finished search shows its match value and the results window with the party's matches,
        ' while an unfinished one shows progress and hides that window.
        If p.Searching = False Then
            fg.SetCellImage(i, 4, Nothing)
            fg.Rows(i).Item(4) = p.PossibleMatches.ToString
            fg.Invalidate(i, 4)
            fg.Refresh()

            _searchResults.ShowResults(p.Matches, EventArgs.Empty)
            _searchResults.Show()
        Else
            fg.Rows(i).Item(4) = "Searching for matches..."
            fg.SetCellImage(i, 4, My.Resources.flash_progress)
            fg.Invalidate(i, 4)
            fg.Refresh()

            _searchResults.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Only hides the detail grid; its rows and values are left in place.
    ''' </summary>
    Private Sub ClearDetailGrid()
        fgDetail.Visible = False
    End Sub

End Class
