' Lets the user choose which party a case fee is paid to, both the displayed payee and the payee
' on the check, either from the payment plan's candidate list or through the party search dialog.
' Each choice is written straight to the shared cCaseFee, and the two text boxes are then refilled
' from the fee's own name properties rather than from the chosen item. The form only sets
' DialogResult; the caller supplies the plan and fee and reads the outcome.
Imports FENRIZA.Court.Business

Public Class frmSelectCaseFeePayee
    Private _paymentPlan As cPaymentPlan
    Private _caseFee As cCaseFee
    ''' <summary>
    ''' True while the constructor fills the controls, so selection events raised by binding the
    ''' combo box do not overwrite the fee's existing payee.
    ''' </summary>
    Private _loading As Boolean = False

    Public Sub New(ByVal pPaymentPlan As cPaymentPlan, ByVal pCaseFee As cCaseFee)
        InitializeComponent()
        Try
            _loading = True
            _paymentPlan = pPaymentPlan
            _caseFee = pCaseFee
            PopulatePayeeDetails()
            ' Runs while _loading is set, because assigning DataSource raises
            ' SelectedValueChanged.
            Call LoadCasePartyListForComboBox(Me.cboPayee)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loading = False
        End Try
    End Sub

    Private Sub LoadCasePartyListForComboBox(ByRef cbo As ComboBox)
        Dim list As List(Of KeyValuePair(Of Integer, String))
        list = _paymentPlan.GetPayeePartyCandidates()

        With cbo
            .ValueMember = "Key"  'PartyID
            .DisplayMember = "Value"   'DisplayName
            .DataSource = list
        End With
    End Sub

    ''' <summary>
    ''' pPayeeMode 0 sets the displayed payee and 1 the check payee; any other value changes
    ''' nothing.
    ''' </summary>
    Private Sub SearchParty(ByVal pPayeeMode As Integer)
        Try
            Using frmFind As New frmSearchParty()
                With frmFind
                    .PartyTypeCode = ""
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        With .Party 'found party
                            If pPayeeMode = 0 Then
                                Me.tbPayee.Text = .DisplayName
                                _caseFee.DisplayPayeePartyID = CType(frmFind.Party, cBaseParty).PartyID
                                ' Read back from the fee so the box shows whatever the fee reports
                                ' once the displayed payee has changed.
                                Me.tbPayeeCheck.Text = _caseFee.CheckPayeePartyDisplayName
                            ElseIf pPayeeMode = 1 Then
                                Me.tbPayeeCheck.Text = .DisplayName
                                _caseFee.CheckPayeePartyID = CType(frmFind.Party, cBaseParty).PartyID
                            End If
                        End With
                    End If
                    ' The found party is disposed whether or not OK was chosen; only its integer
                    ' PartyID is kept.
                    If Not .Party Is Nothing Then .Party.Dispose()
                End With
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub PopulatePayeeDetails()
        Me.tbPayee.Text = _caseFee.DisplayPayeePartyDisplayName
        Me.tbPayeeCheck.Text = _caseFee.CheckPayeePartyDisplayName
    End Sub

    Private Sub frmSelectPaymentPlanPayee_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        _paymentPlan = Nothing
        _caseFee = Nothing
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnPayeeSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayeeSearch.Click
        Call SearchParty(0)
    End Sub

    Private Sub btnPayeeCheckSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SearchParty(1)
    End Sub

    Private Sub cboPayee_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayee.SelectedValueChanged
        If Not _loading Then
            ' SelectedValue is the candidate pair's Key, the party ID.
            _caseFee.DisplayPayeePartyID = CInt(cboPayee.SelectedValue)
            Me.tbPayee.Text = _caseFee.DisplayPayeePartyDisplayName
            Me.tbPayeeCheck.Text = _caseFee.CheckPayeePartyDisplayName
        End If
    End Sub

    Private Sub btnClearPayee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearPayee.Click
        ' Zero clears the displayed payee; both names are then read back from the fee.
        _caseFee.DisplayPayeePartyID = 0
        Me.tbPayee.Text = _caseFee.DisplayPayeePartyDisplayName
        Me.tbPayeeCheck.Text = _caseFee.CheckPayeePartyDisplayName
    End Sub

    Private Sub btnClearPayeeCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _caseFee.CheckPayeePartyID = 0
        Me.tbPayeeCheck.Text = _caseFee.CheckPayeePartyDisplayName
    End Sub

End Class
