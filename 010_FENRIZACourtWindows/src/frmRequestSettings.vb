''' <summary>
''' Edits how often, in seconds, the request screen polls for new requests. The setting is the
''' PollFrequency lookup, whose Code holds the seconds; NewFrequency is the value chosen.
''' </summary>
Public Class frmRequestSettings

    Public Sub New(ByVal pollFrequency As cLookup)
        InitializeComponent()

        Dim seconds As Integer = 0
        If pollFrequency IsNot Nothing Then seconds = CIntFromObj(pollFrequency.Code)
        nudFrequency.Value = Math.Min(Math.Max(seconds, nudFrequency.Minimum), nudFrequency.Maximum)
    End Sub

    Public ReadOnly Property NewFrequency As Integer
        Get
            Return CInt(nudFrequency.Value)
        End Get
    End Property

End Class
