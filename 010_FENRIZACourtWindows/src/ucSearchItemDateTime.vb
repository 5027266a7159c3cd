' Search-parameter control that pairs a question label with a date picker and exposes both through
' SearchItemInterface, along with a field name and DbType set by the caller. ParamValue is a
' string view of the picker: an empty string clears it, and any other string goes through
' CDateFromObj. Reading it gives an empty string when the picker holds Nothing, otherwise the
' date's ToString.
Imports FENRIZALib.Conversion
Public Class ucSearchItemDateTime
    Implements SearchItemInterface

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' These calls need the label and picker that InitializeComponent creates, so they come
        ' after it; the control starts with a blank question and a cleared date.
        Me.ParamQuestion = String.Empty
        Me.ParamValue = String.Empty
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property ParamQuestion As String Implements SearchItemInterface.ParamQuestion

        Get
            Return Me.lblQuestion.Text
        End Get
        Set(value As String)
            Me.lblQuestion.Text = value
        End Set
    End Property

    Public Property ParamValue As String Implements SearchItemInterface.ParamValue
        Get
            If Me.dtpParameter.Value Is Nothing Then
                Return String.Empty
            Else
                Return Me.dtpParameter.Value.ToString
            End If
        End Get
        Set(value As String)
            ' An empty string maps to Nothing, so a cleared picker reads back as an empty string
            ' rather than a date.
            If value = "" Then
                Me.dtpParameter.Value = Nothing
            Else
                Me.dtpParameter.Value = CDateFromObj(value)
            End If
        End Set
    End Property

    Private _ParamFieldName As String

    Public Property ParamFieldName As String Implements SearchItemInterface.ParamFieldName
        Get
            Return _ParamFieldName
        End Get
        Set(value As String)
            _ParamFieldName = value
        End Set
    End Property

    Private _ParamFieldType As DbType

    Public Property ParamFieldType As DbType Implements SearchItemInterface.ParamFieldType
        Get
            Return _ParamFieldType
        End Get
        Set(value As DbType)
            _ParamFieldType = value
        End Set
    End Property
End Class
