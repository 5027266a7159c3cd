' Shows a case bond's action history in the flex grid fg, one row per history entry. The
' constructor stores the bond and calls SetupDisplay, which rebuilds BondHistories from the bond's
' actions taken. It then adds one grid row per entry, stores the entry in the row's UserData, and
' has RefreshRow fill the cells from it. ClearControl drops the bond, the row links and the
' history list.
Imports Infragistics.Win.UltraWinGrid

Public Class ucBondHistory

#Region " Enums "

    ''' <summary>
    ''' Column indexes into fg that RefreshRow writes to.
    ''' </summary>
    Private Enum eCol
        Action = 0
        ActionDate = 1
        ClerkLogin = 2
    End Enum

#End Region

#Region " Constructors and Class Overrides "

    Public Sub New(ByVal pcb As Business.cCaseBond)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.CaseBond = pcb
        SetupDisplay()
    End Sub

#End Region

#Region " Public Properties "

    Public Property CaseBond() As Business.cCaseBond

#End Region

#Region " Private Properties "

    Private Property BondHistories() As Business.cCaseBondHistories

#End Region

#Region " Private Methods "

    Private Sub SetupDisplay()
        ' Nothing is built once the grid is disposed or being disposed.
        If BugOff() Then Exit Sub
        ClearFG()
        LoadBondHistories()
        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        For Each h As Business.cCaseBondHistory In Me.BondHistories
            r = Me.fg.Rows.Add
            r.UserData = h
            RefreshRow(r.Index)
        Next
    End Sub

    Private Sub LoadBondHistories()
        ' The previous list is disposed before a fresh one replaces it.
        If Me.BondHistories IsNot Nothing Then
            Me.BondHistories.Dispose()
            Me.BondHistories = Nothing
        End If
        Me.BondHistories = New Business.cCaseBondHistories
        If Me.CaseBond IsNot Nothing Then
            Dim bh As Business.cCaseBondHistory = Nothing
            For Each bat As Business.cCaseBondActionTaken In Me.CaseBond.CaseBondActionTakens
                bh = New Business.cCaseBondHistory(bat, False)
                Me.BondHistories.Add(bh)
                ' An action with an undo date adds a second entry, built with True. For example,
                ' two actions with one undone give three entries and three rows.
                If bat.UndoDate <> DateTime.MinValue Then
                    bh = New Business.cCaseBondHistory(bat, True)
                    Me.BondHistories.Add(bh)
                End If
            Next
        End If
    End Sub

    Private Sub ClearHistories()
        If Me.BondHistories IsNot Nothing Then Me.BondHistories.Dispose()
    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = Me.fg.Rows(index)
        If r Is Nothing Then Exit Sub
        Dim bh As Business.cCaseBondHistory = TryCast(r.UserData, Business.cCaseBondHistory)
        If bh Is Nothing Then Exit Sub
        r.Item(eCol.Action) = bh.BondAction
        ' An unset date shows as an empty cell rather than DateTime.MinValue.
        If bh.ActionDate <> DateTime.MinValue Then
            r.Item(eCol.ActionDate) = bh.ActionDate
        Else
            r.Item(eCol.ActionDate) = String.Empty
        End If
        r.Item(eCol.ClerkLogin) = bh.ClerkLogin
        r = Nothing
        bh = Nothing
    End Sub

    Private Function BugOff() As Boolean
        Return Me.fg.IsDisposed _
            OrElse Me.fg.Disposing
    End Function

    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Rows below Rows.Fixed are header rows. With Fixed 1 and Count 4, only indexes 1 to 3
        ' pass.
        Return BugOff() _
            OrElse index < Me.fg.Rows.Fixed _
            OrElse index > Me.fg.Rows.Count - 1
    End Function

    Private Sub ClearFG()
        For i As Integer = 0 To Me.fg.Rows.Count - 1
            Me.fg.Rows.Item(i).UserData = Nothing
        Next
    End Sub

#End Region

#Region " Public Methods "

    Public Sub ClearControl()
        Me.CaseBond = Nothing
        ClearFG()
        ClearHistories()
    End Sub

#End Region

End Class
