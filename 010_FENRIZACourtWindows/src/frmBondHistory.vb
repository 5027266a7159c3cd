''' <summary>
''' Shows the history of one case bond in a dialog. The constructor stores the bond and then calls
''' SetupDisplay, which reads the ucBondHistory property; that creates the history control from the
''' bond, docks it into pnlBase and brings it to the front. OK closes the dialog with DialogResult
''' OK, and closing the form clears the history control.
''' </summary>
Public Class frmBondHistory

#Region " Private Members "
    Private _ucBondHistory As ucBondHistory = Nothing
    Private _CaseBond As FENRIZA.Court.Business.cCaseBond
#End Region

#Region " Public Properties "
    Public Sub New(pcb As FENRIZA.Court.Business.cCaseBond)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.CaseBond = pcb
        SetupDisplay()
    End Sub

    Public Property CaseBond() As FENRIZA.Court.Business.cCaseBond
        Get
            Return _CaseBond
        End Get
        Set(value As FENRIZA.Court.Business.cCaseBond)
            _CaseBond = value
        End Set
    End Property

    ''' <summary>
    ''' Built on first read from the current CaseBond; assigning a different bond later does not
    ''' rebuild it.
    ''' </summary>
    Public ReadOnly Property ucBondHistory() As ucBondHistory
        Get
            If _ucBondHistory Is Nothing Then
                _ucBondHistory = New ucBondHistory(Me.CaseBond)
                _ucBondHistory.Dock = DockStyle.Fill
                pnlBase.Controls.Add(_ucBondHistory)
            End If

            Return _ucBondHistory
        End Get
    End Property
#End Region

#Region " Private Methods "
    Private Sub SetupDisplay()
        Me.ucBondHistory.BringToFront()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmBondHistory_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _ucBondHistory.ClearControl()
    End Sub

#End Region

End Class
