' A user control for one extra party row: the user chooses a party and a case party type. On load
' it fills the type combo from a single court type's case party types and shows the current party
' name. Clicking the name label runs a party search and refreshes the label. ValidData reports
' whether both values are set. The remove icon raises RemoveMe to whatever hosts the control, and
' asks for confirmation first only when a party has been chosen.
Imports FENRIZA.Court.Business


<System.ComponentModel.ToolboxItem(False)>
Public Class ucAdditionalParty

    Public Event RemoveMe(sender As Object, e As EventArgs)


    Public Property PartyID As Integer = 0
    Public Property CasePartyType As String = String.Empty

    Private Sub ucAdditionalParty_Load(sender As Object, e As EventArgs) Handles Me.Load
        PopulateComboBox()
        SetupDisplay()
    End Sub

    Private Sub PopulateComboBox()
        Dim cbi As New List(Of cComboItem)
        Dim ci As cComboItem = Nothing
        Dim ct As cCourtType = Nothing
        ' The court type is found by trying, in order, the CCIS export type "TR", the UCN court
        ' type "TR", the court type "TR", and finally the first court type in the list. Each
        ' lookup runs only when the earlier ones gave Nothing.
        If CourtGlobals.Globals.CourtTypes.GetByCCISExportType("TR") IsNot Nothing Then
            ct = CourtGlobals.Globals.CourtTypes.GetByCCISExportType("TR")

        End If
        If ct Is Nothing Then
            If CourtGlobals.Globals.CourtTypes.GetByUCNCourtType("TR") IsNot Nothing Then
                ct = CourtGlobals.Globals.CourtTypes.GetByUCNCourtType("TR")
            End If
        End If
        If ct Is Nothing Then
            If CourtGlobals.Globals.CourtTypes.GetByCourtType("TR") IsNot Nothing Then
                ct = CourtGlobals.Globals.CourtTypes.GetByCourtType("TR")
            End If
        End If
        If ct Is Nothing Then
            If CourtGlobals.Globals.CourtTypes.Count > 0 Then
                ct = CourtGlobals.Globals.CourtTypes.Items(0)
            End If
        End If
        ' The combo lists types in this Description order.
        ct.CasePartyTypes.Sort("Description")
        For Each pt As cCasePartyType In ct.CasePartyTypes
            ' The description is shown to the user, and the code becomes CasePartyType through the
            ' SelectedValueChanged handler.
            ci = New cComboItem(pt.Description, pt.CasePartyType)
            cbi.Add(ci)
        Next
        ct = Nothing
        With cboPartyType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = cbi
        End With
        ' Binding the DataSource selects the first item, so the selection is cleared here and the
        ' user must pick a type. Clearing it fires SelectedValueChanged again with no selected
        ' value.
        cboPartyType.SelectedIndex = -1
    End Sub

    Private Sub cboPartyType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPartyType.SelectedValueChanged
        Me.CasePartyType = FENRIZALib.Conversion.StringFromObject(cboPartyType.SelectedValue)
    End Sub

    Private Sub SetupDisplay()
        'determine if we have a name already (either created or clicked on search)
        If Me.PartyID = 0 Then
            lblName.Text = "Click here to select/create party"
        Else
            lblName.Text = cParty.GetPartyDisplayName(Me.PartyID)
        End If
    End Sub

    Public Function ValidData() As Boolean
        ' Both values are needed. For example, PartyID 12 with an empty CasePartyType gives False.
        Return (Me.PartyID > 0 AndAlso Me.CasePartyType.Length > 0)
    End Function

    Private Sub picRemove_Click(sender As Object, e As EventArgs) Handles picRemove.Click
        ' A row with no party is removed without asking. Confirmation is only needed when a chosen
        ' party would be lost.
        If Me.PartyID > 0 Then
            Dim question As String = "Are you sure you wish to remove this party?"
            Select Case MessageBox.Show(question, "Confirm Removal", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    RaiseEvent RemoveMe(Me, EventArgs.Empty)
            End Select
        Else
            RaiseEvent RemoveMe(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub lblName_Click(sender As Object, e As EventArgs) Handles lblName.Click
        Dim tmpPartyID As Integer = 0
        ' PartyID changes only when the search returns True. The label is refreshed in either
        ' case.
        If CourtGlobals.Globals.ShowSearchParty(tmpPartyID) = True Then
            Me.PartyID = tmpPartyID
        End If
        SetupDisplay()
    End Sub
End Class
