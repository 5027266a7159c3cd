' Lets the user renumber a case's charges by picking them one at a time from the current grid into
' a new-order grid, then saves the new counts. BindData fills fgCharges from the charge
' collection, sorted by count, and each grid row carries its charge object in UserData. RefreshRow
' turns a charge into display columns. btnCopyRow hands the selected row to MoveRow, which appends
' it to fgNewCharges with the next sequence number and removes it from fgCharges. On OK, moved
' charges keep the numbers shown, and the charges left behind are numbered after them.
Imports FENRIZA.Court.Globals
Public Class frmResequenceCharges
    Private _loading As Boolean = False
    Private _Charges As Business.cCaseCharges
    ''' <summary>
    ''' Grid column indexes for the display columns, numbered from 1 to 9.
    ''' </summary>
    Private colCount As Integer = 1
    Private colPhase As Integer = 2
    Private colStatus As Integer = 3
    Private colPlea As Integer = 4
    Private colProsFinalAction As Integer = 5
    Private colStatute As Integer = 6
    Private colDegree As Integer = 7
    Private colLevel As Integer = 8
    Private colDescription As Integer = 9

    Public Sub New(ByRef charges As Business.cCaseCharges)

        ' This call is required by the designer.
        InitializeComponent()
        _loading = True
        ' Add any initialization after the InitializeComponent() call.
        _Charges = charges
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

        Me.BackColor = Color.AliceBlue
        CourtGlobal.SetGridColors(fgCharges, "")
        CourtGlobal.SetGridColors(fgNewCharges, "")
        Me.BindData()
        _loading = False
    End Sub
    ''' <summary>
    ''' Rows.Count = 1 keeps only the header row of each grid, so rebinding starts both grids from
    ''' empty.
    ''' </summary>
    Private Sub BindData()
        _loading = True
        fgCharges.Rows.Count = 1
        _Charges.Sort("ChargeCount")
        For Each charge As Business.cCaseCharge In _Charges
            AddChargeRow(charge)
        Next
        _loading = False
        If _Charges.Count > 0 Then
            ' Selects the first data row so btnCopyRow has a valid RowSel straight after loading.
            fgCharges.Select(1, 1)
        End If
        fgNewCharges.Rows.Count = 1
    End Sub
    Private Sub AddChargeRow(ByRef charge As Business.cCaseCharge)
        Dim gridRow As C1.Win.C1FlexGrid.Row = fgCharges.Rows.Add
        gridRow.UserData = charge
        Me.RefreshRow(gridRow.Index, False)
    End Sub
    Private Sub MoveRow(ByVal tRow As C1.Win.C1FlexGrid.Row)
        Dim col As Integer = 1
        ' Rows.Count still includes the header row, so this gives the next 1-based number. With
        ' only the header it is 1; after two moved rows the count is 3, so the new row gets 3.
        col = CInt(IIf(fgNewCharges.Rows.Count > 1, fgNewCharges.Rows.Count, 1))
        Dim gridRow As C1.Win.C1FlexGrid.Row = fgNewCharges.Rows.Add
        gridRow.Item(1) = col
        gridRow.Item(2) = tRow.Item(2)
        gridRow.Item(3) = tRow.Item(3)
        gridRow.Item(4) = tRow.Item(4)
        gridRow.Item(5) = tRow.Item(5)
        gridRow.Item(6) = tRow.Item(6)
        gridRow.Item(7) = tRow.Item(7)
        gridRow.Item(8) = tRow.Item(8)
        gridRow.Item(9) = tRow.Item(9)
        gridRow.UserData = tRow.UserData
        ' Clears the selected row rather than tRow, so this relies on the caller passing the
        ' selected row, as btnCopyRow does.
        fgCharges.Rows(fgCharges.RowSel).Clear(C1.Win.C1FlexGrid.ClearFlags.All)
        ' To remove the cleared row, the code sorts descending on the count column, drops the last
        ' row, then restores ascending order. This relies on the blank row sorting after every
        ' numbered row.
        fgCharges.Sort(C1.Win.C1FlexGrid.SortFlags.Descending, colCount)
        fgCharges.Rows.Count -= 1
        fgCharges.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, colCount)
    End Sub
    Private Sub RefreshRow(ByVal piRow As Integer, ByVal isNewGrid As Boolean)
        ' Row 0 is the header, so it is never filled from a charge.
        If piRow > 0 Then
            Dim tRow As C1.Win.C1FlexGrid.Row = Nothing
            If isNewGrid = False Then
                tRow = fgCharges.Rows(piRow)
            Else
                tRow = fgNewCharges.Rows(fgNewCharges.Rows.Count)
            End If
            Dim charge As Business.cCaseCharge = Nothing
            If tRow.UserData Is Nothing Then
                ' A row with no charge attached gets a new one from the collection, so later
                ' lookups through UserData always find a charge.
                charge = _Charges.CreateNew
                tRow.UserData = charge
            Else
                charge = CType(tRow.UserData, Business.cCaseCharge)
            End If

            With charge
                tRow.Item(colCount) = .ChargeCount.ToString
                tRow.Item(colPhase) = .ChargePhase
                Dim pfa As Business.cProsecutorFinalAction = _
                    CourtGlobal.Globals.ProsecutorFinalActions.GetByProsecutorCode(.ProsecutorFinalAction)
                If Not pfa Is Nothing Then
                    tRow.Item(colProsFinalAction) = pfa.Description
                Else
                    tRow.Item(colProsFinalAction) = ""
                End If
                pfa = Nothing
                ' The status shown depends on the phase: initial, prosecutor or court status for
                ' "I", "P" or "C", and blank for any other phase.
                Select Case .ChargePhase
                    Case "I"
                        tRow.Item(colStatus) = .InitialChargeStatus
                    Case "P"
                        tRow.Item(colStatus) = .ProsecutorChargeStatus
                    Case "C"
                        tRow.Item(colStatus) = .CourtChargeStatus
                    Case Else
                        tRow.Item(colStatus) = ""
                End Select
                ' A blank or whitespace plea code shows as empty instead of being looked up.
                tRow.Item(colPlea) = IIf(.CourtFinalPlea.Trim.Length = 0, "", CourtGlobal.Globals.Lookups.GetDescriptionForCode(.CourtFinalPlea.ToString, "CourtFinalPlea"))
                If .CurrentPhaseStatute IsNot Nothing Then
                    tRow.Item(colStatute) = .CurrentPhaseStatute.StatuteNumber
                    tRow.Item(colDegree) = .CurrentPhaseStatute.ChargeDegree
                    tRow.Item(colLevel) = .CurrentPhaseStatute.ChargeLevel
                    tRow.Item(colDescription) = .CurrentPhaseStatute.StatuteShortDescription
                Else
                    tRow.Item(colStatute) = ""
                    tRow.Item(colDegree) = ""
                    tRow.Item(colLevel) = ""
                    tRow.Item(colDescription) = ""
                End If
            End With
            charge = Nothing
        End If
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        fgCharges.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, colCount)
        Dim col As Integer = 0

        Dim charge As Business.cCaseCharge = Nothing
        For Each row As C1.Win.C1FlexGrid.Row In fgNewCharges.Rows
            charge = CType(row.UserData, Business.cCaseCharge)
            ' The header row has no charge, so the null check skips it.
            If Not charge Is Nothing Then
                charge.ChargeCount = Convert.ToInt16(row.Item(1))
                charge.Save()
                ' Holds the last number given out. The unmoved charges continue from it, or from 0
                ' if nothing was moved.
                col = charge.ChargeCount
            End If
        Next
        If fgCharges.Rows.Count > 1 Then
            ' The unmoved charges are numbered in their ascending display order. For example, if
            ' two charges were moved as 1 and 2, the three left become 3, 4 and 5. Each is saved
            ' as soon as it is numbered.
            For i As Integer = 1 To fgCharges.Rows.Count - 1
                charge = CType(fgCharges.Rows(i).UserData, Business.cCaseCharge)
                charge.ChargeCount = col + 1
                charge.Save()
                col += 1
            Next
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' Charges are saved only in btnOK_Click, so cancelling saves no counts.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnCopyRow_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyRow.Click
        ' Does nothing when fgCharges holds only its header row.
        If fgCharges.Rows.Count > 1 Then
            MoveRow(fgCharges.Rows(fgCharges.RowSel))
        End If
    End Sub
End Class
