Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo

Public Class ucFieldDefault

    Public Sub New()
        ' Starts with no field default bound; assign FieldDefault later to bind one.
        MyBase.New(Nothing)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal pFieldDefault As Court.Business.cFieldDefault)
        MyBase.New(pFieldDefault)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Hides the base property with a typed one; setting it also retitles the group box to name the
    ''' edited field, or shows "Nothing Selected" when cleared.
    ''' </summary>
    Public Shadows Property FieldDefault() As Court.Business.cFieldDefault
        Get
            Return MyBase.ClassObject
        End Get
        Set(ByVal Value As Court.Business.cFieldDefault)
            MyBase.ClassObject = Value
            If Not Value Is Nothing Then
                ugUDF.Text = "Field Default For " & Value.ToString
            Else
                ugUDF.Text = "Field Default (Nothing Selected)"
            End If
        End Set
    End Property

End Class
