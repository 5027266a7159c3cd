' A dialog that lists the case charges the caller passes in and lets the user pick one. Load fills
' the grid with one row per charge, ordered by ChargeCount, and keeps each charge object in its
' row's UserData. OK, or a double-click on a data row, copies that object into CaseCharge and
' returns DialogResult.OK. Cancel returns DialogResult.Cancel and leaves CaseCharge unchanged.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Public Class frmCaseCharges

    Public Sub New(ByRef pcCaseCharges As cCaseCharges)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        _CaseCharges = pcCaseCharges

    End Sub

    Private _CaseCharges As cCaseCharges
    Private _caseCharge As cCaseCharge
    Public Property CaseCharge() As cCaseCharge
        Get
            Return _caseCharge
        End Get
        Set(ByVal value As cCaseCharge)
            _caseCharge = value
        End Set
    End Property

    Public Property CaseCharges() As cCaseCharges
        Get
            Return _CaseCharges
        End Get
        Set(ByVal value As cCaseCharges)
            _CaseCharges = value
        End Set
    End Property


    Private Sub frmCaseCharges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCaseCharges()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SelectCaseCharge()
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.DoubleClick
        ' Row 0 is the header, and Row is below 1 when no data row is selected, so those
        ' double-clicks are ignored.
        If fg.Row < 1 Then Exit Sub
        SelectCaseCharge()
    End Sub

    Private Sub AddCaseCharge(ByRef pcCaseCharge As cCaseCharge)
        Dim r As C1.Win.C1FlexGrid.Row = fg.Rows.Add
        With pcCaseCharge
            r.Item(0) = .ChargeCount
            ' A charge with no current phase statute still gets a row, showing its count with
            ' placeholder text.
            If .CurrentPhaseStatute Is Nothing Then
                r.Item(1) = "N/A"
                r.Item(2) = String.Empty
                r.Item(3) = "No Statute Selected"
            Else
                r.Item(1) = .CurrentPhaseStatute.UserDefinedCode
                r.Item(2) = .CurrentPhaseStatute.StatuteNumber
                r.Item(3) = .CurrentPhaseStatute.StatuteLongDescription
            End If
        End With
        ' The row holds the charge object itself, so SelectCaseCharge can hand it back without a
        ' lookup.
        r.UserData = pcCaseCharge
    End Sub

    Private Sub LoadCaseCharges()
        ' Setting Rows.Count to 1 removes all data rows but keeps the header, so reloading never
        ' duplicates rows.
        fg.Rows.Count = 1
        Me._CaseCharges.Sort("ChargeCount")
        For Each cc As cCaseCharge In Me._CaseCharges
            AddCaseCharge(cc)
        Next
    End Sub

    Private Sub SelectCaseCharge()
        If fg.Row < 1 Then Exit Sub
        Me.CaseCharge = fg.Rows(fg.Row).UserData
        ' Setting DialogResult closes the dialog when it is shown modally.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
