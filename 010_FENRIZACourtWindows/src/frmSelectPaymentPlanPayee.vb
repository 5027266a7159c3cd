Imports FENRIZA.Court.Business
Public Class frmSelectPaymentPlanPayee

    Private _paymentPlan As cPaymentPlan
    Private _loading As Boolean = False
    Public Sub New(ByVal pPaymentPlan As cPaymentPlan)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Keeps the SelectedValueChanged handlers from firing while the combos are bound, so
            ' binding cannot overwrite the plan's stored payee IDs with the first list item.
            ' Finally clears it even if loading fails.
            _loading = True

            _paymentPlan = pPaymentPlan
            PopulatePayeeDetails()
            LoadCasePartyListForComboBox(cboPayee)
            LoadCasePartyListForComboBox(cboPayeeCheck)

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loading = False
        End Try


    End Sub

    Private Sub LoadCasePartyListForComboBox(ByRef cbo As System.Windows.Forms.ComboBox)
        Dim lList As List(Of KeyValuePair(Of Integer, String))
        lList = _paymentPlan.GetPayeePartyCandidates()
        With cbo
            ' Set before DataSource so SelectedValue returns the integer Key from the start.
            .ValueMember = "Key"
            .DisplayMember = "Value"
            .DataSource = lList
        End With
    End Sub
#Region " Search Parties "
    'Allow the user to search for a Party
    Private Sub SearchParty(ByVal pPayeeMode As Integer)
        Dim lParty As cParty
        Try
            Using lForm As New frmSearchParty()
                lForm.PartyTypeCode = "" 'Set the party code as blank so we get any party
                If lForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    lParty = lForm.Party
                    ' Mode 0 sets the display payee and mode 1 the check payee. Any other value
                    ' does nothing. The plan's IDs are set directly here, and this form does not
                    ' restore them on Cancel.
                    If pPayeeMode = 0 Then 'Address list of the Display Payee - the PaymentPlan isn't updated until we're ready to save the payment plan because the user might not click on OK
                        Me.tbPayee.Text = lParty.DisplayName
                        _paymentPlan.DisplayPayeePartyID = lParty.PartyID
                        'If the Party has a DefaultParentPartyID, get it's display name (which can be different for most people because we put institutions first on the display name)
                        If lParty.DefaultParentPartyID > 0 Then
                            Me.tbPayeeCheck.Text = cParty.GetPartyDisplayName(lParty.DefaultParentPartyID)
                            _paymentPlan.CheckPayeePartyID = lParty.DefaultParentPartyID
                        End If
                    ElseIf pPayeeMode = 1 Then
                        Me.tbPayeeCheck.Text = lParty.DisplayName
                        _paymentPlan.CheckPayeePartyID = lParty.PartyID
                    End If
                    lParty = Nothing
                End If
                ' The party from the search form is disposed whether or not OK was clicked.
                ' Setting lParty to Nothing above only drops the reference.
                If Not lForm.Party Is Nothing Then lForm.Party.Dispose()
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
#End Region
    'Open DB Connections and Get (and set) the Display Payee and the Check Payee party names
    Private Sub PopulatePayeeDetails()
        Me.tbPayee.Text = "NOT SELECTED"
        Me.tbPayeeCheck.Text = "NOT SELECTED"
        ' An ID of zero or less counts as no payee.
        If _paymentPlan.DisplayPayeePartyID > 0 Then
            Me.tbPayee.Text = cParty.GetPartyDisplayName(_paymentPlan.DisplayPayeePartyID)
        End If
        If _paymentPlan.CheckPayeePartyID > 0 Then
            Me.tbPayeeCheck.Text = cParty.GetPartyDisplayName(_paymentPlan.CheckPayeePartyID)
        End If
    End Sub

    Private Sub frmSelectPaymentPlanPayee_Disposed(sender As Object,
                                                   e As EventArgs) Handles Me.Disposed
        _paymentPlan = Nothing
    End Sub

    Private Sub btnOk_Click(sender As Object,
                            e As EventArgs) Handles btnOk.Click
        ' btnOk has no DialogResult in the designer, so it is set here to close the modal form
        ' with OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object,
                                e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnPayeeSearch_Click(sender As Object,
                                     e As EventArgs) Handles btnPayeeSearch.Click
        SearchParty(0)
    End Sub

    Private Sub btnPayeeCheckSearch_Click(sender As Object,
                                          e As EventArgs) Handles btnPayeeCheckSearch.Click
        SearchParty(1)
    End Sub
    Private Sub cboPayee_SelectedValueChanged(sender As Object,
                                              e As EventArgs) Handles cboPayee.SelectedValueChanged
        If Not _loading Then
            _paymentPlan.DisplayPayeePartyID = Me.cboPayee.SelectedValue
            ' A selection with no positive key shows NOT SELECTED but leaves the check payee
            ' unchanged.
            If _paymentPlan.DisplayPayeePartyID > 0 Then
                Me.tbPayee.Text = cParty.GetPartyDisplayName(_paymentPlan.DisplayPayeePartyID)
                'Doesn't this seem odd to you that we are going backwards.  The Check Payee is most likely the parent party of the Display Payee
                Using lParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                    lParty.Load(_paymentPlan.DisplayPayeePartyID)
                    ' Guards against a load that found no party.
                    If lParty.PartyID > 0 Then
                        If lParty.DefaultParentPartyID > 0 Then
                            Me.tbPayeeCheck.Text = cParty.GetPartyDisplayName(lParty.DefaultParentPartyID)
                            _paymentPlan.CheckPayeePartyID = lParty.DefaultParentPartyID
                        End If
                    End If
                End Using
            Else
                Me.tbPayee.Text = "NOT SELECTED"
            End If
        End If
    End Sub
    Private Sub cboPayeeCheck_SelectedValueChanged(sender As Object,
                                                   e As EventArgs) Handles cboPayeeCheck.SelectedValueChanged
        If Not _loading Then
            _paymentPlan.CheckPayeePartyID = Me.cboPayeeCheck.SelectedValue
            If _paymentPlan.CheckPayeePartyID > 0 Then
                Me.tbPayeeCheck.Text = cParty.GetPartyDisplayName(_paymentPlan.CheckPayeePartyID)
            Else
                Me.tbPayeeCheck.Text = "NOT SELECTED"
            End If
        End If
    End Sub

    Private Sub btnClearPayee_Click(sender As Object,
                                     e As EventArgs) Handles btnClearPayee.Click
        ' Clearing the display payee does not clear the check payee.
        _paymentPlan.DisplayPayeePartyID = Nothing
        tbPayee.Text = "NOT SELECTED"

    End Sub

    Private Sub btnClearPayeeCheck_Click(sender As Object,
                                          e As EventArgs) Handles btnClearPayeeCheck.Click
        _paymentPlan.CheckPayeePartyID = Nothing
        tbPayeeCheck.Text = "NOT SELECTED"
    End Sub
End Class
