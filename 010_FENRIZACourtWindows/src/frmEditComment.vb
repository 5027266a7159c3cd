''' <summary>
''' Edits a receipt's comment: the transaction's own, or the comment kept before a transaction
''' exists. Comment holds the text entered; the caller stores it on OK.
''' </summary>
Public Class frmEditComment

    Public Sub New(ByVal pTransaction As cTransaction)
        Me.New(pTransaction.Comment)
        Me.Text = String.Format("Comment for Transaction {0}", pTransaction.ID)
    End Sub

    Public Sub New(ByVal pComment As String)
        InitializeComponent()
        txtComment.Text = If(pComment, String.Empty)
    End Sub

    Public ReadOnly Property Comment As String
        Get
            Return txtComment.Text.Trim
        End Get
    End Property

End Class
