Public Class ucIndTranslatedTextBox

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler fenrizaTextBox.ValidateTranslation, AddressOf fenrizaTextBox_ValidateTranslation

    End Sub

    ''' <summary>
    ''' Gets the value 
    ''' </summary>
    ''' <remarks>This property is assigned to the value property of the translated text box</remarks>
    Public Overrides Property Text() As String
        Get
            ' Convert.ToString turns a Nothing value into an empty string, so callers never get
            ' Nothing back from Text.
            Return Convert.ToString(fenrizaTextBox.Value)
        End Get
        Set(ByVal value As String)
            fenrizaTextBox.Value = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a reference to the underlying translated text box.
    ''' </summary>
    Public Overrides ReadOnly Property TextBox As FENRIZAIndTranslatedTextBox
        Get
            ' Exposes the inner box so hosts can set lookup and filter settings that this wrapper
            ' does not pass through.
            Return fenrizaTextBox
        End Get
    End Property

    Private Sub fenrizaTextBox_ValidateTranslation(sender As Object, e As DradaNo.ValidateTranslationEventArgs)
        fenrizaTextBox.Value = e.Value
    End Sub
End Class
