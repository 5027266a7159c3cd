Imports Infragistics.Win.UltraWinTabbedMdi

Partial Public Class frmMyCourt

    Private _myCases As ucMyCases
    Private _myNotifications As ucMyNotifications

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        AddControls()
    End Sub

    Private Sub AddControls()
        _myCases = New ucMyCases
        _myCases.Dock = DockStyle.Fill
        pnlMyCases.Controls.Clear()
        pnlMyCases.Controls.Add(_myCases)

        _myNotifications = New ucMyNotifications
        _myNotifications.Dock = DockStyle.Fill
        pnlNotifications.Controls.Add(_myNotifications)
    End Sub

    Private Sub _Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        ' Assumes this form is an MDI child of frmMain; the tab is looked up from this
        ' form itself.
        Dim oTab As MdiTab =
            CType(MdiParent, frmMain).utMDI.TabFromForm(Me)

        If oTab Is Nothing Then
            Return
        End If

        ' Only an empty image is filled, so an icon set elsewhere is kept and later
        ' activations change nothing.
        If oTab.Settings.TabAppearance.Image Is Nothing Then
            oTab.Settings.TabAppearance.Image = My.Resources.Bank_Head_Office16
        End If

    End Sub

End Class
