' Groups the line-item views under one case number for a receipt. The item collection is created
' empty in the constructor and filled by callers.
Imports System.Collections.ObjectModel

Public Class cReceiptCaseView

#Region "Properties"

    Public ReadOnly Property CaseNumber() As String
        Get
            Return _caseNumber
        End Get
    End Property

    Public ReadOnly Property CaseItems() As Collection(Of cCaseItemView)
        Get
            Return _caseItems
        End Get
    End Property

#End Region

#Region "Member Variables"

    Private _caseItems As Collection(Of cCaseItemView)
    Private _caseNumber As String = String.Empty

#End Region

#Region "Public Funtions"

    Public Sub New(ByVal caseNum As String)
        _caseNumber = caseNum
        ' Created here so CaseItems never returns Nothing. The property is read-only, but callers
        ' can still add or remove items.
        _caseItems = New Collection(Of cCaseItemView)
    End Sub

#End Region

End Class
