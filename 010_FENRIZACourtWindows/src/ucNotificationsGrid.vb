' A user control that lists the current user's party notifications in a C1FlexGrid, newest first,
' and reports the selected one through ShowMessage. LoadMessages rebuilds the grid from a freshly
' loaded cParty and stores each notification in its row's UserData. RefreshRow then fills that
' row's icon and text cells from it. Selection changes read the notification back from UserData,
' and pressing Delete removes the last selected one and reloads. The _loading flag keeps
' ShowMessage quiet while rows are added, and the held party is disposed on each reload and when
' the control is disposed.
Imports FENRIZA.Court.Business
Imports CourtGlobal
Imports C1.Win.C1FlexGrid
Imports FENRIZA.SharedRemoting

Public Class ucNotificationsGrid

    Private _current As cPartyNotification
    Private _loading As Boolean
    Private _party As cParty

    Public Sub New()
        InitializeComponent()

        LoadMessages()
    End Sub

    Public Event ShowMessage(sender As cPartyNotification, a As EventArgs)



#Region "Methods"
    Private Sub LoadMessages()

        _loading = True

        ' Row 0 is the fixed header row, so a count of 1 clears every data row.
        fg.Rows.Count = 1

        ' The previous party is disposed before it is replaced, so each reload holds only one.
        If _party IsNot Nothing Then _party.Dispose()
        Dim tmp As New cParty(Globals.Database, Globals)
        _party = tmp
        tmp.Load(Globals.Database.CurrentUser.PartyID)

        tmp.PartyNotifications.Sort("CreateDate DESC")
        Dim r As Row
        For Each pn As cPartyNotification In tmp.PartyNotifications
            r = fg.Rows.Add()
            r.UserData = pn

            ' UserData has to be set before this call, because RefreshRow reads the notification
            ' from the row.
            RefreshRow(r.Index)
        Next

        _loading = False
    End Sub

    Private Sub RefreshRow(i As Integer)
        Dim r = fg.Rows(i)
        Dim pn = CType(r.UserData, cPartyNotification)

        ' A severity outside 0 to 2 leaves column 0 with no image.
        Select Case pn.NotificationSeverity
            Case 0
                fg.SetCellImage(i, 0, My.Resources.notify_general)
            Case 1
                fg.SetCellImage(i, 0, My.Resources.notify_high)
            Case 2
                fg.SetCellImage(i, 0, My.Resources.notify_critical)
        End Select

        Dim sender As String = String.Empty
        ' Each row loads its sender's party separately, so a reload costs one extra load per
        ' notification. The sender is the notification's creator, as in the message pane; its
        ' PartyID is the party it was sent to.
        Using x As New cParty(Globals.Database, Globals)
            x.Load(pn.CreateByUserID)
            sender = x.DisplayName
        End Using

        r.Item("From") = sender
        r.Item("Title") = pn.NotificationTitle
        r.Item("Received") = pn.CreateDate
    End Sub

#End Region

    Private Sub fg_AfterSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterSelChange
        ' Row 0 is the header and carries no notification, and selection changes caused by adding
        ' rows during a load are ignored.
        If e.NewRange.r1 > 0 Then
            If Not _loading Then
                _current = CType(fg.Rows(e.NewRange.r1).UserData, cPartyNotification)
                RaiseEvent ShowMessage(_current, EventArgs.Empty)
            End If

        End If
    End Sub

    Private Sub fg_KeyDown(sender As Object, e As KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Delete AndAlso _current IsNot Nothing Then
            _current.Delete(True)
            ' Clearing the current notification makes a second Delete do nothing until another row
            ' is selected.
            _current = Nothing
            LoadMessages()
        End If
    End Sub

    Private Sub AutoSizeGrid()
        Dim maxWidth As Integer = Me.Width
        Dim rowWidth As Integer
        For i As Integer = 0 To fg.Cols.Count - 1
            rowWidth = rowWidth + fg.Cols(i).Width
        Next
        ' For example, a control 600 wide with columns totalling 400 gives 200, and columns 1 and
        ' 2 each gain 100; a negative remainder shrinks them instead.
        Dim remWidth As Integer = maxWidth - rowWidth

        'Second/Third Column to use remainder
        fg.Cols(1).Width = fg.Cols(1).Width + Convert.ToInt32(remWidth / 2)
        fg.Cols(2).Width = fg.Cols(2).Width + Convert.ToInt32(remWidth / 2)
    End Sub

    Private Sub ucNotificationsGrid_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        AutoSizeGrid()
    End Sub

    Private Sub ucNotificationsGrid_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If _party IsNot Nothing Then _party.Dispose()
    End Sub
End Class
