' A modal dialog for choosing which case party receives restitution, or for finding a new one
' through a party search. The constructor stores the party and case, then fills the type combo
' with two fixed lookups and the victim combo with the case's qualifying parties, headed by a
' "New..." placeholder. Changing the selected row updates the address label and replaces the held
' party. Ok either accepts the selected row or, on the placeholder, opens the search, which on
' success re-enters the Ok handler with the form as sender. Callers read Party, PartySecurity and
' RestitutionType after the dialog closes.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports CourtBusinessGlobals = FENRIZA.Court.Business
Public Class frmRestitutionVictim
    ''' <summary>
    ''' Shared, so each constructor call overwrites it for every instance of this form.
    ''' </summary>
    Private Shared Globals As CourtBusinessGlobals.cGlobal
    Private _case As CourtBusinessGlobals.cCase
    Private _party As CourtBusinessGlobals.cParty
    ''' <summary>
    ''' Stays 0 unless Ok is pressed on an existing row whose PartySecurity is positive.
    ''' </summary>
    Private _partySecurity As Integer = 0
    Private Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Sub New(ByVal party As CourtBusinessGlobals.cParty, ByVal pcCase As CourtBusinessGlobals.cCase, Optional ByVal icpGlobals As CourtBusinessGlobals.cGlobal = Nothing)
        ' Runs InitializeComponent first, so the combos exist before SetupDisplay binds them.
        Me.New()
        If icpGlobals IsNot Nothing Then
            Globals = icpGlobals
        Else
            Globals = CourtGlobal.Globals
        End If
        _party = party
        _case = pcCase
        SetupDisplay()
    End Sub
    Public ReadOnly Property Party As CourtBusinessGlobals.cParty
        Get
            Return _party
        End Get
    End Property
    Public ReadOnly Property PartySecurity As Integer
        Get
            Return _partySecurity
        End Get
    End Property
    Public ReadOnly Property RestitutionType As String
        Get
            ' Assumes a type is selected; with no selection the cast yields Nothing and reading
            ' Code fails.
            Return CType(cboVictimTypes.SelectedItem, CourtBusinessGlobals.cLookup).Code
        End Get
    End Property
    Private Sub SetupDisplay()
        LoadTypes()
        LoadVictims()
    End Sub
    Private Sub LoadTypes()
        Dim types As New System.Collections.Generic.List(Of cLookup)
        ' Built in memory with no database or globals; only Code matters to RestitutionType and
        ' SearchForParty.
        Dim victimType As New CourtBusinessGlobals.cLookup(Nothing, Nothing)
        victimType.SuppressDirty = True
        victimType.Code = "VICT"
        victimType.Description = "VICTIM"
        Dim agencyType As New CourtBusinessGlobals.cLookup(Nothing, Nothing)
        agencyType.SuppressDirty = True
        agencyType.Code = "AGCY"
        agencyType.Description = "AGENCY"
        types.Add(victimType)
        types.Add(agencyType)
        Me.cboVictimTypes.DataSource = types
    End Sub
    Private Sub LoadVictims()
        Dim victims As New System.Collections.Generic.List(Of CourtBusinessGlobals.cCaseParty)
        For Each cp As CourtBusinessGlobals.cCaseParty In _case.CaseParties
            ' A party qualifies if its type is VICT or AGCY, or if the court type defines that
            ' party type and allows restitution on it; the IsNot Nothing test keeps unknown types
            ' from being dereferenced.
            If cp.CasePartyType = "VICT" OrElse cp.CasePartyType = "AGCY" OrElse (_case.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType) IsNot Nothing AndAlso _case.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType).AllowRestitution) Then
                victims.Add(cp)
            End If

        Next
        ' Placeholder row shown as "New..."; the FindStringExact call below selects it by that
        ' text.
        Dim newItem As New CourtBusinessGlobals.cCaseParty(Nothing, Nothing)
        newItem.SuppressDirty = True
        newItem.Party = New cParty(Nothing, Nothing)
        With newItem.Party.PartyNames.Add
            .SuppressDirty = True
            .LastOrBusinessName = "New..."
        End With
        victims.Insert(0, newItem)
        Me.cboVictims.DataSource = victims

        ' If no row has exactly that display text, FindStringExact returns -1, which leaves
        ' nothing selected.
        If _party.PartyID > 0 Then
            cboVictims.SelectedIndex = cboVictims.FindStringExact(_party.DisplayName)
        Else
            cboVictims.SelectedIndex = cboVictims.FindStringExact("New...")
        End If

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Reached from SearchForParty with Me as sender once a new party is chosen. The selected
        ' row is still the "New..." placeholder, so without this branch Ok would start another
        ' search. With no row selected, the party the form was opened with is kept.
        If TypeOf sender Is frmRestitutionVictim OrElse Me.cboVictims.SelectedItem Is Nothing Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        ElseIf CType(Me.cboVictims.SelectedItem, CourtBusinessGlobals.cCaseParty).PartyID = 0 Then
            SearchForParty()
        ElseIf CType(Me.cboVictims.SelectedItem, CourtBusinessGlobals.cCaseParty).PartySecurity > 0 Then
            _partySecurity = CType(Me.cboVictims.SelectedItem, CourtBusinessGlobals.cCaseParty).PartySecurity
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub picSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SearchForParty()
    End Sub
    Private Sub SearchForParty()
        ' Using disposes the search form whether the search succeeds, is cancelled or throws.
        Using frmSearch As New frmSearchParty(Globals)
            Try
                ' Any type code other than VICT or WIT is searched as an agency, with the search
                ' limited to party type AGCY.
                If CType(cboVictimTypes.SelectedItem, cLookup).Code = "VICT" Then
                    frmSearch.Text = "Search For Victim"
                ElseIf CType(cboVictimTypes.SelectedItem, cLookup).Code = "WIT" Then
                    frmSearch.Text = "Search For Witness"
                Else
                    frmSearch.Text = "Search For Agency"
                    frmSearch.PartyTypeCode = "AGCY"
                End If
                If (frmSearch.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                    ' The check is by PartyID, so picking a party already on the case cancels this
                    ' dialog instead of adding it twice.
                    If _case.CaseParties.Contains(frmSearch.Party.PartyID) = False Then
                        _party = frmSearch.Party
                        btnOk_Click(Me, EventArgs.Empty)
                    Else
                        'the selected party is already on the case
                        btnCancel_Click(Me, EventArgs.Empty)
                    End If
                Else
                    btnCancel_Click(Me, EventArgs.Empty)
                End If
            Catch ex As Exception
                ' Errors are shown and not rethrown, so this dialog stays open.
                CourtGlobal.ShowError(ex, "")
            End Try
        End Using
    End Sub

    Private Sub cboVictims_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVictims.SelectedIndexChanged
        Dim x As cCaseParty = CType(cboVictims.SelectedItem, CourtBusinessGlobals.cCaseParty)
        If x Is Nothing Then
            lblVicitimAddress.Text = ""
            Return
        End If
        ' A secured row's party is loaded fresh from the database by OriginalPartyID instead of
        ' taking the row's Party object; an unsecured row's Party is used as is.
        If x.PartyID > 0 Then
            If x.PartySecurity > 0 Then
                _party = New cParty(CourtGlobal.Database, Globals)
                _party.Load(x.OriginalPartyID)
            Else
                _party = x.Party
            End If
            lblVicitimAddress.Text = x.SecurityConciousCasePartyAddressLabel
        Else
            lblVicitimAddress.Text = ""
        End If
    End Sub


End Class
