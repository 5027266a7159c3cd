' Shows the storage-item groups in a grid so the user can pick one, and the caller reads
' SelectedGroupID once the dialog closes. The constructor fetches the groups, empties the grid and
' adds one row per group, storing the item in the row's UserData so RefreshRow can fill the cells
' from it. Each row change records that item's ID. Double-click and OK close with OK only when the
' ID is positive. On closing, the fetched collection is disposed and the row references are
' cleared.
Imports C1.Win.C1FlexGrid

Public Class frmSearchGroup

    Private Enum fgCol
        GroupName
        CreateBy
        CreateDate
    End Enum

    ''' <summary>
    ''' Zero means no group chosen, and the close paths treat any value of zero or less as no
    ''' selection.
    ''' </summary>
    Private _selectedGroupID As Integer = 0
    Private _groups As Business.cStorageItems = Nothing

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetupDisplay()

    End Sub

    Public ReadOnly Property SelectedGroupID() As Integer
        Get
            Return _selectedGroupID
        End Get
    End Property

    Private Sub SetupDisplay()

        _groups = Business.cStorageItem.GetGroups
        ClearFG()
        LoadFG(_groups)

    End Sub

    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        Dim storgeItem As Business.cStorageItem = Nothing

        If BugOff() Then Return
        ' Skips header rows and indexes past the last row, which carry no storage item.
        If IndexOutOfRange(e.NewRange.r1) Then Return
        With fg
            storgeItem = TryCast(CType(.Rows(e.NewRange.r1), RowCol).UserData, Business.cStorageItem)
            If Not storgeItem Is Nothing Then
                _selectedGroupID = storgeItem.StorageItemID
            End If
        End With
        storgeItem = Nothing
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
        If BugOff() Then Return
        If IndexOutOfRange(fg.Row) Then Return
        ' Uses the ID stored by the most recent row change and closes with Cancel when none was
        ' stored.
        If _selectedGroupID > 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Function BugOff() As Boolean

        ' Guards grid access so that events raised while the grid is being torn down do nothing.
        Return fg.IsDisposed OrElse fg.Disposing

    End Function

    Public Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' For example, with one fixed header row and three data rows, Count is 4, so only indexes
        ' 1 to 3 are in range.
        Return BugOff() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1
    End Function


    Private Sub ClearFG()
        If BugOff() Then Return
        ' Drops each row's item reference before the data rows are removed.
        For Each gridRow As Row In fg.Rows
            CType(gridRow, RowCol).UserData = Nothing
        Next
        ' Setting Count to Fixed removes every data row and keeps only the header rows.
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub LoadFG(ByVal groups As Business.cStorageItems)
        Dim gridRow As Row = Nothing

        If BugOff() Then Return
        gridRow = Nothing

        For Each storageItem As Business.cStorageItem In groups
            gridRow = fg.Rows.Add
            gridRow.UserData = storageItem
            ' Filled right after UserData is set, because RefreshRow reads its values from
            ' UserData.
            RefreshRow(gridRow.Index)
        Next
        gridRow = Nothing
    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        If BugOff() Then Return
        If IndexOutOfRange(index) Then Return

        Dim gridRow As Row = fg.Rows(index)
        If gridRow Is Nothing Then Return

        With gridRow
            Dim storageItem As Business.cStorageItem = _
                TryCast(.UserData, Court.Business.cStorageItem)

            If storageItem Is Nothing Then Return

            With storageItem
                gridRow(fgCol.GroupName) = .GroupName

                ' Shows the login of the party user whose ID matches the creator, or "UNKNOWN"
                ' when none matches.
                If Not CourtGlobal.Globals.PartyUsers.GetByPartyID(storageItem.CreateByUserID) _
                    Is Nothing Then
                    gridRow(fgCol.CreateBy) = CourtGlobal.Globals.PartyUsers.GetByPartyID(storageItem.CreateByUserID).UserLogin
                Else
                    gridRow(fgCol.CreateBy) = "UNKNOWN"
                End If
                gridRow(fgCol.CreateDate) = storageItem.CreateDate

            End With
            storageItem = Nothing
        End With
        gridRow = Nothing
    End Sub

    Private Sub frmSearchGroup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not _groups Is Nothing Then
            _groups.Dispose()
        End If
        ClearFG()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Warns the user and leaves DialogResult unset, so the dialog stays open.
        If _selectedGroupID <= 0 Then
            MessageBox.Show("Please select a group!", "No Group Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
