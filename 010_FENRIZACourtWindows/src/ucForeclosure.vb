''' <summary>
''' The Foreclosure tab of a case: the loan and the breach of its foreclosure (the case's first
''' foreclosure record, made when it has none). Each change is stored when its field is left.
''' </summary>
Public Class ucForeclosure
    Inherits DradaNo.FENRIZABaseSingleUC

    Private _case As cCase
    Private _foreclosure As cCaseForeclosure

    Public Sub New(ByVal pCase As cCase)
        MyBase.New(pCase.ToBaseItem)
        InitializeComponent()
        CaseObject = pCase
    End Sub

    Public Property CaseObject As cCase
        Get
            Return _case
        End Get
        Set(value As cCase)
            _case = value
            _foreclosure = Nothing
            If value IsNot Nothing Then
                _foreclosure = If(value.CaseForeclosures.FirstOrDefault(), value.CaseForeclosures.CreateNew())
            End If
            Enabled = _foreclosure IsNot Nothing
            txtAttorneyFileNumber.Text = If(_foreclosure?.AttorneyFileNumber, "")
            txtLoanNumber.Text = If(_foreclosure?.LoanNumber, "")
            txtLoanType.Text = If(_foreclosure?.LoanType, "")
            txtBreachDescription.Text = If(_foreclosure?.BreachDescription, "")
        End Set
    End Property

    Private Sub FieldValidated(sender As Object, e As EventArgs) Handles txtAttorneyFileNumber.Validated, txtLoanNumber.Validated, txtLoanType.Validated, txtBreachDescription.Validated
        If _foreclosure Is Nothing OrElse Me.ReadOnly Then Exit Sub
        _foreclosure.AttorneyFileNumber = txtAttorneyFileNumber.Text.Trim
        _foreclosure.LoanNumber = txtLoanNumber.Text.Trim
        _foreclosure.LoanType = txtLoanType.Text.Trim
        _foreclosure.BreachDescription = txtBreachDescription.Text.Trim
        _foreclosure.CaseID = _case.CaseID
        _foreclosure.Save()
    End Sub

End Class
