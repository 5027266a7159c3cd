' Shows a probation case's parent case as read-only fees, charges and compliance records, each in
' a child control that is built once and then reused. Setting ProbationCase saves the previous
' case when a different one replaces it. SetupDisplay then either builds the child controls or
' refreshes them. The parameterless constructor starts with no case, so nothing is shown until
' ProbationCase is assigned.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class ucProbationParentCaseInfo

    Private _case As cCase = Nothing
    Private _fees As ucCaseFeesGrid = Nothing
    Private _charge As ucCharges = Nothing
    Private _comps As ucProbationCompliance = Nothing

    Sub New()
        MyBase.New(Nothing)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Sub New(ByVal probcase As cCase)
        MyBase.New(probcase.CaseRearrests.ToBaseCollection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ProbationCase = probcase
    End Sub

    Public Property ProbationCase() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            If _case IsNot Nothing AndAlso _case IsNot value Then
                _case.Save()
            End If
            _case = value
            SetupDisplay()
        End Set
    End Property

    Private Sub SetupDisplay()
        If ProbationCase IsNot Nothing AndAlso ProbationCase.ParentProbationCase IsNot Nothing Then

            ' The first display builds the fees grid with disbursements hidden, every column
            ' non-editable and its toolbar disabled, while later calls only refresh it.
            If _fees Is Nothing Then
                _fees = New ucCaseFeesGrid(ProbationCase.ParentProbationCase)
                _fees.Dock = DockStyle.Fill
                _fees.ugbFeeDisbursements.Visible = False
                For Each ctrl As C1.Win.C1FlexGrid.Column In _fees.fgFees.Cols
                    ctrl.AllowEditing = False
                Next
                _fees.utmMain.Enabled = False
                pnlFees.Controls.Add(_fees)
            Else
                _fees.RefreshControl(ProbationCase.ParentProbationCase)
            End If
            ' ReadOnly is applied again on every pass, including refreshes.
            _fees.ReadOnly = True
            If _charge Is Nothing Then
                _charge = New ucCharges(ProbationCase.ParentProbationCase)
                _charge.Dock = DockStyle.Fill
                _charge.Panel2.Visible = False
                _charge.sc1.Panel2Collapsed = True
                pnlCharges.Controls.Add(_charge)
            Else
                _charge.RefreshControl(ProbationCase.ParentProbationCase)
            End If
            _charge.ReadOnly = True
            If _comps Is Nothing Then
                ' Compliance takes the probation case's own compliances along with the parent
                ' case, so its refresh passes the probation case and not the parent.
                _comps = New ucProbationCompliance(ProbationCase.CaseCompliances, ProbationCase.ParentProbationCase, ProbationCase)
                _comps.Dock = DockStyle.Fill
                pnlCompliances.Controls.Add(_comps)
            Else
                _comps.RefreshControl(ProbationCase)
            End If
        Else
            ' With no case or no parent, existing children are refreshed with Nothing rather than
            ' removed, and children never built stay unbuilt.
            If _fees IsNot Nothing Then _fees.RefreshControl(Nothing)
            If _charge IsNot Nothing Then _charge.RefreshControl(Nothing)
            If _comps IsNot Nothing Then _comps.RefreshControl(Nothing)
        End If
        ' This runs on every path, so the charges panel stays disabled even before any charges
        ' control exists.
        Me.pnlCharges.Enabled = False ' just show charges, don't allow editing.
    End Sub

End Class
