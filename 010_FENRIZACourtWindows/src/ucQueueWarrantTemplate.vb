' Control that shows one queued judge warrant, handing its base-item form to the base class and
' keeping the warrant itself to reach its case process action.
Imports FENRIZA.Court.Business

Public Class ucQueueWarrantTemplate

    Private _item As cQueueJudgeWarrant

    Public Sub New(ByVal pcQueueJudgeWarrant As cQueueJudgeWarrant)

        MyBase.New(pcQueueJudgeWarrant.ToBaseItem)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'add any initialization after the InitializeComponent() call.
        _item = pcQueueJudgeWarrant

    End Sub

    Public Property QueueJudgeWarrant() As cQueueJudgeWarrant
        Get
            Return CType(MyBase.ClassObject, cQueueJudgeWarrant)
        End Get

        Set(ByVal value As cQueueJudgeWarrant)
            ' Saves the outgoing warrant's action before the swap, then updates _item and the base
            ' ClassObject together.
            _item.CaseProcessAction.Save()
            _item = value
            MyBase.ClassObject = value.ToBaseItem
        End Set
    End Property

    Public ReadOnly Property CaseProcessAction() As cCaseProcessAction
        Get
            Return _item.CaseProcessAction
        End Get
    End Property

End Class
