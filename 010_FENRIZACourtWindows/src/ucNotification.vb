' A user control that shows one case notification: the constructor passes the notification's base
' item to the base control, then stores the notification, and a flag shows or hides the subject
' controls together.
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Public Class ucNotification
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Private _fgEmailDocsLoading As Boolean = False
    Public Sub New(ByVal pNotification As cCaseNotification)
        ' This runs before InitializeComponent, so a Nothing notification throws here.
        MyBase.New(pNotification.ToBaseItem)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Notification = pNotification

    End Sub
    Private WithEvents _Notification As cCaseNotification
    Public Property Notification() As cCaseNotification
        Get
            Return Me._Notification
        End Get
        Set(ByVal Value As cCaseNotification)
            Me._Notification = Value
        End Set
    End Property

    Private _showSubject As Boolean = False
    Public Property ShowSubject() As Boolean
        Get
            Return _showSubject
        End Get
        Set(ByVal value As Boolean)
            _showSubject = value
            ' The label and the text box take the same visibility from the flag.
            lblSubject.Visible = _showSubject
            txtSubject.Visible = _showSubject
        End Set
    End Property


End Class
