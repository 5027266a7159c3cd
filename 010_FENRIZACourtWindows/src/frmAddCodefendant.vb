' Dialog around a codefendant selection control for one parent case. On load it gives the case to
' the control and fills the existing case numbers and names. Closing with OK can mean either a
' plain confirm or a request to add a new codefendant, and AddNewRequested tells the caller which.
' Progress notifications named CodefendantCreation are shown in the caption.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Public Class frmAddCodefendant

    Protected _AddNewRequested As Boolean = False
    Protected _ParentCase As cCase = Nothing
    ''' <summary>
    ''' Because this constructor is private, code outside the class must use the overload that takes
    ''' a parent case.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal pParentCase As cCase)
        _ParentCase = pParentCase
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' This is true only after the control raised AddNewRequested. Both ways out return OK, so
    ''' callers check this flag to tell them apart.
    ''' </summary>
    Public ReadOnly Property AddNewRequested() As Boolean
        Get
            Return _AddNewRequested
        End Get
    End Property

    Public Property ParentCase() As cCase
        Get
            Return _ParentCase
        End Get
        Set(ByVal Value As cCase)
            _ParentCase = Value
        End Set
    End Property

    Public ReadOnly Property CodefendantControl() As ucCodefendantSelection
        Get
            Return TheCodefendants
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Protected Sub HandleCasePercentDone(ByVal sender As Object, ByVal e As PercentDoneNotificationEventArgs)
        ' Notifications with any other name are ignored. Refresh repaints right away, so the
        ' progress text appears while work is still running.
        If e.Name = "CodefendantCreation" Then
            ExtraCaption = e.Message & " " & e.ProgressPercentString
            Me.Refresh()
        End If
    End Sub
    Private Sub TheCodefendants_AddNewRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles TheCodefendants.AddNewRequested
        _AddNewRequested = True
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmAddCodefendant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skipping in the designer keeps the control's data loading from running there.
        If Me.DesignMode Then Exit Sub
        ' The case is handed to the control before the names are populated.
        TheCodefendants.ParentCase = ParentCase
        TheCodefendants.PopulateExistingCaseNumbersAndNames()
    End Sub
End Class
