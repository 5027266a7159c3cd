''' <summary>
''' Holds four text fields that describe where an error happened: county, product, database and
''' version. It has no behaviour of its own. Each field starts as an empty string instead of
''' Nothing, so callers can concatenate or compare the values without a null check, unless someone
''' assigns Nothing.
''' </summary>
Public Class cErrorInfo
    Public Sub New()

    End Sub

    Private _County As String = String.Empty
    Property County() As String
        Get
            Return _County
        End Get
        Set(ByVal Value As String)
            _County = Value
        End Set
    End Property

    Private _Product As String = String.Empty
    Property Product() As String
        Get
            Return _Product
        End Get
        Set(ByVal Value As String)
            _Product = Value
        End Set
    End Property

    Private _Database As String = String.Empty
    Property Database() As String
        Get
            Return _Database
        End Get
        Set(ByVal Value As String)
            _Database = Value
        End Set
    End Property


    Private _Version As String = String.Empty
    Property Version() As String
        Get
            Return _Version
        End Get
        Set(ByVal Value As String)
            _Version = Value
        End Set
    End Property

End Class
