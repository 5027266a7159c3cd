' Hosts a ucCaseFeeInterest control for one case fee in a dialog. The control is created lazily
' when the form loads. The form passes the control's DisbursementsChanged event on to its own
' subscribers. OK is disabled between the control's StartAction and EndAction events.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows.ucCaseFeeInterest

Public Class frmManageInterest
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' The fee is held here until the control is created on first access.
    ''' </summary>
    Private _casefee As cCaseFee = Nothing
    Public Event DisbursementsChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New(ByVal pcasefee As cCaseFee)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _casefee = pcasefee

    End Sub

#Region "Properties"

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach as soon as the getter assigns the control.
    ''' </summary>
    Private WithEvents _ucinterestcontrol As ucCaseFeeInterest = Nothing
    Public ReadOnly Property InterestControl() As ucCaseFeeInterest
        Get
            If _ucinterestcontrol Is Nothing Then
                _ucinterestcontrol = New ucCaseFeeInterest(_casefee)
                _ucinterestcontrol.Dock = DockStyle.Fill
                pnlBase.Controls.Add(_ucinterestcontrol)
                _ucinterestcontrol.BringToFront()
            End If
            Return _ucinterestcontrol
        End Get
    End Property

#End Region

    Private Sub frmManageInterest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reading the property here is what creates the control and adds it to pnlBase.
        InterestControl.BringToFront()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Setting DialogResult closes a modal dialog; nothing is saved here.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' The event is re-raised with the control's original sender, then the form is shown and raised
    ''' again.
    ''' </summary>
    Private Sub _ucinterestcontrol_DisbursementsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ucinterestcontrol.DisbursementsChanged
        RaiseEvent DisbursementsChanged(sender, e)
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub _ucinterestcontrol_EndAction(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ucinterestcontrol.EndAction
        btnOK.Enabled = True
    End Sub

    Private Sub _ucinterestcontrol_StartAction(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ucinterestcontrol.StartAction
        ' OK stays disabled until EndAction, so the dialog cannot be confirmed while an action is
        ' running.
        btnOK.Enabled = False
    End Sub

    Private Sub pnlBase_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBase.Paint

    End Sub

End Class
