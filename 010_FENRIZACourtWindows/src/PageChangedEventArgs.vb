''' <summary>
''' Event data that carries a page number and a total page count. Both are set by the constructor
''' and stay writable through public properties. Values are stored as given, with no range checks,
''' so a page number above MaxPages is possible.
''' </summary>
Public Class PageChangedEventArgs
    Inherits EventArgs

    Private _PageNumber As Integer
    Property PageNumber() As Integer
        Get
            Return _PageNumber
        End Get
        Set(ByVal value As Integer)
            _PageNumber = value
        End Set
    End Property

    Private _MaxPages As Integer
    Property MaxPages() As Integer
        Get
            Return _MaxPages
        End Get
        Set(ByVal value As Integer)
            _MaxPages = value
        End Set
    End Property

    Public Sub New(ByVal pageNumber As Integer, ByVal maxPages As Integer)
        Me.PageNumber = pageNumber
        Me.MaxPages = maxPages
    End Sub
End Class
