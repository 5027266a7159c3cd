' Read-only grid of a case's file movements, newest first, built once from the case passed to the
' public constructor. SetupDisplay sorts the case's trail records and writes one row per record,
' showing a missing location as UNKNOWN. It then highlights the destination of the latest move as
' the file's current location.
Imports FENRIZA.Court.Business

Public Class frmLocationTrailHistory

   
    Private _case As cCase

    'Row Styles
    Private _currentLocation As C1.Win.C1FlexGrid.CellStyle

    Private Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(pcCase As cCase)
        Me.New()
        _case = pcCase
        SetupDisplay()
    End Sub

    Private Sub SetupDisplay()


        _currentLocation = fg.Styles.Add("Hilite")
        _currentLocation.BackColor = Color.Yellow

        fg.Rows.Count = 1

        ' Sorting by descending date, with the ID as tie-breaker, puts the most recent move at
        ' index 0.
        _case.CaseFileTrails.Sort("CreateDate DESC,CaseFileTrailID DESC")

        For i As Integer = 0 To _case.CaseFileTrails.Count - 1
            Dim caseFileTrail As cCaseFileTrail = _case.CaseFileTrails.Items(i)
            Dim r As C1.Win.C1FlexGrid.Row = fg.Rows.Add
            With r
                .Item(fgkiDate) = caseFileTrail.CreateDate
                If caseFileTrail.FromCaseLocation IsNot Nothing Then .Item(fgkiFromLocation) = caseFileTrail.FromCaseLocation.LocationDescription.Trim.ToUpper Else .Item(fgkiFromLocation) = "UNKNOWN"
                If caseFileTrail.ToLocation IsNot Nothing Then .Item(fgkiToLocation) = caseFileTrail.ToLocation.LocationDescription.Trim.ToUpper Else .Item(fgkiToLocation) = "UNKNOWN"
                .Item(fgkiCaseVolume) = caseFileTrail.Volume
                .Item(fgkiComment) = caseFileTrail.Comment
            End With
            ' Column 2 is fgkiToLocation, so only the first row's To cell turns yellow.
            If i = 0 Then fg.SetCellStyle(r.Index, 2, _currentLocation)
        Next i

    End Sub

    Private Const fgkiDate As Integer = 0
    Private Const fgkiFromLocation As Integer = 1
    Private Const fgkiToLocation As Integer = 2
    Private Const fgkiCaseVolume As Integer = 3
    Private Const fgkiComment As Integer = 4

End Class
