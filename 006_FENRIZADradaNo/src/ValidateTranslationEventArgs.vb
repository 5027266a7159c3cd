''' <summary>
''' Carries a proposed translated value through a validation step: the handler may replace Value,
''' set Cancel to reject it and put a message in ErrorText, while OriginalValue and Text stay as
''' given at construction. The private parameterless constructor makes callers supply all three
''' inputs. Unlike CheckFilterEventArgs, it does not inherit EventArgs.
''' </summary>
Public Class ValidateTranslationEventArgs
    Protected _Cancel As Boolean = False
    Protected _OriginalValue As Object = Nothing
    Protected _Value As Object = Nothing
    Protected _ErrorText As String = String.Empty
    Protected _Text As String = String.Empty
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal Value As Boolean)
            _Cancel = Value
        End Set
    End Property
    Public Property ErrorText() As String
        Get
            Return _ErrorText
        End Get
        Set(ByVal Value As String)
            _ErrorText = Value
        End Set
    End Property
    Public ReadOnly Property OriginalValue() As Object
        Get
            Return _OriginalValue
        End Get
    End Property
    Public ReadOnly Property Text() As String
        Get
            Return _Text
        End Get
    End Property

    Public Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal Value As Object)
            _Value = Value
        End Set
    End Property

    Public Sub New(ByVal pValue As Object, ByVal pOriginalValue As Object, ByVal psDisplayText As String)
        MyBase.New()
        Me.Value = pValue
        _OriginalValue = pOriginalValue
        _Text = psDisplayText
    End Sub
    Private Sub New()
        'DO NOT ALLOW THIS CONSTRUCTOR
    End Sub
End Class
