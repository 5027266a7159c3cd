' Shows the dosage and sanction editors for a probation case's parent probation charge, with one
' child control docked in each panel. Assigning ProbationCase saves the previously shown case when
' a different one replaces it, then rebuilds the display. The child controls are created once and
' afterwards only pointed at the new case and collections.
Imports FENRIZA.Court.Business 
Public Class ucProbationOfficerMaintenance

    Private _case As cCase = Nothing
 
    Sub New(ByVal pcase As cCase)
        MyBase.New(pcase.CaseRearrests.ToBaseCollection)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ProbationCase = pcase
    End Sub

    Public Property ProbationCase() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            ' The outgoing case is saved only when a different object replaces it, so assigning
            ' the same case or the first case saves nothing.
            If _case IsNot Nothing AndAlso _case IsNot value Then
                _case.Save()
            End If
            _case = value
            SetupDisplay()
        End Set
    End Property

    Private Sub SetupDisplay()

        ' With no case or no parent charge, the panels keep whatever they showed before.
        If ProbationCase IsNot Nothing AndAlso ProbationCase.ParentProbationCaseCharge IsNot Nothing Then

            If pnlDosage.Controls.Count = 0 Then
                Dim ucdosage As New ucProbationDosage(ProbationCase.ParentProbationCaseCharge.CaseChargeProbationDosages, ProbationCase)
                ucdosage.Dock = DockStyle.Fill
                pnlDosage.Controls.Add(ucdosage)
            Else
                ' A non-empty panel is taken to hold the dosage control at index 0, which is
                ' retargeted in place.
                CType(pnlDosage.Controls(0), ucProbationDosage).ProbationCase = ProbationCase
                CType(pnlDosage.Controls(0), ucProbationDosage).Dosages = ProbationCase.ParentProbationCaseCharge.CaseChargeProbationDosages
            End If

            If pnlSanction.Controls.Count = 0 Then
                Dim ucSanction As New ucProbationSanction(ProbationCase.ParentProbationCaseCharge.CaseChargeProbationSanctions, ProbationCase)
                ucSanction.Dock = DockStyle.Fill
                pnlSanction.Controls.Add(ucSanction)
            Else
                CType(pnlSanction.Controls(0), ucProbationSanction).ProbationCase = ProbationCase
                CType(pnlSanction.Controls(0), ucProbationSanction).Sanctions = ProbationCase.ParentProbationCaseCharge.CaseChargeProbationSanctions
            End If
        End If
    End Sub

    Public Overrides Sub RefreshControl(ByVal pcase As FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        ' Items that are not cases are ignored, and the current case stays unchanged.
        If TypeOf pcase Is cCase Then
            ProbationCase = pcase
        End If

    End Sub
 
End Class
