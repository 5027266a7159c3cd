Public Class ucPopLookups

    ''' <summary>
    ''' Holds no controls; InitializeComponent only sets its name and 671 by 482 size.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
