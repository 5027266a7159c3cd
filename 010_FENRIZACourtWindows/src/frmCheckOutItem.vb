''' <summary>
''' Asks where a storage item is going when checked out, who takes it and an optional comment.
''' The places are the active storage locations that hold items rather than containers; the
''' parties are those who may check out the item's type, starting at the given party.
''' </summary>
Public Class frmCheckOutItem

    Public Sub New(ByVal item As cStorageItem, ByVal partyID As Integer)
        InitializeComponent()

        Me.Text = String.Format("Check Out - {0}", item.Description)
        Dim locations As New List(Of cComboItem)
        For Each loc As cStorageLocation In (From x In CourtGlobal.Globals.StorageLocations Where x.Active AndAlso Not x.AcceptsContainers Order By x.Description)
            locations.Add(New cComboItem(loc.Description, loc.StorageLocationID))
        Next
        cboLocation.DisplayMember = "Display"
        cboLocation.DataSource = locations
        cboLocation.SelectedIndex = -1

        Dim parties As New List(Of cComboItem)
        For Each row As DataRow In CourtGlobal.Globals.PartyDropDownDataset(item.StorageItemTypeID).Rows
            parties.Add(New cComboItem(CStrFromObj(row.Item("DisplayName")), CIntFromObj(row.Item("PartyID"))))
        Next
        If partyID > 0 AndAlso Not parties.Any(Function(x) CInt(x.Value) = partyID) Then
            Dim party As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            party.Load(partyID)
            parties.Insert(0, New cComboItem(party.DisplayName, partyID))
        End If
        cboParty.DisplayMember = "Display"
        cboParty.ValueMember = "Value"
        cboParty.DataSource = parties
        cboParty.SelectedValue = partyID
    End Sub

    ''' <summary>The chosen location's description, as check-outs record it.</summary>
    Public ReadOnly Property StorageLocation As String
        Get
            Return cboLocation.Text
        End Get
    End Property

    Public ReadOnly Property SelectedPartyID As Integer
        Get
            Return CIntFromObj(cboParty.SelectedValue)
        End Get
    End Property

    Public ReadOnly Property Comment As String
        Get
            Return txtComment.Text.Trim
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If cboLocation.SelectedIndex < 0 Then
            MessageBox.Show("Please select a location.", "Location Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf cboParty.SelectedIndex < 0 Then
            MessageBox.Show("Please select who is checking out the item.", "Person Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
