' A Windows form that shows and edits the alert code of court case parties. Built from one party,
' it hides the party list and lets the user pick an alert from the "PartyAlerts" lookup group,
' then save or clear it. Built from a collection, it switches to display mode. In that mode it
' lists only parties that carry a case-level or global alert, hides the buttons and disables the
' combo. SelectedCaseParty decides which party is current, and SetSelectedPartyAlert refreshes the
' combo and description on load and on each list selection. Add and Delete save the party and
' close with OK, or close with Cancel when no party or lookup applies.
Option Strict On
Option Explicit On

Imports FENRIZA.Court.Business
Imports System.Linq

Public Class frmPartyAlertManagement

#Region "Fields"
    ''' <summary>
    ''' The case party invoking this function.  Usually the defendant party.
    ''' </summary>
    Private _targetCaseParties As List(Of cCaseParty) = Nothing
#End Region

#Region "Properties"
    ''' <summary>
    ''' With exactly one party it returns that party without any list selection. Otherwise it maps
    ''' the list view's selected index back into _targetCaseParties, which works because Load adds
    ''' list items in the same order. It returns Nothing when zero or several rows are selected.
    ''' </summary>
    Private ReadOnly Property SelectedCaseParty As cCaseParty
        Get
            If Me._targetCaseParties.Count = 1 Then
                Return Me._targetCaseParties.ElementAt(0)
            ElseIf Me.PartiesListView.SelectedItems.Count = 1 Then
                Return Me._targetCaseParties.ElementAt(Me.PartiesListView.SelectedIndices(0))
            End If

            Return Nothing
        End Get
    End Property
#End Region

#Region "Constructor"
    Private _displayMode As Boolean = False

    ''' <summary>
    ''' Kept private so every form is created through an overload that fills _targetCaseParties.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal caseParty As cCaseParty)
        Me.New()
        Me._targetCaseParties = New List(Of cCaseParty)
        Me._targetCaseParties.Add(caseParty)
    End Sub

    Public Sub New(ByVal caseParties As cCaseParties)
        Me.New()
        Me._displayMode = True
        ' A party is kept only if it has a Party and either its own alert code or its Party's
        ' alert code is non-blank. Parties without a Party are dropped.
        Me._targetCaseParties = (From party As cCaseParty In caseParties Where party.Party IsNot Nothing AndAlso (Not CourtGlobal.IsNullEmptyOrWhiteSpace(party.PartyAlertCode) OrElse
                                                                                                                  Not CourtGlobal.IsNullEmptyOrWhiteSpace(party.Party.PartyAlertCode))).ToList()
    End Sub
#End Region

#Region "Methods"

    Private Sub SetSelectedPartyAlert()

        Dim selectedParty As cCaseParty = Me.SelectedCaseParty
        If selectedParty IsNot Nothing AndAlso Not String.IsNullOrEmpty(selectedParty.PartyAlertCode) Then
            ' Resets the selection before choosing the lookup whose value equals the party's code,
            ' so the combo's change handler rewrites the description box for the new party.
            Me.PartyAlertLookupsComboBox.SelectedIndex = -1
            Me.PartyAlertLookupsComboBox.SelectedValue = selectedParty.PartyAlertCode
        Else
            Me.PartyAlertLookupsComboBox.SelectedIndex = -1
            Me.LookupDescriptionTextBox.Text = String.Empty
        End If

        If selectedParty IsNot Nothing AndAlso selectedParty.Party IsNot Nothing AndAlso Not CourtGlobal.IsNullEmptyOrWhiteSpace(selectedParty.Party.PartyAlertCode) Then
            ' Appends the Party's global alert after the case-level text, for example "Case text"
            ' becomes "Case text\r\nGlobal:\r\nGlobal text".
            Me.LookupDescriptionTextBox.Text &= vbCrLf & "Global:" & vbCrLf & Globals.Lookups.GetByCodeLookupGroup(selectedParty.Party.PartyAlertCode, "PartyAlerts").Description
        End If
    End Sub

#End Region

#Region "Event Handlers"
    Private Sub frmPartyAlertManagement_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Me._targetCaseParties IsNot Nothing Then
            Me._targetCaseParties.Clear()
        End If
    End Sub

    Private Sub PartyAlertManagement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.PartyAlertLookupsComboBox.DataSource = (From lkup As cLookup In Globals.Lookups Where lkup.LookupGroup = "PartyAlerts").ToList()
        ' Collapsing Panel1 hides the party list, since a single editable party needs no choosing.
        If Me._targetCaseParties IsNot Nothing AndAlso Me._targetCaseParties.Count = 1 AndAlso Not Me._displayMode Then
            Me.MainSplitContainer.Panel1Collapsed = True
        Else

            For Each caseParty As cCaseParty In Me._targetCaseParties
                Me.PartiesListView.Items.Add(caseParty.DisplayName)
            Next

            Me.ButtonsPanel.Visible = False
            Me.PartyAlertLookupsComboBox.Enabled = False
        End If
        ' In display mode with several parties and no row selected, this clears the combo and
        ' shows no description.
        SetSelectedPartyAlert()
    End Sub

    Private Sub PartiesListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartiesListView.SelectedIndexChanged
        SetSelectedPartyAlert()
    End Sub

    Private Sub PartyAlertLookupsComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartyAlertLookupsComboBox.SelectedIndexChanged
        If Me.PartyAlertLookupsComboBox.SelectedItem IsNot Nothing AndAlso TypeOf Me.PartyAlertLookupsComboBox.SelectedItem Is cLookup Then
            Me.LookupDescriptionTextBox.Text = CType(Me.PartyAlertLookupsComboBox.SelectedItem, cLookup).Description
        Else
            Me.LookupDescriptionTextBox.Text = String.Empty
        End If
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim selectedParty As cCaseParty = Me.SelectedCaseParty
        If selectedParty IsNot Nothing AndAlso TypeOf Me.PartyAlertLookupsComboBox.SelectedItem Is cLookup Then
            selectedParty.PartyAlertCode = CType(Me.PartyAlertLookupsComboBox.SelectedItem, cLookup).Code
            ' Saves at once, so the change persists even if the caller ignores the dialog result.
            selectedParty.Save()
            Me.DialogResult = DialogResult.OK
        Else
            ' Set a dialog result that lets whoever called me know that the control should not refresh itself.
            Me.DialogResult = DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        Dim selectedParty As cCaseParty = Me.SelectedCaseParty
        ' Deleting still requires a lookup in the combo. SetSelectedPartyAlert provides one when
        ' the party already has a code.
        If selectedParty IsNot Nothing AndAlso TypeOf Me.PartyAlertLookupsComboBox.SelectedItem Is cLookup Then
            selectedParty.PartyAlertCode = String.Empty
            selectedParty.Save()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            ' Set a dialog result that lets whoever called me know that the control should not refresh itself.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

#End Region
End Class
