' A collapsible queue entry for a cQueueJudgeWarrant that shows the case number, style, reason and
' type in its header and expands and highlights when clicked. The public constructor first runs
' the private one, which builds the controls and starts the item closed, and then fills the labels
' from the item. Open raises ItemOpened before changing state and ItemOpened_Complete afterwards,
' and Close shrinks the item back to its header.
Imports FENRIZA.Court.Business
Imports CourtGlobal
Imports CourtConstants

Public Class ucQueueItem

    Private _opened As Boolean = False
    Private _item As cQueueJudgeWarrant

    Private Sub New()
        InitializeComponent()

        ' Close sets the collapsed size and colour, so every item starts closed.
        Close()
    End Sub

    Public Sub New(item As cQueueJudgeWarrant)
        Me.New
        _item = item
        ' This runs after _item is assigned because it reads it; setting QueueJudgeWarrant later
        ' does not refresh the labels.
        Call SetupDisplay()
    End Sub

    Public Event ItemOpened(sender As ucQueueItem, e As EventArgs)
    Public Event ItemOpened_Complete(sender As Object, e As EventArgs)

    Public Property QueueJudgeWarrant() As cQueueJudgeWarrant
        Get
            Return _item
        End Get
        Set(ByVal value As cQueueJudgeWarrant)
            _item = value
        End Set
    End Property

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return _opened
        End Get
    End Property

    Private Sub SetupDisplay()
        lblCaseNumber.Text = String.Format("Case# {0}", _item.CaseFile.CaseNumber)
        lblCaseStyle.Text = _item.CaseFile.CaseStyle
        ' The reason code is looked up in the "ProcessActionReason" lookup group and its
        ' Description is shown.
        lblReason.Text = Globals.Lookups.GetByCodeLookupGroup(_item.CaseProcessAction.ProcessActionReasonCode, "ProcessActionReason").Description
        lblType.Text = _item.CaseProcessAction.ProcessActionTypeDescription
    End Sub

    Public Sub Open()
        ' Listeners receive this while _opened is still False.
        RaiseEvent ItemOpened(Me, EventArgs.Empty)
        _opened = True

        Me.BackColor = Colors.ContrastBlue

        OpenDocument()

        RaiseEvent ItemOpened_Complete(Me, EventArgs.Empty)
    End Sub

    Public Sub Close()
        _opened = False
        ' Shrinking to the header panel's size hides everything below it.
        Me.Size = pnlHeader.Size
        Me.BackColor = Drawing.Color.AliceBlue
    End Sub

    Private Sub OpenDocument()
    End Sub

    Private Sub ShowDetail(sender As Object, e As EventArgs) Handles pnlHeader.Click, picIcon.Click, lblType.Click, lblReason.Click, lblCaseStyle.Click, lblCaseNumber.Click
        ' Clicking an item that is already open does nothing; only a Close call collapses it.
        If Not _opened Then
            Open()
        End If
    End Sub

    Private Sub ucQueueItem_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, pnlHeader.MouseEnter, picIcon.MouseEnter, lblType.MouseEnter, lblReason.MouseEnter, lblCaseStyle.MouseEnter, lblCaseNumber.MouseEnter
        Me.Cursor = Cursors.Hand
        Me.BackColor = Colors.ContrastBlue
    End Sub

    Private Sub ucQueueItem_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave, pnlHeader.MouseLeave, picIcon.MouseLeave, lblType.MouseLeave, lblReason.MouseLeave, lblCaseStyle.MouseLeave, lblCaseNumber.MouseLeave
        Me.Cursor = Cursors.Default
        ' An open item keeps the same highlight colour that Open set.
        If Not _opened Then
            Me.BackColor = Drawing.Color.AliceBlue
        End If
    End Sub
End Class
