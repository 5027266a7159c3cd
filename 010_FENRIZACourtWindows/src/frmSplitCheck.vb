' Lets the user divide each of a set of checks into splits. Assigning Checks wraps each check in a
' cSplitCheck and fills the upper grid (fg) with one row per check, plus child rows when a check
' has more than one detail. Moving the selection in fg sets the current check, which reloads the
' lower grid (fgSplit) with that check's splits. Selecting a split row hands it to a ucSplitAmount
' editor that is created on first use and docked into pnlSplit. Events from the wrappers refresh
' both grids and the editor, and OK closes the dialog with OK only if every split of every check
' reports valid.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid

Public Class frmSplitCheck

#Region "Declarations"

    Private _checks As List(Of cCheck)
    ''' <summary>
    ''' Starts as an empty list so ClearSplitChecks can run before any checks have been assigned.
    ''' </summary>
    Private _SplitChecks As List(Of cSplitCheck) = New List(Of cSplitCheck)

    ''' <summary>
    ''' Declared WithEvents so _ucSplitInfo_AddSplitInfo is bound; always reach it through
    ''' ucSplitInfo so it gets created.
    ''' </summary>
    Private WithEvents _ucSplitInfo As ucSplitAmount
    Private _currentSplit As cSplitInfo
    Private _currentSplitCheck As cSplitCheck

    ''' <summary>
    ''' Values double as fg column indexes: CheckID 0, Name 1, Total 2, Used 3.
    ''' </summary>
    Private Enum fgCol
        CheckID
        Name
        Total
        Used
    End Enum

#End Region

#Region "Constructors"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Assigning through the property builds the wrappers and loads fg, so it must run after
    ''' InitializeComponent has created the grid.
    ''' </summary>
    Public Sub New(ByVal pchecks As List(Of cCheck))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Checks = pchecks

    End Sub

#End Region

#Region "Properties"

    Public Property Checks() As List(Of cCheck)
        Get
            Return _checks
        End Get
        Set(ByVal value As List(Of cCheck))
            ' The setter rebuilds everything: old wrappers are disposed and fg is reloaded.
            _checks = value
            CreateSplitChecks()
        End Set
    End Property

    Public Property SplitChecks() As List(Of cSplitCheck)
        Get
            Return _SplitChecks
        End Get
        Set(ByVal value As List(Of cSplitCheck))
            _SplitChecks = value
        End Set
    End Property

    Private ReadOnly Property ucSplitInfo() As ucSplitAmount
        Get
            ' The editor is created lazily, filling pnlSplit and brought in front of the panel's
            ' other controls.
            If _ucSplitInfo Is Nothing Then
                _ucSplitInfo = New ucSplitAmount
                _ucSplitInfo.Dock = DockStyle.Fill
                Me.pnlSplit.Controls.Add(_ucSplitInfo)
                _ucSplitInfo.BringToFront()
            End If
            Return _ucSplitInfo
        End Get
    End Property
    Private Property CurrentSplit() As cSplitInfo
        Get
            Return _currentSplit
        End Get
        Set(ByVal value As cSplitInfo)
            ' Nothing is always pushed to the editor, so clearing works even when the current
            ' split is already Nothing; a different split reference is pushed as well.
            If _currentSplit IsNot value OrElse value Is Nothing Then
                _currentSplit = value
                Me.ucSplitInfo.SplitInfo = _currentSplit
            End If
        End Set
    End Property

    Private Property CurrentCheck() As cSplitCheck
        Get
            Return _currentSplitCheck
        End Get
        Set(ByVal value As cSplitCheck)
            ' Assigning the same check again does nothing, so fgSplit is reloaded only when the
            ' selected check really changes.
            If _currentSplitCheck IsNot value Then
                _currentSplitCheck = value
                LoadFG2()
            End If
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Disposes the previous wrappers, creates one new wrapper per check in list order, then
    ''' rebuilds fg.
    ''' </summary>
    Private Sub CreateSplitChecks()

        ClearSplitChecks()

        For Each check As cCheck In Checks
            SplitChecks.Add(New cSplitCheck(check))
        Next

        LoadFG()

    End Sub

    Private Sub ClearSplitChecks()

        For Each splitcheck As cSplitCheck In SplitChecks
            splitcheck.Dispose()
        Next

        SplitChecks.Clear()

    End Sub

#Region "Bugoff"
    Private Function Bugoff() As Boolean
        ' True while fg is missing or being torn down; every fg routine returns early then.
        Return (fg Is Nothing) OrElse fg.Disposing OrElse fg.IsDisposed
    End Function

    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Accepts only non-fixed rows, e.g. with 1 fixed row and 4 rows in total, indexes 1 to 3
        ' pass.
        Return Bugoff() OrElse index < fg.Rows.Fixed OrElse index >= fg.Rows.Count
    End Function
#End Region

    Private Sub ClearFG()

        If Bugoff() Then
            Return
        End If

        ' Unhooks the wrappers' events before dropping the rows, so discarded wrappers no longer
        ' call back into the form.
        For Each r As Row In fg.Rows
            If TypeOf r.UserData Is cSplitCheck Then
                RemoveHandler TryCast(r.UserData, cSplitCheck).ValuesChanged, AddressOf HandleValuesChanged
                RemoveHandler TryCast(r.UserData, cSplitCheck).ShowDetail, AddressOf HandleShowDetail
                RemoveHandler TryCast(r.UserData, cSplitCheck).RefreshSplitInfo, AddressOf HandleRefresh
            End If
            r.UserData = Nothing
        Next

        fg.Rows.Count = fg.Rows.Fixed

    End Sub

    Private Sub LoadFG()

        If Bugoff() Then
            Return
        End If

        ClearFG()

        Dim r As Row = Nothing
        If Checks IsNot Nothing Then
            For Each check As cSplitCheck In SplitChecks
                AddHandler check.ValuesChanged, AddressOf HandleValuesChanged
                AddHandler check.ShowDetail, AddressOf HandleShowDetail
                AddHandler check.RefreshSplitInfo, AddressOf HandleRefresh

                r = Me.fg.Rows.Add
                r.UserData = check
                RefreshRow(r.Index)

                ' A check with more than one detail becomes a node row with one child row per
                ' detail; a single-detail check is edited directly on its own row.
                If check.Details.Count > 1 Then
                    r.IsNode = True

                    Dim cr As CellRange = r.Node.GetCellRange

                    Dim i As Integer = 1
                    For Each d As cSplitCheckDetail In check.Details
                        ' The node's range grows with each child added, so it is re-read to insert
                        ' each detail after the last one, keeping "detail 1", "detail 2" in order.
                        cr = r.Node.GetCellRange
                        ' Values follow fgCol order, with the CheckID cell left blank.
                        fg.AddItem(New Object() {"", "detail " & i.ToString, d.InvoiceAmount, d.UsedAmount}, cr.BottomRow + 1, 0).UserData = d
                        i += 1
                    Next

                End If
            Next
        End If

        ' Resetting to -1 first makes choosing the first data row a real selection change, so
        ' fg_AfterRowColChange sets the current check; with no data rows the check is cleared
        ' directly.
        fg.Row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then fg.Row = fg.Rows.Fixed Else Me.CurrentCheck = Nothing

    End Sub

    Private Sub RefreshRow(ByVal index As Integer)

        If IndexOutOfRange(index) Then
            Return
        End If

        Dim row As Row = fg.Rows(index)
        If row Is Nothing Then
            Return
        End If

        ' Check rows show ID, name and totals; detail rows blank the ID and keep their "detail n"
        ' label while amounts are refreshed.
        If TypeOf row.UserData Is cSplitCheck Then
            With TryCast(row.UserData, cSplitCheck)
                row(fgCol.CheckID) = .Check.ID
                row(fgCol.Name) = .Check.CheckName
                row(fgCol.Total) = .TotalAmountPossible
                row(fgCol.Used) = .TotalUsed
            End With
        ElseIf TypeOf row.UserData Is cSplitCheckDetail Then
            With TryCast(row.UserData, cSplitCheckDetail)
                row(fgCol.CheckID) = ""
                row(fgCol.Name) = row(fgCol.Name)
                row(fgCol.Total) = .InvoiceAmount
                row(fgCol.Used) = .UsedAmount
            End With
        End If

    End Sub
    ''' <summary>
    ''' Finds the sender's row; for a node it refreshes the node's whole range (check row plus
    ''' detail rows), then every split row and the editor.
    ''' </summary>
    Private Sub HandleValuesChanged(ByVal sender As cSplitCheck, ByVal e As EventArgs)
        If Bugoff() Then Return

        For Each r As Row In fg.Rows
            If r.UserData Is sender Then
                If r.Node IsNot Nothing Then
                    With r.Node.GetCellRange
                        For i As Integer = .r1 To .r2
                            RefreshRow(i)
                        Next
                    End With
                Else
                    RefreshRow(r.Index)
                End If
                Exit For
            End If
        Next

        For Each r As Row In fgSplit.Rows
            RefreshRow2(r.Index)
        Next

        ucSplitInfo.RefreshControl()

    End Sub

    ''' <summary>
    ''' index is a position in the current check's Splits, not in the grid; an out-of-range index
    ''' clears the editor.
    ''' </summary>
    Private Sub HandleShowDetail(ByVal index As Integer, ByVal e As EventArgs)
        If CurrentCheck IsNot Nothing Then
            If index >= 0 AndAlso index < CurrentCheck.Splits.Count Then
                CurrentSplit = Me._currentSplitCheck.Splits.ElementAt(index)
            Else
                CurrentSplit = Nothing
            End If
        End If
    End Sub


    Private Sub HandleRefresh(ByVal sender As Object, ByVal e As EventArgs)
        ucSplitInfo.RefreshControl()
    End Sub

    Private Sub _ucSplitInfo_AddSplitInfo(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ucSplitInfo.AddSplitInfo
        If Me.CurrentCheck IsNot Nothing Then
            ' Same sequence as btnAdd_Click: create the split, rebuild fgSplit, select the new
            ' row.
            Dim s As cSplitInfo = CurrentCheck.CreateSplit
            LoadFG2()
            SelectRow(s)
        End If
    End Sub

#Region "FG2"
    Private Function Bugoff2() As Boolean
        ' Guards fgSplit the way Bugoff guards fg.
        Return (fgSplit Is Nothing) OrElse fgSplit.Disposing OrElse fgSplit.IsDisposed
    End Function

    Private Function IndexOutOfRange2(ByVal index As Integer) As Boolean
        Return Bugoff2() OrElse index < fgSplit.Rows.Fixed OrElse index >= fgSplit.Rows.Count
    End Function

    Private Sub ClearFG2()
        If Bugoff2() Then
            Return
        End If

        For Each r As Row In fgSplit.Rows
            r.UserData = Nothing
        Next

        fgSplit.Rows.Count = fgSplit.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Rebuilds fgSplit with one row per split of the current check, in the order of Splits.
    ''' </summary>
    Private Sub LoadFG2()

        If Bugoff() Then
            Return
        End If

        ClearFG2()

        Dim r As Row = Nothing
        If CurrentCheck IsNot Nothing Then
            For Each split As cSplitInfo In CurrentCheck.Splits
                r = fgSplit.Rows.Add()
                r.UserData = split
                RefreshRow2(r.Index)
            Next
        End If

        ' Same -1 reset as in LoadFG, so the first split becomes current through
        ' fgSplit_AfterRowColChange.
        fgSplit.Row = -1
        If fgSplit.Rows.Count > fgSplit.Rows.Fixed Then
            fgSplit.Row = fgSplit.Rows.Fixed
        Else
            CurrentSplit = Nothing
        End If
    End Sub

    Private Sub RefreshRow2(ByVal index As Integer)

        If IndexOutOfRange2(index) Then
            Return
        End If

        Dim row As Row = fgSplit.Rows(index)
        If row Is Nothing Then
            Return
        End If

        Dim split As cSplitInfo = TryCast(row.UserData, cSplitInfo)
        If split IsNot Nothing Then
            With split
                ' Shows a 1-based number: a split with Index 0 appears as 1; column 2 is not
                ' written.
                row(0) = .Index + 1
                row(1) = .CheckName
                row(3) = .SplitAmount
            End With
        End If

    End Sub

#End Region

#End Region

#Region "Event Handlers"

    Private Sub fgSplit_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgSplit.AfterRowColChange
        ' Ignores moves onto fixed rows or past the end.
        If IndexOutOfRange2(e.NewRange.r1) Then
            Return
        End If
        Dim row As Row = fgSplit.Rows(fgSplit.Row)
        If row Is Nothing Then
            Return
        End If

        If TypeOf (row.UserData) Is cSplitInfo Then
            CurrentSplit = TryCast(row.UserData, cSplitInfo)
        End If
    End Sub

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If IndexOutOfRange(e.Row) Then
            Return
        End If

        Dim row As Row = fg.Rows(e.Row)


        ' Only the Used column is processed; since fg_BeforeEdit blocks node rows, a check row
        ' here has one detail and its first detail is edited.
        If e.Col = fgCol.Used Then
            Dim detail As cSplitCheckDetail = Nothing
            If TypeOf row.UserData Is cSplitCheck Then
                detail = TryCast(row.UserData, cSplitCheck).Details.ElementAt(0)
            ElseIf TypeOf row.UserData Is cSplitCheckDetail Then
                detail = TryCast(row.UserData, cSplitCheckDetail)
            End If
            Dim amount As Decimal = FENRIZALib.Conversion.CDecFromObj(row(fgCol.Used))
            ' For example, with an invoice amount of 100, typing 120 shows the message and
            ' restores the stored used amount; typing 80 stores it and refreshes the editor.
            If amount > detail.InvoiceAmount Then
                MessageBox.Show("Amount exceeds the Invoice Amount!", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                row(fgCol.Used) = detail.UsedAmount
            Else
                detail.UsedAmount = amount
                ucSplitInfo.RefreshControl()
            End If
        End If

    End Sub

    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        If IndexOutOfRange(e.NewRange.r2) Then
            Return
        End If

        Dim sc As cSplitCheck = Nothing
        ' Detail rows map to their parent check, so moving between a check's own rows leaves the
        ' current check and fgSplit unchanged.
        If TypeOf Me.fg.Rows(Me.fg.Row).UserData Is cSplitCheck Then
            sc = TryCast(Me.fg.Rows(Me.fg.Row).UserData, cSplitCheck)
        ElseIf TypeOf Me.fg.Rows(Me.fg.Row).UserData Is cSplitCheckDetail Then
            sc = TryCast(Me.fg.Rows(Me.fg.Row).UserData, cSplitCheckDetail).Parent
        End If
        Me.CurrentCheck = sc
    End Sub

    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If IndexOutOfRange(e.Row) Then
            Return
        End If

        ' Only the Used cell of rows that are not nodes can be edited.
        If Me.fg.Rows(e.Row).IsNode OrElse e.Col <> fgCol.Used Then e.Cancel = True
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the form when it is shown as a dialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Stops at the first invalid split; valid stays True when there are no splits at all.
        Dim valid As Boolean = True
        For Each sc As cSplitCheck In SplitChecks
            For Each s As cSplitInfo In sc.Splits
                valid = s.IsValid()
                If Not valid Then
                    Exit For
                End If
            Next
            If Not valid Then
                Exit For
            End If
        Next

        If Not valid Then
            MessageBox.Show("Not all splits are valid", "Cannot Split Checks", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub SelectRow(ByVal s As cSplitInfo)
        If Bugoff() Then Return
        ' Setting Row fires fgSplit_AfterRowColChange, which makes the found split the current
        ' one; if the split is not found the selection stays.
        For Each row As Row In Me.fgSplit.Rows
            If row.UserData Is s Then
                Me.fgSplit.Row = row.Index
                Return
            End If
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If CurrentCheck IsNot Nothing Then
            Dim s As cSplitInfo = CurrentCheck.CreateSplit
            LoadFG2()
            SelectRow(s)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If CurrentCheck IsNot Nothing Then
            ' Deletes the split shown in the editor; the reload then selects the first remaining
            ' split or clears the editor.
            CurrentCheck.DeleteSplit(Me.CurrentSplit)
            LoadFG2()
        End If
    End Sub

#End Region
End Class
