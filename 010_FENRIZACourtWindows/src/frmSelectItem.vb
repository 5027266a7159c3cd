' A modal picker that lists each item of a collection in a FlexGrid and hands the chosen one back
' through Selection. The constructor stores the collection and sets the caption, Load fills one
' row per item and keeps the item object in that row's UserData, and OK or a double-click reads
' the UserData of the current row.
Imports C1.Win.C1FlexGrid

Public Class frmSelectItem
    Private _loading As Boolean
    Private _collection As SharedRemoting.IPTGBaseClassCollection = Nothing
    Private _selection As SharedRemoting.FENRIZABaseClassItem
    Private _reportName As String = String.Empty
    Private _reportNameIsTitle As Boolean = False

    Public Sub New(ByVal pcFENRIZABaseCollection As SharedRemoting.IPTGBaseClassCollection, _
                                ByVal psReportName As String, Optional reportNameIsTitle As Boolean = False)
        InitializeComponent()
        _collection = pcFENRIZABaseCollection
        _reportName = psReportName
        _reportNameIsTitle = reportNameIsTitle
        If reportNameIsTitle Then
            Me.Text = _reportName
        Else
            ' Substring(3) skips the first three characters of the table name, so the name must
            ' have at least three characters.
            Me.Text = "Select " & _collection.GetTableName.Substring(3) & " to Print " & _reportName
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Row 0 is the header, so any value below 1 means no data row is current.
        If fg.Row < 1 Then
            MessageBox.Show("Please select an item", "Nothing Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' UserData holds the object stored during Load, so the caller gets the item itself rather
        ' than its displayed text.
        _selection = DirectCast(fg.Rows(fg.Row).UserData, SharedRemoting.FENRIZABaseClassItem)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmSelectItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cFENRIZABaseClassItem As SharedRemoting.FENRIZABaseClassItem
        Dim newRow As Row

        ' Keeping only the header row clears any data rows before refilling.
        fg.Rows.Count = 1
        fg.FocusRect = FocusRectEnum.None
        fg.HighLight = HighLightEnum.Always

        fg.Rows(0).Item(0) = "Select " & _collection.GetTableName.Substring(3)

        For Each cFENRIZABaseClassItem In _collection.InnerList
            newRow = fg.Rows.Add
            newRow.UserData = cFENRIZABaseClassItem
            newRow.Item(0) = cFENRIZABaseClassItem.ToString
        Next

        ' With exactly one item and no custom title, the dialog closes itself with OK, so the
        ' caller gets Selection without any user input.
        If _collection.Count = 1 AndAlso _reportNameIsTitle = False Then
            _selection = _collection.InnerList.Item(0)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub chkItems_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkItems.CheckedChanged
        Dim liRow As Integer

        If _loading = True Then
            Exit Sub
        End If

        If chkItems.Checked = True Then
            ' Starts at 1 so the header row keeps its caption, and needs a grid column named
            ' "Select".
            For liRow = 1 To fg.Rows.Count - 1
                fg.Rows(liRow).Item("Select") = True
            Next
        Else
            For liRow = 1 To fg.Rows.Count - 1
                fg.Rows(liRow).Item("Select") = False
            Next
        End If
    End Sub

    Public ReadOnly Property Selection() As SharedRemoting.FENRIZABaseClassItem
        Get
            Return _selection
        End Get
    End Property

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
        ' Runs the same no-selection check as the OK button.
        btnOk_Click(sender, Nothing)
    End Sub
End Class
