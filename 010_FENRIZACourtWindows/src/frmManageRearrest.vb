' Hosts a ucRearrests control that fills pnlBase, built either for a whole case or for a single
' rearrest depending on which constructor ran. Each constructor sets the open mode, which also
' sets the window title, and fills the matching field before SetupDisplay runs, because
' RearrestControl builds the control from those values. OK saves CurrentRearrest when one is set
' and returns DialogResult OK; disposal releases the hosted control.
Imports FENRIZA.Court.Business

Public Class frmManageRearrest

    Private _openMode As eOpenMode = eOpenMode.Case
    Private _currentRearrest As cCaseRearrest = Nothing
    Private _case As cCase = Nothing
    Private _rearrestsControl As ucRearrests = Nothing

    Private Enum eOpenMode
        [Case]
        CaseRearrest
    End Enum

    Public Sub New(ByVal pcase As cCase)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.OpenMode = eOpenMode.Case
        ' Must be assigned before SetupDisplay, since the first read of RearrestControl passes
        ' CaseObject to the new control.
        _case = pcase

        Me.SetupDisplay()
    End Sub

    Public Sub New(ByVal prearrest As cCaseRearrest)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.OpenMode = eOpenMode.CaseRearrest
        ' Set before SetupDisplay for the same reason: RearrestControl passes CurrentRearrest to
        ' the control it creates.
        _currentRearrest = prearrest

        Me.SetupDisplay()
    End Sub

    Private ReadOnly Property CaseObject() As cCase
        Get
            Return _case
        End Get
    End Property

    Public Property CurrentRearrest() As cCaseRearrest
        Get
            Return _currentRearrest
        End Get
        Set(ByVal value As cCaseRearrest)
            _currentRearrest = value
        End Set
    End Property

    Private Property OpenMode() As eOpenMode
        Get
            Return _openMode
        End Get
        Set(ByVal value As eOpenMode)
            _openMode = value
            ' The title follows the mode: plural when showing all rearrests of a case, singular
            ' for one rearrest.
            Select Case _openMode
                Case eOpenMode.Case
                    Me.Text = "Rearrests"
                Case eOpenMode.CaseRearrest
                    Me.Text = "Rearrest"
            End Select
        End Set
    End Property


    Public ReadOnly Property RearrestControl() As ucRearrests
        Get
            ' The control is created on first access only; later reads return the same instance,
            ' so it is added to pnlBase once.
            If _rearrestsControl Is Nothing Then
                Select Case Me.OpenMode
                    Case eOpenMode.Case
                        _rearrestsControl = New ucRearrests(Me.CaseObject)
                    Case eOpenMode.CaseRearrest
                        _rearrestsControl = New ucRearrests(Me.CurrentRearrest)
                End Select
                ' Fills pnlBase completely, so the panel's size decides the control's size.
                _rearrestsControl.Dock = DockStyle.Fill
                Me.pnlBase.Controls.Add(_rearrestsControl)
                _rearrestsControl.BringToFront()
            End If
            Return _rearrestsControl
        End Get
    End Property

    Private Sub SetupDisplay()
        ' The first read here creates the control and adds it to the panel.
        Me.RearrestControl.BringToFront()
    End Sub

    Private Sub frmManageRearrest_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        _case = Nothing
        _currentRearrest = Nothing
        ' The hosted control is disposed explicitly and the reference cleared so the form keeps no
        ' handle to it.
        If _rearrestsControl IsNot Nothing Then
            _rearrestsControl.Dispose()
        End If
        _rearrestsControl = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        'Save the current rearrest
        If Me.CurrentRearrest IsNot Nothing Then
            ' When the form was opened for a case and no caller has assigned CurrentRearrest,
            ' nothing is saved here.
            Me.CurrentRearrest.Save()
        End If

        ' Setting DialogResult closes the form when it was shown with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
