' Shows a dialog that reopens a court case and can also record a rearrest tied to that reopen. The
' constructor takes the case and sets up the buttons and default dates, and Load picks the reason
' lookup group and prepares the rearrest controls. The charge and party pickers fill two lists,
' which OK validates and passes to the case's ReopenCase. When the rearrest box is checked, the
' rearrest object made during setup is filled, saved and linked to the new reopen ID.
Imports System.Text

Public Class frmAddReopen

#Region "Variable Declarations"

    ''' <summary>
    ''' The case being reopened; every lookup, picker and save reads from it.
    ''' </summary>
    Private _case As Business.cCase = Nothing
    Private _newreopen As Business.cCaseReopen = Nothing
    Private _listCharges As New List(Of Business.cCaseCharge)
    Private _listParties As New List(Of Business.cCaseParty)
    Private _caseRearrest As Business.cCaseRearrest = Nothing
    ''' <summary>
    ''' Checked at the start of InitializeRearrestControls to skip repeat setup.
    ''' </summary>
    Private _rearrestInitialized As Boolean = False

#End Region

#Region "Public Interface"

    Public Sub New(ByVal pcase As Business.cCase)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _case = pcase
        ' Without a case, nothing below could run, so the user is told and construction stops
        ' early.
        If _case Is Nothing Then
            MessageBox.Show("No case supplied.", "Cannot Reopen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Return
        End If

        luReopenReason.BringToFront()
        Dim selectParties As Boolean = CourtGlobal.Globals.Settings.SelectPartiesOnCaseReopen
        ' The charges button needs both the setting and a court type that presents charges.
        Dim selectCharges As Boolean = CourtGlobal.Globals.Settings.SelectChargesOnCaseReopen AndAlso _case.CourtTypePresentation.Charges

        btnSelectCharges.Visible = selectCharges
        btnSelectParties.Visible = selectParties

        ' When only one button shows, its left margin centres it: a 300-wide panel and a 100-wide
        ' button give 300/2 - 100/2 = 100.
        If selectParties AndAlso Not selectCharges Then
            btnSelectParties.Margin = New Padding(Convert.ToInt32(flpChargesParties.Width / 2 - btnSelectParties.Width / 2), 3, 3, 3)
        End If

        If selectCharges AndAlso Not selectParties Then
            btnSelectCharges.Margin = New Padding(Convert.ToInt32(flpChargesParties.Width / 2 - btnSelectCharges.Width / 2), 3, 3, 3)
        End If

        ' Both dates start at the database's current time, not the local clock.
        pdbReopenDate.Value = CourtGlobal.Database.GetCurrentDateTime

        pdbRearrestDate.Value = pdbReopenDate.Value

    End Sub

#End Region

#Region "Private Methods"

    Private ReadOnly Property LookupGroup() As String
        Get
            ' Uses the court-type-specific group, such as "ReopenReasonX", only when it has at
            ' least one entry; otherwise it falls back to the generic "ReopenReason" group.
            If CourtGlobal.Globals.Lookups.GetLookups("ReopenReason" + _case.CourtTypeCode, "", "").Count() = 0 Then
                Return "ReopenReason"
            Else
                Return "ReopenReason" + _case.CourtTypeCode
            End If
        End Get
    End Property

    Private ReadOnly Property LookupControl() As CourtControls.LookupComboBox
        Get
            Return luReopenReason
        End Get
    End Property

    Private ReadOnly Property Charges() As List(Of Business.cCaseCharge)
        Get
            Return _listCharges
        End Get
    End Property

    Private ReadOnly Property Parties() As List(Of Business.cCaseParty)
        Get
            Return _listParties
        End Get
    End Property

    Private Sub CreateReopen()
        If _case Is Nothing Then Return

        ' The charge and party lists stay empty unless a picker was confirmed; the comment is
        ' stored upper-case.
        Dim reopenID As Integer = _case.ReopenCase(pdbReopenDate.Value, LookupControl.SelectedCode, Charges, Parties, CommentsTextBox.Text.ToUpper)

        ' CreateRearrest saves before the reopen ID is known, so the ID is set afterwards and
        ' saved a second time to link the two records.
        If chkRearrest.Checked Then
            CreateRearrest()
            _caseRearrest.CaseReopenID = reopenID
            _caseRearrest.Save()
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when everything is valid, and btnOK_Click relies on that length
    ''' being zero; otherwise it returns one message per line.
    ''' </summary>
    Private Function ValidateReopen() As String
        Dim sb As New StringBuilder
        If LookupControl.SelectedItem Is Nothing Then
            sb.AppendLine("Please select a reopen reason.")
        End If
        If pdbReopenDate.Value <= Date.MinValue Then
            sb.AppendLine("Please select a reopen date.")
        End If

        If chkRearrest.Checked Then
            Call ValidateRearrest(sb)
        End If

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Appends to the caller's builder, so rearrest messages come after the reopen messages.
    ''' </summary>
    Private Sub ValidateRearrest(ByVal sb As StringBuilder)
        ' The rearrest reason and the rearrest date are checked here.
        If luRearrestReason.SelectedItem Is Nothing Then
            sb.AppendLine("Please select a rearrest reason.")
        End If
        If pdbRearrestDate.Value = Date.MinValue Then
            sb.Append("Please select a rearrest date")
        End If
    End Sub

    Private Sub InitializeRearrestControls()
        If _rearrestInitialized Then Return

        ' Caps the rearrest date at the database's current time, so a future date cannot be
        ' picked.
        pdbRearrestDate.MaxDate = CourtGlobal.Globals.Database.GetCurrentDateTime

        If _case IsNot Nothing Then

            'Set rearrest Party Name Combo
            Dim partyNameList As New List(Of Business.cComboItem)
            Dim comboItem As Business.cComboItem = Nothing

            ' Only the first case party whose type matches the court type's CasePartyTypeDEF and
            ' has a Party supplies names; Exit For stops there, while a match with no Party lets
            ' the search go on.
            For Each caseParty As Business.cCaseParty In _case.CaseParties
                If CourtGlobal.Globals.CourtTypes(_case.CourtTypeID).CasePartyTypeDEF = caseParty.CasePartyType Then
                    If caseParty.Party IsNot Nothing Then
                        For Each partyName As Business.cPartyName In caseParty.Party.PartyNames
                            comboItem = New Business.cComboItem(partyName.ProperName, partyName.ID)
                            partyNameList.Add(comboItem)
                        Next
                        Exit For
                    End If
                End If
            Next

            With cboArrestedParty
                .DisplayMember = "Display"
                .ValueMember = "Value"

                ' Display and value members are set before the data source so the combo shows
                ' ProperName and returns the name ID.
                .DataSource = partyNameList
            End With

        End If

        'Initialize Rearrest
        _caseRearrest = New Business.cCaseRearrest(CourtGlobal.Database, CourtGlobal.Globals)

        'Assign Rearrest to Controls
        With pttAgency
            ' The agency picker writes its choice into the rearrest object's RearrestAgencyID.
            .FENRIZASelectedObject = _caseRearrest
            .FENRIZAValueFieldName = "RearrestAgencyID"
            .SetTranslationFromFieldDefaults()
            .FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAgencies
            .Init()
        End With

    End Sub

    ''' <summary>
    ''' Expects InitializeRearrestControls to have already created _caseRearrest.
    ''' </summary>
    Private Sub CreateRearrest()
        With _caseRearrest
            .CaseID = _case.ID
            .RearrestDate = pdbRearrestDate.Value
            ' CIntFromObj turns the combo's selected name ID into an integer.
            .RearrestPartyNameID = FENRIZALib.Conversion.CIntFromObj(cboArrestedParty.SelectedValue)
            .RearrestAgencyID = FENRIZALib.Conversion.CIntFromObj(pttAgency.Value)
            .RearrestCaseNumber = txtRearrestCaseNumber.Text.Trim
            .RearrestOBTSNumber = txtRearrestOBTSNumber.Text.Trim
            ' The cast assumes validation already confirmed a rearrest reason was selected.
            .RearrestReasonCode = CType(luRearrestReason.SelectedItem, Business.cLookup).Code

            .Save()
        End With

        ' Adds the saved rearrest to the case's in-memory collection.
        _case.CaseRearrests.Add(_caseRearrest)
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Releases the case and the selection lists when the form is disposed.
    ''' </summary>
    Private Sub frmAddReopen_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _case = Nothing
        _listCharges.Clear()
        _listCharges = Nothing
        _listParties.Clear()
        _listParties = Nothing
    End Sub


    Private Sub frmAddReopen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        chkRearrest.Checked = False
        ' Starts at the collapsed height; chkRearrest_CheckedChanged later switches between 260
        ' and 465.
        Me.Height = 145

        If _case IsNot Nothing Then

            ' Same fallback rule as the LookupGroup property, applied to the reason combo before
            ' it refreshes.
            If CourtGlobal.Globals.Lookups.GetLookups("ReopenReason" + _case.CourtTypeCode, "", "").Count() = 0 Then
                luReopenReason.LookupGroup = "ReopenReason"
            Else
                luReopenReason.LookupGroup = "ReopenReason" + _case.CourtTypeCode
            End If
            luReopenReason.Refresh()
        End If

        Call InitializeRearrestControls()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim err As String = ValidateReopen()
        ' Setting DialogResult to OK closes the modal dialog, but only after the reopen is
        ' created.
        If err.Length = 0 Then
            CreateReopen()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show(err, "Cannot Create Reopen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Was Rearrest instantiated, but unused?
        If err.Length = 0 AndAlso Not chkRearrest.Checked AndAlso _caseRearrest IsNot Nothing Then
            _caseRearrest.Dispose()
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSelectCharges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectCharges.Click

        ' The picker opens on the current case, allows multiple selections and cannot search other
        ' cases.
        Using caseCharges As New frmSearchCaseCharges(_case)
            caseCharges.ShowBondAmount = False
            caseCharges.SelectionMode = frmSearchCaseCharges.eSelectionMode.Multiple
            caseCharges.AllowSearchCase = False
            caseCharges.Text = "Please choose the charges for which this reopen is applicable."

            ' Pre-selects earlier choices only if the case still contains those charges.
            For Each charge As Business.cCaseCharge In Charges
                If _case.CaseCharges.Contains(charge.CaseChargeID) Then
                    caseCharges.SelectedCharges.Add(charge)
                End If
            Next

            ' On OK the list is replaced, skipping duplicates; on Cancel the earlier selection
            ' stays.
            If caseCharges.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Charges.Clear()
                For Each charge As Business.cCaseCharge In caseCharges.SelectedCharges
                    If Not Charges.Contains(charge) Then
                        Charges.Add(charge)
                    End If
                Next
            End If
        End Using

    End Sub

    Private Sub btnSelectParties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectParties.Click
        ' Works like the charges picker, but for case parties.
        Using caseParties As New frmSearchCaseParties(_case)
            caseParties.SelectionMode = frmSearchCaseParties.eSelectionMode.Multiple
            caseParties.Text = "Please choose the parties for which this reopen is applicable."
            For Each party As Business.cCaseParty In Parties
                If _case.CaseParties.Contains(party.CasePartyID) Then
                    caseParties.SelectedParties.Add(party)
                End If
            Next
            ' Replaces the saved party list only when the picker returns OK.
            If caseParties.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Parties.Clear()
                For Each party As Business.cCaseParty In caseParties.SelectedParties
                    If Not Parties.Contains(party) Then
                        Parties.Add(party)
                    End If
                Next
            End If
        End Using
    End Sub

    Private Sub chkRearrest_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRearrest.CheckedChanged
        If chkRearrest.Checked Then
            ' Grows the form to show the rearrest fields, and shrinks it when the box is
            ' unchecked.
            Me.Height = 465
        Else
            Me.Height = 260
        End If
    End Sub

    Private Sub txtRearrestOBTSNumber_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtRearrestOBTSNumber.Validating
        ' An empty OBTS number is allowed; any other length must be exactly 10, so a 9-character
        ' entry shows the warning and e.Cancel keeps the focus in the box.
        If txtRearrestOBTSNumber.Text.Length <> 0 Then
            If txtRearrestOBTSNumber.Text.Length <> 10 Then
                MessageBox.Show("OBTS Number must be 10 characters in length", "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtRearrestOBTSNumber.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

End Class
