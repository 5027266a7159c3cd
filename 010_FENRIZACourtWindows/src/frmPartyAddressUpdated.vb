' Lists case-party address records that could switch to an updated party address, lets the user
' tick them, and on OK makes the ticked case parties use that address as their default. Load fills
' the grid from GetPartyAddressToUpdate and locks rows whose court type the current user cannot
' access. The check-all box and the grid's AfterEdit handler keep each other in step; the two
' flags stop each handler from reacting to changes the other one is making.
Imports FENRIZA.Court.Business

Public Class frmPartyAddressUpdated
    Private _partyAddress As cPartyAddress = Nothing
    Private _allowedCourtTypes As IEnumerable(Of Integer) = New List(Of Integer)
    Private _addessesToUpdate As IEnumerable(Of PartyAddressUpdateResult) = Nothing
    Private _afterEditCheckChange As Boolean = False
    Private _checkAllChange As Boolean = False

    Public Sub New(ByVal partyAddress As cPartyAddress)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _partyAddress = partyAddress
        ' Fetched once here; Load uses it to lock rows and AfterEdit uses it to decide the
        ' check-all state.
        _allowedCourtTypes = partyAddress.GetListOfCourtTypeIDSThatTheCurrentUserHasAccessTo()
    End Sub

    Private Sub frmPartyAddressUpdated_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _partyAddress Is Nothing Then
            Return
        End If
        If _allowedCourtTypes Is Nothing Then
            Return
        End If
        If PartyAddressGrid.IsDisposed Then
            Return
        End If

        _addessesToUpdate = _partyAddress.GetPartyAddressToUpdate()
        PartyAddressGrid.DataSource = _addessesToUpdate

        Dim courtTypeid As Integer = 0
        For Each row As C1.Win.C1FlexGrid.Row In PartyAddressGrid.Rows
            ' Row 0 is the header row and holds no data item.
            If row.Index <= 0 Then
                Continue For
            End If
            ' Column 3 holds the court type. Empty, non-numeric or non-positive values leave the
            ' row editable; for example court type 7 missing from the allowed list locks the row
            ' and greys it.
            If Integer.TryParse(Convert.ToString(row(3)), courtTypeid) Then
                If courtTypeid > 0 Then
                    If Not _allowedCourtTypes.Contains(courtTypeid) Then
                        row.AllowEditing = False
                        row.StyleNew.ForeColor = Color.Gray
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If _partyAddress IsNot Nothing AndAlso _addessesToUpdate IsNot Nothing Then
            ' Only the CasePartyID of rows whose Checked is True is passed on; the form closes
            ' whether or not anything was sent.
            _partyAddress.MakeCasePartiesUseThisAsTheDefaultAddress(_addessesToUpdate.Where(Function(x) x.Checked).Select(Function(x) x.CasePartyID))
        End If
        Me.Close()
    End Sub

    Private Sub CheckAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckAllCheckBox.CheckedChanged
        If _addessesToUpdate Is Nothing Then
            Return
        End If
        ' When AfterEdit sets the box, this handler still runs; without the guard, unticking one
        ' row would clear the box and then untick every editable row.
        If _afterEditCheckChange Then
            Return
        End If
        ' Marks the bulk change so AfterEdit, if it runs while the loop writes cells, does not
        ' recompute the box.
        _checkAllChange = True
        Dim result = False
        For Each row As C1.Win.C1FlexGrid.Row In PartyAddressGrid.Rows
            If row.Index <= 0 Then
                Continue For
            End If
            ' Locked rows keep their current value.
            If Not row.AllowEditing Then
                Continue For
            End If
            ' Only cells whose text parses as a Boolean are overwritten; the parsed value itself
            ' is not used.
            If Boolean.TryParse(Convert.ToString(row(0)), result) Then
                row(0) = CheckAllCheckBox.Checked
            End If
        Next
        _checkAllChange = False
    End Sub

    Private Sub PartyAddresses_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles PartyAddressGrid.AfterEdit
        ' Only edits to the check column on data rows affect the check-all box.
        If Not e.Col = 0 OrElse Not e.Row > 0 Then
            Return
        End If
        If _addessesToUpdate Is Nothing Then
            Return
        End If
        If _checkAllChange Then
            Return
        End If
        ' Stops CheckAll_CheckedChanged from pushing the new box value back onto every row.
        _afterEditCheckChange = True

        ' Rows locked in Load (positive court type that is not allowed) count as done, so they
        ' never keep the box unchecked.
        CheckAllCheckBox.Checked = _addessesToUpdate.All(Function(x) (x.CourtTypeID > 0 AndAlso Not _allowedCourtTypes.Contains(x.CourtTypeID)) OrElse x.Checked)

        _afterEditCheckChange = False
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelButton.Click
        ' Closes without sending anything to the party address.
        Me.Close()
    End Sub
End Class
