' Builds a check-box grid of e-mail addresses taken from a case's parties, the parent case's
' restitution recipients and bond depositors, insurers and assignees, and parties picked through a
' party search. Assigning CaseParties runs PopulateGrid. PopulateGrid cuts the grid back to its
' header row and feeds each candidate through the AddEmails overloads into AddEmail. AddEmail
' drops repeated addresses through listemails and sets each row's visibility from its show state
' and ShowAll. The header cell at (0,0) is a check box: checking it ticks visible rows that are
' not opted out, and unchecking it clears every row.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Public Class frmSelectCaseParty
    ''' <summary>
    ''' The select-all style must exist before CaseParties is assigned, because assigning a
    ''' non-Nothing value fills the grid at once, before Load runs.
    ''' </summary>
    Sub New(ByVal pCaseParties As cCaseParties)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SetStyleForSelectAll()
        Me.CaseParties = pCaseParties
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Column indexes into fgParties; ChangeSelectState reads column 7 by number, which is
    ''' EmailOptOut here, so renumbering must keep the two in step.
    ''' </summary>
    Private Enum eCol
        [Select] = 0
        Name = 1
        PartyType = 2
        Email = 3
        eMailType = 4
        ShowState = 5
        DocumentID = 6
        EmailOptOut = 7
        CasePartyID = 8

    End Enum

    Private mbLoading As Boolean = False
    Private _showall As Boolean = False
    ''' <summary>
    ''' Changing the value when not loading unticks the header select-all box and then recomputes
    ''' every row's visibility through ShowRows.
    ''' </summary>
    Private Property ShowAll() As Boolean
        Get
            Return _showall
        End Get

        Set(ByVal Value As Boolean)
            _showall = Value
            If loading = False Then
                Dim r As Row = Me.fgParties.Rows(0)

                If CBoolFromObj(r.Item(0)) = True Then
                    r.Item(0) = False
                End If

                ShowRows()
            End If
        End Set
    End Property
    Private _CaseParties As cCaseParties
    ''' <summary>
    ''' Only a non-Nothing value repopulates the grid, so setting Nothing (as the Disposed handler
    ''' does) drops the reference and leaves the grid as it is.
    ''' </summary>
    Public Property CaseParties() As cCaseParties
        Get
            Return _CaseParties
        End Get
        Set(value As cCaseParties)
            _CaseParties = value
            If Not CaseParties Is Nothing Then
                PopulateGrid()
            End If

        End Set

    End Property
    Private Sub SetStyleForSelectAll()
        ' Based on the Fixed style with a Boolean data type, so the header cell (0,0) draws as a
        ' check box, which CellChecked then treats as select-all.
        Dim cs As CellStyle = Me.fgParties.Styles.Add("SELECT", Me.fgParties.Styles.Fixed)
        cs.TextAlign = TextAlignEnum.CenterCenter
        cs.ImageAlign = ImageAlignEnum.CenterCenter
        cs.DataType = GetType(Boolean)
        Me.fgParties.SetCellStyle(0, 0, cs)
    End Sub
    Private Sub PopulateGrid()
        Dim cp As cCaseParty
        ' listemails is replaced rather than reused so duplicate suppression starts fresh with
        ' each population.
        If Me.fgParties.Disposing = False Then
            If Not listemails Is Nothing Then
                listemails.Clear()
                listemails = Nothing
            End If
            listemails = New List(Of String)

            Try
                ' Keeping one row preserves the header row with the select-all box and removes all
                ' earlier data rows.
                Me.fgParties.Rows.Count = 1

                Me.mbLoading = True

                For Each cp In Me.CaseParties
                    ' A DeactivateDate at or below Date.MinValue counts as never deactivated;
                    ' deactivated case parties add no rows.
                    If cp.DeactivateDate <= Date.MinValue Then
                        AddEmails(cp)
                    End If
                Next

                If Not Me.CaseParties.ParentCase Is Nothing Then
                    For Each cc In Me.CaseParties.ParentCase.CaseCharges
                        If Not cc.Restitution Is Nothing Then
                            For Each rd In cc.Restitution.RestitutionDetails
                                If rd.PartyID > 0 Then
                                    Dim p As New cParty(Globals.Database, Globals)

                                    p.Load(rd.PartyID)
                                    If p.PartyID > 0 Then
                                        ' x counts the case e-mail addresses this party already
                                        ' has as a case party; show state is 1 only when x is 0.
                                        ' Example: a restitution recipient who is also a case
                                        ' party with 2 case addresses gets x = 2 and show state 0,
                                        ' so the row stays hidden until Show All is on.
                                        Dim x As Integer = Me.CaseParties.Where(Function(cp2) cp2.PartyID = p.PartyID).SelectMany(Function(ca) ca.CasePartyEmailAddresss).Count()
                                        AddEmails(p, "Restitution Recipient", If(x <= 0, 1, 0))
                                    End If
                                End If
                            Next

                        End If
                    Next
                    For Each cb As cCaseBond In Me.CaseParties.ParentCase.CaseBonds
                        'Add bond depositors' emails
                        If cb.DepositorPartyID > 0 Then
                            Dim p As New cParty(Globals.Database, Globals)

                            p.Load(cb.DepositorPartyID)
                            If p.PartyID > 0 Then
                                Dim x As Integer = Me.CaseParties.Where(Function(cp2) cp2.PartyID = p.PartyID).SelectMany(Function(ca) ca.CasePartyEmailAddresss).Count()

                                AddEmails(p, "Bond Depositor", If(x <= 0, 1, 0))
                            End If

                        End If
                        'Add bond insurer emails
                        If cb.InsurancePartyID > 0 Then
                            Dim p As New cParty(Globals.Database, Globals)

                            p.Load(cb.InsurancePartyID)
                            If p.PartyID > 0 Then
                                Dim x As Integer = Me.CaseParties.Where(Function(cp2) cp2.PartyID = p.PartyID).SelectMany(Function(ca) ca.CasePartyEmailAddresss).Count()

                                AddEmails(p, "Bond Insurer", If(x <= 0, 1, 0))
                            End If

                        End If
                        'Add bond assignee emails
                        If cb.AssignedToPartyID > 0 Then
                            Dim p As New cParty(Globals.Database, Globals)

                            p.Load(cb.AssignedToPartyID)
                            If p.PartyID > 0 Then
                                Dim x As Integer = Me.CaseParties.Where(Function(cp2) cp2.PartyID = p.PartyID).SelectMany(Function(ca) ca.CasePartyEmailAddresss).Count()

                                AddEmails(p, "Bond Assignee", If(x <= 0, 1, 0))
                            End If

                        End If
                    Next
                End If

                ' Invalidate and Update force an immediate repaint after the bulk row additions.
                Me.fgParties.Invalidate()
                Me.fgParties.Update()

            Catch ex As Exception
                MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                mbLoading = False
            End Try


        End If
    End Sub

    ''' <summary>
    ''' A party with a security level and a right string adds rows only if the current user holds
    ''' that right; otherwise it contributes nothing. Both branches first add the case-specific
    ''' addresses with show state 1 and their address ID for the opt-out lookup. They then add the
    ''' party's own addresses, shown only when the case party has no case addresses.
    ''' </summary>
    Private Sub AddEmails(ByVal cp As cCaseParty)
        If cp.PartySecurity > 0 AndAlso cp.PartySecurityRight.Length > 0 Then
            If CurrentUser.Rights.CanAccess(cp.PartySecurityRight) Then
                For Each ea As cCasePartyEmailAddress In cp.CasePartyEmailAddresss
                    If ea.EmailAddress.Trim.Length > 0 AndAlso
                        ea.PartyEmail.Active Then
                        AddEmail(False, cp.DisplayName, cp.CasePartyType, ea.EmailAddress, ea.EMailType, 1, cp.PartyID, ea.CasePartyEmailAddressID)
                    End If
                Next

                Dim p As New cParty(Globals.Database, Globals)
                ' The secured branch loads the party fresh from OriginalPartyID, whereas the other
                ' branch uses cp.Party.
                p.Load(cp.OriginalPartyID)
                p.PartyNames.Refresh()
                If Not p Is Nothing AndAlso p.PartyID > 0 Then
                    AddEmails(p, cp.CasePartyType, If(cp.CasePartyEmailAddresss.Count = 0, 1, 0))
                End If
            End If
        Else
            For Each ea As cCasePartyEmailAddress In cp.CasePartyEmailAddresss
                If ea.EmailAddress.Trim.Length > 0 AndAlso
                    ea.PartyEmail.Active Then
                    AddEmail(False, cp.DisplayName, cp.CasePartyType, ea.EmailAddress, ea.EMailType, 1, cp.PartyID, ea.CasePartyEmailAddressID)
                End If
            Next
            If Not cp.Party Is Nothing Then
                AddEmails(cp.Party, cp.CasePartyType, If(cp.CasePartyEmailAddresss.Count = 0, 1, 0))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds the party's primary address with an empty e-mail type, then each active, non-blank
    ''' address from PartyEMails, all with the caller's party type and show state. No address ID is
    ''' passed, so AddEmail gets 0 for the opt-out lookup.
    ''' </summary>
    Private Sub AddEmails(ByVal p As cParty, ByVal partytype As String, ByVal pshowstate As Integer)
        If Not p Is Nothing AndAlso p.EMailAddress.Trim.Length > 0 Then
            AddEmail(False, p.DisplayName, partytype, p.EMailAddress, "", pshowstate, p.PartyID)
        End If

        For Each pe As cPartyEMail In p.PartyEMails

            If pe.EMailAddress.Trim.Length > 0 AndAlso pe.Active Then
                AddEmail(False, p.DisplayName, partytype, pe.EMailAddress, pe.EMailType, pshowstate, p.PartyID)
            End If
        Next

    End Sub
    Private listemails As List(Of String) = Nothing
    ''' <summary>
    ''' The casePartyID argument receives a PartyID from every caller and is stored in the
    ''' CasePartyID column. Rows added with address ID 0 get a True opt-out flag only if a case
    ''' address of that party has ID 0.
    ''' </summary>
    Private Sub AddEmail(ByVal pselect As Boolean, ByVal name As String, ByVal partytype As String, ByVal address As String, ByVal ptype As String, ByVal showstate As Integer, ByVal casePartyID As Integer, Optional ByVal casePartyEmailAddressID As Integer = 0)
        'Adds email address to grid if not already there
        If Not Me.listemails.Contains(address.ToLower.Trim) Then
            listemails.Add(address.ToLower.Trim)
            Dim r As Row = Me.fgParties.Rows.Add
            r.AllowMerging = True
            r.Item(eCol.Select) = pselect
            r.Item(eCol.Name) = name
            r.Item(eCol.PartyType) = partytype
            r.Item(eCol.Email) = address
            r.Item(eCol.eMailType) = ptype
            r.Item(eCol.ShowState) = showstate
            r.Item(eCol.CasePartyID) = casePartyID
            r.Item(eCol.EmailOptOut) = EmailOptOut(casePartyID, casePartyEmailAddressID)
            ' A row starts visible when its show state is 1 or Show All is on; ShowRows applies
            ' the same rule later.
            r.Visible = (showstate = 1 OrElse ShowAll)
            r.AllowMerging = True
        End If
    End Sub
    Private Sub ShowRows()
        Dim iShowState As Integer = -1

        For Each r As Row In Me.fgParties.Rows
            iShowState = CIntFromObj(r.Item(eCol.ShowState))

            ' Fixed rows stay visible whatever their show state so the header and its select-all
            ' box never disappear.
            r.Visible = ((iShowState = 1) OrElse (Me.ShowAll = True) OrElse r.Index < Me.fgParties.Rows.Fixed)
        Next
    End Sub

    Private Sub ChangeSelectState(ByVal state As CheckEnum)
        If state = CheckEnum.Checked Then
            ' Checking selects only visible rows whose opt-out flag is False, so opted-out
            ' addresses must be ticked one by one. Unchecking clears every data row, hidden ones
            ' included.
            For r As Integer = Me.fgParties.Rows.Fixed To Me.fgParties.Rows.Count - 1
                'Only select visible rows
                If Me.fgParties.Rows(r).IsVisible And Not CBool(Me.fgParties.Rows(r).Item(7)) Then
                    Me.fgParties.SetCellCheck(r, eCol.Select, state)

                End If
            Next
        Else
            For r As Integer = Me.fgParties.Rows.Fixed To Me.fgParties.Rows.Count - 1
                Me.fgParties.SetCellCheck(r, eCol.Select, state)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Scans case parties for a matching PartyID, then that party's case addresses for the address
    ''' ID, and returns the first match's OptOutFromCase; no match gives False.
    ''' </summary>
    Private Function EmailOptOut(ByVal casePartyID As Integer, ByVal casePartyEmailAddressID As Integer) As Boolean
        If CaseParties Is Nothing Then Return False
        For Each p As cCaseParty In CaseParties
            If p.PartyID = casePartyID Then
                For Each pea As cCasePartyEmailAddress In p.CasePartyEmailAddresss
                    If pea.CasePartyEmailAddressID = casePartyEmailAddressID Then
                        Return pea.OptOutFromCase
                    End If
                Next
            End If
        Next
        Return False
    End Function
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnSearchAdditional_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchAdditional.Click
        Dim lstAdded As New List(Of Integer)
        ' Parties added inside the search raise PartiesAdded and go into the grid at once; parties
        ' selected there go in after OK. AddEmail's duplicate check keeps a party reached both
        ' ways from appearing twice. The handler is removed before the dialog is disposed.
        Using f As New frmSearchParty(True) 'Recall Security to handle Minor access.
            f.ShowAddButton = True
            AddHandler f.PartiesAdded, AddressOf HandlePartiesAdded
            If f.ShowDialog = DialogResult.OK Then
                For Each id As Integer In f.SelectedParties
                    Me.AddPartyEmailsToGrid(id)
                Next
            End If
            RemoveHandler f.PartiesAdded, AddressOf HandlePartiesAdded
        End Using

    End Sub
    Private Sub HandlePartiesAdded(ByVal ids As List(Of Integer), ByVal e As EventArgs)
        For Each id As Integer In ids
            Me.AddPartyEmailsToGrid(id)
        Next

    End Sub

    Private Sub AddPartyEmailsToGrid(ByVal partyID As Integer, Optional ByVal casePartyType As String = "")
        Dim pt As cParty = Nothing


        ' Both callers pass only an ID, so Party Type is blank for these rows. The check below
        ' covers a form built with Nothing for CaseParties, where PopulateGrid never created
        ' listemails.
        pt = New cParty(Globals.Database, Globals)
        pt.Load(partyID)

        ' Rows added here go through AddEmail, so an address already listed is not repeated and
        ' the row is always shown (ShowState 1).
        If listemails Is Nothing Then listemails = New List(Of String)
        If Not pt.EMailAddress.Trim.Length = 0 Then
            AddEmail(False, pt.DisplayName, casePartyType, pt.EMailAddress, "", 1, pt.PartyID)
        End If
        For Each p As cPartyEMail In pt.PartyEMails
            If p.EMailAddress.Trim.Length > 0 AndAlso p.Active Then
                AddEmail(False, pt.DisplayName, casePartyType, p.EMailAddress, p.EMailType, 1, pt.PartyID)
            End If
        Next

    End Sub

    Private Sub HandleAddToEmail(ByVal address As String, ByVal e As System.EventArgs)
        ' Unlike listemails, this check compares the address as given, so addresses differing only
        ' in case or surrounding spaces are both kept.
        If address.Trim.Length > 0 AndAlso Not AdditionalEmails.Contains(address) Then
            Me.AdditionalEmails.Add(address)
        End If

    End Sub
    ''' <summary>
    ''' Extra addresses for the caller to read; in this class only HandleAddToEmail adds to it.
    ''' </summary>
    Public Property AdditionalEmails As List(Of String) = New List(Of String)

    Private _LaunchSearchParty As Boolean = False

    ''' <summary>
    ''' Separate from mbLoading; it suppresses the ShowAll setter and the Show All check box handler
    ''' while Load sets the header cell.
    ''' </summary>
    Private loading As Boolean = False

    Private Sub chkShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAll.CheckedChanged
        If loading = False Then
            Me.ShowAll = Me.chkShowAll.Checked
        End If

    End Sub
    Private Sub frmSelectCaseParty_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.CaseParties = Nothing

    End Sub

    ''' <summary>
    ''' When set before the form is shown, the Shown handler opens the party search straight away.
    ''' </summary>
    Public Property LaunchSearchParty() As Boolean
        Get
            Return _LaunchSearchParty
        End Get
        Set(ByVal Value As Boolean)
            _LaunchSearchParty = Value
        End Set
    End Property

    Private Sub frmSelectCaseParty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The Finally block resets loading even if setting the header check throws.
            loading = True
            Me.fgParties.SetCellCheck(0, 0, CheckEnum.Unchecked)
        Finally
            loading = False
        End Try
    End Sub
    Private Sub frmSelectCaseParty_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Me.LaunchSearchParty = True Then
            ' Runs on Shown rather than Load so the search dialog opens over a form that is
            ' already on screen.
            Me.btnSearchAdditional_Click(Me, EventArgs.Empty)

        End If
    End Sub

    Private Sub fgParties_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.AfterEdit

    End Sub

    Private Sub fgParties_CellChecked(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.CellChecked
        ' Only the header cell triggers the bulk change; checking an ordinary row changes just
        ' that row.
        If e.Row = 0 AndAlso e.Col = 0 Then
            Me.ChangeSelectState(Me.fgParties.GetCellCheck(e.Row, e.Col))
        End If

    End Sub

End Class
