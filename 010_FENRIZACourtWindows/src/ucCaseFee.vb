' A user control that edits one case fee, passed in at construction. It shows the base fine amount
' box only for a fee of type Base, and raises CaseFeeChanged when the fee selection changes, when
' the amount box loses focus, or when the fee is deleted.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.FENRIZAClassFramework

Public Class ucCaseFee
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Public Sub New(ByRef pcCaseFee As cCaseFee)
        MyBase.new(pcCaseFee)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _CaseFee = pcCaseFee
    End Sub

    Private WithEvents _CaseFee As cCaseFee = Nothing
    ''' <summary>
    ''' Get returns _ClassObject rather than _CaseFee, so Set assigns both to keep them the same
    ''' object.
    ''' </summary>
    Public Property CaseFee() As cCaseFee
        Get
            Return _ClassObject
        End Get
        Set(ByVal value As cCaseFee)
            _CaseFee = value
            _ClassObject = value
        End Set
    End Property

    Public Delegate Sub CaseFeeChangedEventHandler()
    Public Event CaseFeeChanged As CaseFeeChangedEventHandler


    Private Sub ucCaseFee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadControl()
        ' AndAlso skips reading FeeType when no fee is set, hiding the box instead.
        Me.txtBaseFineAmount.Visible = (Not CaseFee.Fee Is Nothing AndAlso CaseFee.Fee.FeeType = eFeeType.Base)
    End Sub


    Private Sub btnDeleteCaseFee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCaseFee.Click
        CaseFee.Delete(True)
        ' The control leaves its parent before CaseFeeChanged is raised and is disposed only
        ' afterwards.
        Me.Parent.Controls.Remove(Me)
        RaiseEvent CaseFeeChanged()
        Me.Dispose()
    End Sub

    Private Sub cboFeeTypeID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFeeID.SelectedIndexChanged
        ' Repeats the load-time visibility rule for the newly selected fee.
        Me.txtBaseFineAmount.Visible = (Not CaseFee.Fee Is Nothing AndAlso CaseFee.Fee.FeeType = eFeeType.Base)
        RaiseEvent CaseFeeChanged()
    End Sub

    Private Sub txtBaseFineAmount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBaseFineAmount.Leave
        RaiseEvent CaseFeeChanged()
    End Sub
End Class
