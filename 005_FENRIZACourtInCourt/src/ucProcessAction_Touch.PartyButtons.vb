' Click handlers on a touch control that let the user set the issued-to party and address, the
' requested-by party and address, and the judge of the current ProcessAction through a lookup
' popup. Each handler builds a cLookups from its source list and preselects the action's current
' ID. If that ID is missing from the list, the handler builds a cLookup for it by hand so the
' current choice still shows. It then calls PopLookups, writes back the single chosen code or 0,
' refreshes the button through its Populate_ method, and disposes every lookup. The two address
' handlers need their party set first.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

Partial Public Class ucProcessAction_Touch
    Inherits System.Windows.Forms.UserControl

#Region " Issue To Button Events "

    ''' <summary>
    ''' Sets ProcessAction.IssuedToPartyID from the parties of the parent case, sorted by display
    ''' name, with PartyID as code and DisplayName as description.
    ''' </summary>
    Private Sub btnIssuedToPartyID_Click(sender As System.Object, e As EventArgs) _
    Handles btnIssuedToPartyID.Click

        If Me.ProcessAction Is Nothing Then Return
        Dim oLKs As cLookups = Nothing

        oLKs = CreateLookups((From x In Me.ProcessAction.ParentCase.CaseParties Order By x.DisplayName Select CType(x, FENRIZABaseClassItem).ToBaseItem).ToList, "PartyID", "DisplayName")

        Dim oDefaultLK As cLookup = Nothing
        Dim oReturnLKs As New List(Of cLookup)
        ' An ID of 0 or less means nothing is set yet, so the popup opens with no preselection.
        If Me.ProcessAction.IssuedToPartyID > 0 Then
            ' Party lookups are matched by their string Code, so an ID of 42 matches the entry
            ' whose Code is "42".
            If (From x In oLKs Where x.Code = Me.ProcessAction.IssuedToPartyID.ToString).FirstOrDefault IsNot Nothing Then
                oReturnLKs.Add((From x In oLKs Where x.Code = Me.ProcessAction.IssuedToPartyID.ToString).FirstOrDefault)
            Else
                ' Here the stored party is not among the case parties, so a lookup with the same
                ' ID, Code and the IssuedToParty display name is built. It keeps the current value
                ' visible and selected in the popup.
                oDefaultLK = New cLookup(Globals.Database, Globals)
                oDefaultLK.SuppressDirty = True
                oDefaultLK.Active = True
                oDefaultLK.ICPEnabled = True
                oDefaultLK.ID = Me.ProcessAction.IssuedToPartyID
                oDefaultLK.Code = Me.ProcessAction.IssuedToPartyID.ToString
                oDefaultLK.Description = Me.ProcessAction.IssuedToParty.DisplayName
                oReturnLKs.Add(oDefaultLK)
            End If

        End If
        ' The list that comes back replaces the preselection list and is taken as the user's
        ' choice.
        oReturnLKs = PopLookups("Issued To Party", oLKs, oReturnLKs, False, True)

        ' Only a result of exactly one lookup sets the ID. Zero or several returned lookups clear
        ' it to 0.
        If oReturnLKs.Count = 1 Then
            Me.ProcessAction.IssuedToPartyID = CIntFromObj(oReturnLKs(0).Code)
        Else
            Me.ProcessAction.IssuedToPartyID = 0
        End If
        Me.Populate_btnIssuedToPartyID()

        ' The lookups are disposed only after the chosen Code has been read into the action.
        oLKs.Dispose()
        oLKs = Nothing
        For Each oLK As cLookup In oReturnLKs
            oLK.Dispose()
        Next
        oReturnLKs.Clear()

        ' Returns the touch button to unselected once the popup has closed.
        Me.btnIssuedToPartyID.Selected = False

    End Sub

    ''' <summary>
    ''' Same flow as the party handler, but the choices are the addresses of IssuedToParty, with
    ''' PartyAddressID as code and DisplayAddress as description.
    ''' </summary>
    Private Sub btnIssuedToPartyAddressID_Click(sender As System.Object, e As EventArgs) _
    Handles btnIssuedToPartyAddressID.Click

        If Me.ProcessAction Is Nothing Then Return
        ' Without an issued-to party there is no address list, so the user is told to pick the
        ' party first.
        If Me.ProcessAction.IssuedToParty Is Nothing Then
            Windows.Forms.MessageBox.Show("Please select an Issued To Party first.", "No Party Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim oLKs As cLookups = Nothing
        Dim arAddrFilterTypes() = {"JDG", "ATT"}

        ' Newest first: ModifyDate is used when it is set, and CreateDate is used when ModifyDate
        ' is still Date.MinValue.
        oLKs = CreateLookups((From x In Me.ProcessAction.IssuedToParty.PartyAddresses
                              Order By If(x.ModifyDate <> Date.MinValue, x.ModifyDate, x.CreateDate) Descending
                              Select CType(x, FENRIZABaseClassItem).ToBaseItem).ToList, "PartyAddressID", "DisplayAddress")
        Dim oDefaultLK As cLookup = Nothing
        Dim oReturnLKs As New List(Of cLookup)
        If Me.ProcessAction.IssuedToPartyAddressID > 0 Then
            ' Address lookups are checked and indexed by the numeric ID instead of by matching
            ' Code strings.
            If oLKs.Contains(Me.ProcessAction.IssuedToPartyAddressID) Then
                oReturnLKs.Add(oLKs(Me.ProcessAction.IssuedToPartyAddressID))
            Else
                oDefaultLK = New cLookup(Globals.Database, Globals)
                oDefaultLK.SuppressDirty = True
                oDefaultLK.Active = True
                oDefaultLK.ICPEnabled = True
                oDefaultLK.ID = Me.ProcessAction.IssuedToPartyAddressID
                oDefaultLK.Code = Me.ProcessAction.IssuedToPartyAddressID.ToString
                Dim oIssuedAddr = (From x In Me.ProcessAction.IssuedToParty.PartyAddresses Where x.PartyAddressID = Me.ProcessAction.IssuedToPartyAddressID).FirstOrDefault
                ' If the stored address is no longer on the party, the description falls back to
                ' the ID text, so it shows "17" for ID 17.
                oDefaultLK.Description = If(oIssuedAddr Is Nothing, oDefaultLK.Code, oIssuedAddr.DisplayAddress)
                oReturnLKs.Add(oDefaultLK)
            End If
        End If
        oReturnLKs = PopLookups("Issued To Party Address", oLKs, oReturnLKs, False, True)
        If oReturnLKs.Count = 1 Then
            Me.ProcessAction.IssuedToPartyAddressID = CIntFromObj(oReturnLKs(0).Code)
        Else
            Me.ProcessAction.IssuedToPartyAddressID = 0
        End If
        Me.Populate_btnIssuedToPartyAddressID()

        oLKs.Dispose()
        oLKs = Nothing
        For Each oLK As cLookup In oReturnLKs
            oLK.Dispose()
        Next
        oReturnLKs.Clear()

        Me.btnIssuedToPartyAddressID.Selected = False

    End Sub

#End Region

    ''' <summary>
    ''' Sets RequestedByPartyID from the case parties, built the same way as the issued-to party
    ''' list.
    ''' </summary>
    Private Sub btnRequestedByPartyID_Click(sender As System.Object, e As EventArgs) _
    Handles btnRequestedByPartyID.Click

        Dim oLKs As cLookups = Nothing

        oLKs = CreateLookups((From x In Me.ProcessAction.ParentCase.CaseParties Order By x.DisplayName Select CType(x, FENRIZABaseClassItem).ToBaseItem).ToList, "PartyID", "DisplayName")
        Dim oDefaultLK As cLookup = Nothing
        Dim oReturnLKs As New List(Of cLookup)
        If Me.ProcessAction.RequestedByPartyID > 0 Then
            If (From x In oLKs Where x.Code = Me.ProcessAction.RequestedByPartyID.ToString).FirstOrDefault IsNot Nothing Then
                oReturnLKs.Add((From x In oLKs Where x.Code = Me.ProcessAction.RequestedByPartyID.ToString).FirstOrDefault)
            Else
                oDefaultLK = New cLookup(Globals.Database, Globals)
                oDefaultLK.SuppressDirty = True
                oDefaultLK.Active = True
                oDefaultLK.ICPEnabled = True
                oDefaultLK.ID = Me.ProcessAction.RequestedByPartyID
                oDefaultLK.Code = Me.ProcessAction.RequestedByPartyID.ToString
                ' The description comes from the case parties and falls back to the ID text when
                ' no party matches.
                Dim oReqParty = (From x In Me.ProcessAction.ParentCase.CaseParties Where x.PartyID = Me.ProcessAction.RequestedByPartyID).FirstOrDefault
                oDefaultLK.Description = If(oReqParty Is Nothing, oDefaultLK.Code, oReqParty.DisplayName)
                oReturnLKs.Add(oDefaultLK)
            End If
        End If
        oReturnLKs = PopLookups("Requested By Party", oLKs, oReturnLKs, False, True)
        If oReturnLKs.Count = 1 Then
            Me.ProcessAction.RequestedByPartyID = CIntFromObj(oReturnLKs(0).Code)
        Else
            Me.ProcessAction.RequestedByPartyID = 0
        End If
        Me.Populate_btnRequestedByPartyID()
        oLKs.Dispose()
        oLKs = Nothing
        For Each oLK As cLookup In oReturnLKs
            oLK.Dispose()
        Next
        oReturnLKs.Clear()

        Me.btnRequestedByPartyID.Selected = False

    End Sub

    ''' <summary>
    ''' Sets RequestedByAddressID from the addresses of the requested-by party, which is loaded by
    ''' ID instead of taken from the action.
    ''' </summary>
    Private Sub btnRequestedByAddressID_Click(sender As System.Object, e As EventArgs) _
    Handles btnRequestedByAddressID.Click

        If Me.ProcessAction Is Nothing Then Return
        ' A requested-by party ID is required before its addresses can be listed.
        If Me.ProcessAction.RequestedByPartyID <= 0 Then
            Windows.Forms.MessageBox.Show("Please select an Requested By Party first.", "No Party Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim oParty As cParty = Nothing
        oParty = New cParty(Globals.Database, Globals)
        ' The party is read fresh from Globals.Database by RequestedByPartyID.
        oParty.Load(Me.ProcessAction.RequestedByPartyID)
        ' An ID of 0 or less after Load means no party record was found, so no list is shown.
        If oParty.ID <= 0 Then
            Windows.Forms.MessageBox.Show("Could not locate the request party.", "Party Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim oLKs As cLookups = Nothing
        oLKs = CreateLookups((From x In oParty.PartyAddresses
                              Order By If(x.ModifyDate <> Date.MinValue, x.ModifyDate, x.CreateDate) Descending
                              Select CType(x, FENRIZABaseClassItem).ToBaseItem).ToList, "PartyAddressID", "DisplayAddress")
        Dim oDefaultLK As cLookup = Nothing
        Dim oReturnLKs As New List(Of cLookup)
        If Me.ProcessAction.RequestedByAddressID > 0 Then
            If oLKs.Contains(Me.ProcessAction.RequestedByAddressID) Then
                oReturnLKs.Add(oLKs(Me.ProcessAction.RequestedByAddressID))
            Else
                oDefaultLK = New cLookup(Globals.Database, Globals)
                oDefaultLK.SuppressDirty = True
                oDefaultLK.Active = True
                oDefaultLK.ICPEnabled = True
                oDefaultLK.ID = Me.ProcessAction.RequestedByAddressID
                oDefaultLK.Code = Me.ProcessAction.RequestedByAddressID.ToString
                Dim oReqAddr = (From x In oParty.PartyAddresses Where x.PartyAddressID = Me.ProcessAction.RequestedByAddressID).FirstOrDefault
                oDefaultLK.Description = If(oReqAddr Is Nothing, oDefaultLK.Code, oReqAddr.DisplayAddress)
                oReturnLKs.Add(oDefaultLK)
            End If
        End If
        ' The choice is read back with the same exactly-one rule as the other handlers.
        oReturnLKs = PopLookups("Requested By Party Address", oLKs, oReturnLKs, False, True)
        If oReturnLKs.Count = 1 Then
            Me.ProcessAction.RequestedByAddressID = CIntFromObj(oReturnLKs(0).Code)
        Else
            Me.ProcessAction.RequestedByAddressID = 0
        End If
        Me.Populate_btnRequestedByAddressID()
        oLKs.Dispose()
        oLKs = Nothing
        For Each oLK As cLookup In oReturnLKs
            oLK.Dispose()
        Next
        oReturnLKs.Clear()
        ' The party loaded for this click is disposed along with the lookups.
        If Not oParty Is Nothing Then
            oParty.Dispose()
            oParty = Nothing
        End If

        Me.btnRequestedByAddressID.Selected = False

    End Sub

    ''' <summary>
    ''' Sets PartyJudgeID, offering only active judges sorted by display name.
    ''' </summary>
    Private Sub btnPartyJudgeID_Click(sender As Object, e As EventArgs) Handles btnPartyJudgeID.Click

        If Me.ProcessAction Is Nothing Then Return
        Dim oLKs As cLookups = Nothing
        ' The choices come from the active-judge list, while the fallback below uses the full
        ' Globals.PartyJudges list.
        Dim oJudges As cPartyJudges = Globals.PartyJudges_Active
        oLKs = CreateLookups((From x In oJudges Order By x.DisplayName Select CType(x, FENRIZABaseClassItem).ToBaseItem).ToList, "PartyID", "DisplayName")
        Dim oDefaultLK As cLookup = Nothing
        Dim oReturnLKs As New List(Of cLookup)
        If Me.ProcessAction.PartyJudgeID > 0 Then
            If oLKs.Contains(Me.ProcessAction.PartyJudgeID) Then
                oReturnLKs.Add(oLKs(Me.ProcessAction.PartyJudgeID))
            Else
                ' A judge who is no longer active but still exists in the full list is preselected
                ' with a hand-built lookup. If the ID is in neither list, the popup opens with
                ' nothing preselected.
                If Globals.PartyJudges.Contains(Me.ProcessAction.PartyJudgeID) Then
                    oDefaultLK = New cLookup(Globals.Database, Globals)
                    oDefaultLK.SuppressDirty = True
                    oDefaultLK.Active = True
                    oDefaultLK.ICPEnabled = True
                    oDefaultLK.ID = Me.ProcessAction.PartyJudgeID
                    oDefaultLK.Code = Me.ProcessAction.PartyJudgeID.ToString
                    oDefaultLK.Description = Globals.PartyJudges(Me.ProcessAction.PartyJudgeID).DisplayName
                    oReturnLKs.Add(oDefaultLK)
                End If
            End If
        End If
        ' Unlike the party and address popups, this call passes False as the last argument.
        oReturnLKs = PopLookups("Judge", oLKs, oReturnLKs, False, False)
        If oReturnLKs.Count = 1 Then
            Me.ProcessAction.PartyJudgeID = CIntFromObj(oReturnLKs(0).Code)
        Else
            Me.ProcessAction.PartyJudgeID = 0
        End If
        Me.Populate_btnPartyJudgeID()
        oLKs.Dispose()
        oLKs = Nothing
        For Each oLK As cLookup In oReturnLKs
            oLK.Dispose()
        Next
        oReturnLKs.Clear()

        Me.btnPartyJudgeID.Selected = False

    End Sub

End Class
