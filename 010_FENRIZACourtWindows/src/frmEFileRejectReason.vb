' Lets the user pick a rejection reason from a lookup group and returns the chosen text to the
' caller. The constructor loads the group's lookups, binds the active ones to the combo box, and
' may lock the free-text box depending on a user right. Choosing an entry copies its Description
' into the text box, and OK hands that text back through RejectionReason with DialogResult OK.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class frmEFileRejectReason

    Private _lookupGroup As String = Nothing
    Private _lookups As FENRIZA.Court.Business.cLookups = Nothing

    Public RejectionReason As String

    Public Sub New(ByVal lookupGroup As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _lookupGroup = lookupGroup
        ' LoadLookups must run first because LoadcboLookups reads _lookups; if the group is blank
        ' or unknown, _lookups stays Nothing and the combo is left unbound.
        LoadLookups()
        LoadcboLookups()
        CheckEditableRejectReasonRight()
    End Sub

    Private Sub LoadLookups()
        If Not String.IsNullOrWhiteSpace(_lookupGroup) AndAlso Globals.Lookups.LookupGroupExists(_lookupGroup) Then
            _lookups = Globals.Lookups.GetLookups(_lookupGroup, , )
        End If
    End Sub

    Private Sub LoadcboLookups()
        If _lookups IsNot Nothing AndAlso _lookups.Count > 0 Then
            ' Keys are LookupIDs and the shown text is each lookup's Code; inactive entries are
            ' dropped, and the key-0 placeholder inserted at index 0 stands for no selection.
            Dim items = (From x As cLookup In _lookups
                  Where x.Active = True
                  Order By x.DisplayOrder
                  Select New KeyValuePair(Of Integer, String)(x.LookupID, x.Code)).ToList()
            items.Insert(0, New KeyValuePair(Of Integer, String)(0, "Please select a rejection reason"))
            With Me.cboLookups
                .ValueMember = "Key"
                .DisplayMember = "Value"
                .DataSource = items
            End With
        End If
    End Sub

    Private Sub CheckEditableRejectReasonRight()
        ' Without this right the box can still be filled by choosing from the combo, but not typed
        ' in.
        If Globals.LoggedInParty.Rights.OnlyCanAccess("EditEFileRejectReason") = False Then
            txtRejectionReason.Enabled = False
        End If
    End Sub

    Private Sub cboLookups_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboLookups.SelectedValueChanged
        Dim rejectionCode As String = Nothing
        Dim selectedValue As Integer = CInt(cboLookups.SelectedValue)

        ' The placeholder's key of 0 skips the lookup, so picking it clears the text box to
        ' Nothing.
        If selectedValue > 0 Then
            Dim lookup As cLookup = _lookups.GetByID(selectedValue)
            If lookup IsNot Nothing Then
                rejectionCode = lookup.Description
            End If
        End If

        txtRejectionReason.Text = rejectionCode
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If String.IsNullOrWhiteSpace(txtRejectionReason.Text) Then
            ' Answering No leaves DialogResult unchanged here, so the user stays on the form to
            ' choose a reason.
            If MessageBox.Show("Do you want to leave this window without selecting a rejection reason?", "No rejection reason selected!", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        Else
            RejectionReason = txtRejectionReason.Text
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
