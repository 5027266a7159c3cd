' Shows one fee's victim line in a case receipt. The constructor keeps the fee thumbnail, builds
' the victim label from its restitution detail, and sets the control to 43 pixels tall with a
' related-case link when the parent restitution has more than one responsible case, or 24 pixels
' otherwise. Clicking that link opens a modal dialog using the stored thumbnail.
Imports Court.PaymentRedistribution.Business
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Constants
Imports FENRIZA.FENRIZALib
Imports FENRIZA.DradaNo

Public Class ucCaseReceiptItemVict
    Inherits FENRIZAUserControl

#Region "Private class variables"

    Private _FeeThumbnail As cFeeThumbnail = Nothing

#End Region


#Region "Constructors"

    Public Sub New(ByVal pFeeThumb As cFeeThumbnail)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _FeeThumbnail = pFeeThumb


        ' The name stays "UNKNOWN" without restitution detail. A priority of 0 or less reads
        ' "Priority not set", while priority 2 gives "Name (Priority 2)".
        Dim lVictimFullName As String = "UNKNOWN"
        If pFeeThumb.RestitutionDetail IsNot Nothing Then
            lVictimFullName = pFeeThumb.RestitutionDetail.VictimDisplayName

            If pFeeThumb.RestitutionDetail.PaymentPriority > 0 Then
                lVictimFullName &= " (Priority " & pFeeThumb.RestitutionDetail.PaymentPriority.ToString() & ")"
            Else
                lVictimFullName &= " (Priority not set)"
            End If

        End If
        lblVictim.Text = String.Format("VICT:  {0}", lVictimFullName)

        If pFeeThumb.RestitutionDetail IsNot Nothing AndAlso pFeeThumb.RestitutionDetail.ParentRestitution.ResponsibleCases.Count > 1 Then
            lblRelatedCase.Visible = True
            ' The extra height leaves room for the related-case link.
            Me.Height = 43
        Else
            Me.Height = 24
        End If


    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' The getter always returns False and the setter discards values.
    ''' </summary>
    Public Overrides Property AllowPersistUI As Boolean
        Get
            Return False
        End Get
        Set(value As Boolean)
        End Set
    End Property

#End Region

#Region "Form event handlers"

    Private Sub lblRelatedCase_Click(sender As System.Object, e As System.EventArgs) Handles lblRelatedCase.Click

        Using lForm As New frmRestitutionResponsibleCases(_FeeThumbnail.RestitutionDetail, _FeeThumbnail.CaseID)
            lForm.ShowDialog()
        End Using

    End Sub

#End Region

End Class
