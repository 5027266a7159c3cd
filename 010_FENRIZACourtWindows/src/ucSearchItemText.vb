''' <summary>
''' A user control that shows one text search parameter. A label holds the question and a text box
''' holds the answer, and both are read and written directly through the SearchItemInterface
''' properties. The field name and DbType are kept only in private fields and have no on-screen
''' control.
''' </summary>
Public Class ucSearchItemText
    Implements SearchItemInterface

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' These setters write to controls, so they must run after InitializeComponent has created
        ' them.
        ParamQuestion = String.Empty
        ParamValue = String.Empty
    End Sub

    Public Property ParamQuestion As String Implements SearchItemInterface.ParamQuestion
        Get
            Return lblQuestion.Text
        End Get
        Set(value As String)
            lblQuestion.Text = value
        End Set
    End Property

    Public Property ParamValue As String Implements SearchItemInterface.ParamValue
        Get
            ' Returns the box contents as typed, so an untouched box gives an empty string.
            Return txtParameter.Text
        End Get
        Set(value As String)
            txtParameter.Text = value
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


    ''' <summary>
    ''' Holds the enum's zero value until a caller assigns a type.
    ''' </summary>
    Private _ParamFieldType As DbType
    Public Property ParamFieldType As DbType Implements SearchItemInterface.ParamFieldType
        Get
            Return _ParamFieldType
        End Get
        Set(value As DbType)
            _ParamFieldType = value
        End Set
    End Property

    Private Sub ucSearchItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
