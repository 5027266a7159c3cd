' A modal dialog that edits who a case bond is assigned to, writing the assignee's party ID, name
' and address onto the cCaseBond it is given. The assignee can be typed in, chosen through a party
' search, edited through the party editor, or cleared. Search and edit write to the bond at once
' and then refresh the text boxes from it, so those values stay on the bond even if the dialog is
' later cancelled. On OK the text boxes and the tracked party ID are copied to the bond, and a
' pending check's payee is reset to the depositor or, if the user agrees, set to the assignee.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Public Class frmSetAssignedTo
    ''' <summary>
    ''' The bond being edited; every handler reads and writes this same object, and the caller reads
    ''' the results from it.
    ''' </summary>
    Dim _CaseBond As cCaseBond = Nothing
    ''' <summary>
    ''' Party ID behind the current assignee; 0 means the text was typed by hand or cleared rather
    ''' than taken from a party record.
    ''' </summary>
    Dim _PartyID As Integer = 0

    Public Sub New(ByRef pcCaseBond As cCaseBond)
        MyBase.New()
        Me.InitializeComponent()
        _CaseBond = pcCaseBond
        ' Seeded from the bond so that pressing OK without changes keeps the existing party link.
        _PartyID = _CaseBond.AssignedToPartyID
    End Sub

    ''' <summary>
    ''' This value is what OK writes to AssignedToPartyID.
    ''' </summary>
    Public Property PartyID() As Integer
        Get
            Return _PartyID
        End Get
        Set(ByVal value As Integer)
            _PartyID = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' At OK the text boxes win, so hand edits made after a search replace that party's values,
        ' while the party ID from the search is still kept.
        _CaseBond.AssignedToPartyID = _PartyID
        _CaseBond.AssignedToName = txtAssignedToName.Text
        _CaseBond.AssignedToAddress1 = txtAssignedToAddress1.Text
        _CaseBond.AssignedToAddress2 = txtAssignedToAddress2.Text
        _CaseBond.AssignedToCity = txtAssignedToCity.Text
        _CaseBond.AssignedToState = txtAssignedToState.Text
        _CaseBond.AssignedToZip = txtAssignedToZip.Text

        'if check not issued, prompt to update check payee with AssignedTo information
        If (_CaseBond.Check IsNot Nothing) Then
            ' Only a check that has not been issued is changed; an issued check, or no check at
            ' all, is left alone.
            If (_CaseBond.Check.Status = eCheckStatus.Pending) Then
                ' An empty name means the assignee was cleared, so the payee goes back to the
                ' depositor without asking and the check is saved at once.
                If (_CaseBond.AssignedToName = String.Empty) Then
                    With _CaseBond.Check
                        .PartyID = _CaseBond.DepositorPartyID
                        .CheckName = _CaseBond.Depositor.GetFormattedCheckName(enumCheckNameFormat.First_Last)
                        .Address1 = _CaseBond.DepositorAddress1
                        .Address2 = _CaseBond.DepositorAddress2
                        .City = _CaseBond.DepositorCity
                        .State = _CaseBond.DepositorState
                        .Zip = _CaseBond.DepositorZip
                        .Save()
                    End With
                ElseIf (MessageBox.Show("This bond has a pending check that has not yet been issued." & Environment.NewLine & _
                    "Do you want to update the payee information on the check with the Assigned To information?", "Update Pending Check?", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then

                    ' Reached only when the user answers Yes; answering No leaves the check's
                    ' payee as it was.
                    With _CaseBond.Check
                        .PartyID = _PartyID
                        .CheckName = txtAssignedToName.Text
                        .Address1 = txtAssignedToAddress1.Text
                        .Address2 = txtAssignedToAddress2.Text
                        .City = txtAssignedToCity.Text
                        .State = txtAssignedToState.Text
                        .Zip = txtAssignedToZip.Text
                        .Save()
                    End With
                End If
            End If
        End If

        ' Setting DialogResult closes the modal dialog and tells the caller to keep the changes.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Changes already written to the bond by search or edit are not undone here.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSearchAssignedToParty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchAssignedToParty.Click
        ' Any exception from the search form or from reading the party is shown through ShowError
        ' instead of leaving the handler.
        Try
            Using frm As New frmSearchParty()
                If (frm.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                    Dim oParty As cParty = frm.Party
                    _PartyID = oParty.PartyID
                    ' Written straight to the bond, and the boxes are then refilled from it;
                    ' country has no text box, so only this path and the edit path set it.
                    With _CaseBond
                        .AssignedToPartyID = oParty.PartyID
                        .AssignedToName = oParty.DisplayName
                        ' With no current address, every address field is blanked so the previous
                        ' assignee's address does not remain.
                        If (oParty.CurrentAddress IsNot Nothing) Then
                            .AssignedToAddress1 = oParty.CurrentAddress.Address1
                            .AssignedToAddress2 = oParty.CurrentAddress.Address2
                            .AssignedToCity = oParty.CurrentAddress.City
                            .AssignedToState = oParty.CurrentAddress.State
                            .AssignedToZip = oParty.CurrentAddress.Zip
                            .AssignedToCountry = oParty.CurrentAddress.Country
                        Else
                            .AssignedToAddress1 = String.Empty
                            .AssignedToAddress2 = String.Empty
                            .AssignedToCity = String.Empty
                            .AssignedToState = String.Empty
                            .AssignedToZip = String.Empty
                            .AssignedToCountry = String.Empty
                        End If
                    End With
                    DisplayAssignedToInformation()
                End If
            End Using
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnEditAssignedToParty_Click(sender As System.Object, e As System.EventArgs) Handles btnEditAssignedToParty.Click
        ' A party ID of 0 marks hand-typed information, so there is no party record to open.
        If (_CaseBond.AssignedToPartyID = 0) Then
            MessageBox.Show("The Assigned To information is not based on a Party record.  Please edit information in the text boxes provided.", "Cannot Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim oParty As New cParty(Database, Globals)
            oParty.Load(_CaseBond.AssignedToPartyID)

            ' The PartyID > 0 test catches a Load that found no matching record.
            If (oParty IsNot Nothing) Then
                If (oParty.PartyID > 0) Then
                    ' The edited party's name and address are copied to the bond only if the
                    ' editor returns OK.
                    Using frm As New frmEditParty(oParty, False, Nothing)
                        frm.LoadPartyInformation()
                        If (frm.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                            _PartyID = oParty.PartyID
                            With _CaseBond
                                .AssignedToPartyID = oParty.PartyID
                                .AssignedToName = oParty.DisplayName
                                If (oParty.CurrentAddress IsNot Nothing) Then
                                    .AssignedToAddress1 = oParty.CurrentAddress.Address1
                                    .AssignedToAddress2 = oParty.CurrentAddress.Address2
                                    .AssignedToCity = oParty.CurrentAddress.City
                                    .AssignedToState = oParty.CurrentAddress.State
                                    .AssignedToZip = oParty.CurrentAddress.Zip
                                    .AssignedToCountry = oParty.CurrentAddress.Country
                                Else
                                    .AssignedToAddress1 = String.Empty
                                    .AssignedToAddress2 = String.Empty
                                    .AssignedToCity = String.Empty
                                    .AssignedToState = String.Empty
                                    .AssignedToZip = String.Empty
                                    .AssignedToCountry = String.Empty
                                End If
                            End With
                            DisplayAssignedToInformation()
                        End If
                    End Using
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears only the form; the bond changes at OK, where the empty name causes a pending check to
    ''' revert to the depositor.
    ''' </summary>
    Private Sub btnClearAssignedTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAssignedTo.Click
        _PartyID = 0
        txtAssignedToName.Text = String.Empty
        txtAssignedToAddress1.Text = String.Empty
        txtAssignedToAddress2.Text = String.Empty
        txtAssignedToCity.Text = String.Empty
        txtAssignedToState.Text = String.Empty
        txtAssignedToZip.Text = String.Empty
    End Sub

    Private Sub frmSetAssignedTo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Fills the boxes from the bond, so they show the current assignee when the dialog opens.
        DisplayAssignedToInformation()
    End Sub

    Private Sub DisplayAssignedToInformation()
        txtAssignedToName.Text = _CaseBond.AssignedToName
        txtAssignedToAddress1.Text = _CaseBond.AssignedToAddress1
        txtAssignedToAddress2.Text = _CaseBond.AssignedToAddress2
        txtAssignedToCity.Text = _CaseBond.AssignedToCity
        txtAssignedToState.Text = _CaseBond.AssignedToState
        txtAssignedToZip.Text = _CaseBond.AssignedToZip
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the zip box, handing AutoAssignZipCode the zip, city and state boxes
    ''' together.
    ''' </summary>
    Private Sub txtAssignedToZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssignedToZip.Leave
        AutoAssignZipCode(txtAssignedToZip, txtAssignedToCity, txtAssignedToState)
    End Sub
End Class
