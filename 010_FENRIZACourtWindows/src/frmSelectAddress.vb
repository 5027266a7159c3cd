''' <summary>
''' Shows a party's addresses in the grid fg, newest first, and returns the chosen address's ID.
''' Setting Party refills the grid, so the constructor fills it before the form is shown. Each row
''' keeps its address ID in UserData, and SelectedAddress reads it from the current row. The OK
''' button and a double-click on the grid accept the dialog, and Cancel rejects it.
''' </summary>
Public Class frmSelectAddress

    Private _party As Business.cParty = Nothing
    ''' <summary>
    ''' Grid column indices, with fixed (0) as the first column and data starting at index 1.
    ''' </summary>
    Private Enum ecol
        fixed = 0
        type
        address1
        address2
        city
        state
        zip
        modified
    End Enum


    Public Sub New(ByVal p As Business.cParty)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Party = p
    End Sub


    Public Property Party() As Business.cParty
        Get
            Party = _party
        End Get
        Set(ByVal Value As Business.cParty)
            _party = Value
            SetupDisplay()

        End Set
    End Property

    Private Sub SetupDisplay()

        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub

        ClearFg()
        Dim addrs As Business.cPartyAddresses = Party.PartyAddresses

        ' The sort date is ModifyDate, or CreateDate when ModifyDate equals the default Date. For
        ' example, an address modified yesterday sorts above one created today that was never
        ' modified.
        Dim addrsSortedDesc As List(Of Business.cPartyAddress) = (From a As Business.cPartyAddress In addrs Order By (If(a.ModifyDate = Nothing, a.CreateDate, a.ModifyDate)) Descending).ToList

        For Each a As Business.cPartyAddress In addrsSortedDesc
            With fg.Rows.Add()
                .Item(ecol.type) = a.AddressType
                .Item(ecol.address1) = a.Address1
                .Item(ecol.address2) = a.Address2
                .Item(ecol.city) = a.City
                .Item(ecol.state) = a.State
                .Item(ecol.zip) = a.Zip
                ' Shows the same date that was used for sorting, so the order on screen matches
                ' this column.
                .Item(ecol.modified) = (If(a.ModifyDate = Nothing, a.CreateDate, a.ModifyDate)).ToShortDateString
                ' SelectedAddress relies on the ID stored here.
                .UserData = a.ID
            End With
        Next
    End Sub

    Private Sub ClearFg()
        If fg Is Nothing OrElse _
            fg.IsDisposed OrElse _
            fg.Disposing Then Exit Sub
        Dim i As Integer = 0
        For i = 0 To fg.Rows.Count - 1
            fg.Rows(i).UserData = Nothing
        Next
        ' Cutting the row count to the fixed rows deletes every data row but keeps the header
        ' rows.
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Retuns the address ID or 0 to indicate no selection
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectedAddress() As Integer
        ' A current row that is a header row or beyond the last row counts as no selection and
        ' returns 0.
        If fg.Row >= fg.Rows.Fixed AndAlso fg.Row < fg.Rows.Count Then
            Return FENRIZALib.Conversion.CIntFromObj(fg.Rows(fg.Row).UserData)
        Else
            Return 0
        End If
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmSelectAddress_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _party = Nothing
    End Sub

    Private Sub fg_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseDoubleClick
        ' A double-click accepts the current row in the same way as the OK button.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
