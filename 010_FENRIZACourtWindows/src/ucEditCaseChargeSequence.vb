''' <summary>
''' Lets the user reorder a case's charges in a grid bound to a cCaseCharges collection. The move
''' routines never reorder the collection directly: they swap TempChargeCount values between
''' neighbouring rows, then RepopulateGrid sorts the collection by that property and rebinds the
''' grid, so the new order shows. The buttons and the Ctrl+Up and Ctrl+Down keys all call the same
''' move routines.
''' </summary>
Public Class ucEditCaseChargeSequence
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    Public Sub New(ByVal pcCaseCharges As Business.cCaseCharges)
        MyBase.New(pcCaseCharges)
        InitializeComponent()
    End Sub
    Public Property CaseCharges() As Business.cCaseCharges
        Get
            Return CType(_ClassObject, Business.cCaseCharges)
        End Get
        Set(ByVal value As Business.cCaseCharges)
            ClassObject = value
        End Set
    End Property
    Public ReadOnly Property CaseFile() As Business.cCase
        Get
            Return CaseCharges.ParentCase
        End Get
    End Property

    Private Sub ucEditCaseChargeSequence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CourtGlobal.SetGridColors(fgChargePosition, "")
        ' TempChargeCount is the sort key, so it is reset before the first sort and bind.
        CaseCharges.ResetTempChargeCount()
        RepopulateGrid()
    End Sub

    Public Sub RepopulateGrid()
        fgChargePosition.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        ' Sorting before binding makes the grid's row order follow TempChargeCount, so swapped
        ' counts show up as moved rows.
        CaseCharges.Sort("TempChargeCount")
        fgChargePosition.DataSource = Me.CaseCharges
    End Sub
    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        MoveSelectedUP()
    End Sub
    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        MoveSelectedDown()
    End Sub
    Public Sub MoveSelectedUP()
        ' Runs only when the top of the selection is below row 1, so there is a row above to swap
        ' with.
        If fgChargePosition.Selection.r1 > 1 Then
            '-- Go through selection
            For rowCount As Integer = fgChargePosition.Selection.r2 To fgChargePosition.Selection.r1 Step -1
                '-- Get charge at current row
                Dim currentCharge As Business.cCaseCharge = CType(fgChargePosition.Rows(rowCount).DataSource, Business.cCaseCharge)
                '-- Get index for next up row
                Dim nextRowCount As Integer = rowCount - 1
                If nextRowCount >= 1 Then
                    '-- Reverse temp charge counts of current and next charge
                    Dim nextCharge As Business.cCaseCharge = CType(fgChargePosition.Rows(nextRowCount).DataSource, Business.cCaseCharge)
                    ' Walking bottom-up and swapping each row with the one above carries the whole
                    ' block up one place. For example, with rows 2 and 3 selected and counts A1,
                    ' B2, C3, the counts become A3, B1, C2, which sorts to B, C, A.
                    Dim tmpCount As Integer = nextCharge.TempChargeCount
                    nextCharge.TempChargeCount = currentCharge.TempChargeCount
                    currentCharge.TempChargeCount = tmpCount
                End If
            Next
            '-- Repopulate grid now with new sort
            RepopulateGrid()
            '-- Select new rows
            fgChargePosition.Select(fgChargePosition.Selection.r1 - 1, 0, fgChargePosition.Selection.r2 - 1, fgChargePosition.Cols.Count - 1)
        End If
    End Sub
    Public Sub MoveSelectedDown()
        ' Runs only when the selection's last row is not the grid's last row.
        If fgChargePosition.Selection.r2 < fgChargePosition.Rows.Count - 1 Then
            ' Walking top-down carries the block down one place. For example, with rows 1 and 2
            ' selected and counts A1, B2, C3, the counts become C1, A2, B3, which sorts to C, A,
            ' B.
            For rowCount As Integer = fgChargePosition.Selection.r1 To fgChargePosition.Selection.r2
                Dim currentCharge As Business.cCaseCharge = CType(fgChargePosition.Rows(rowCount).DataSource, Business.cCaseCharge)
                Dim nextRowCount As Integer = rowCount + 1
                If nextRowCount <= fgChargePosition.Rows.Count Then
                    Dim nextCharge As Business.cCaseCharge = CType(fgChargePosition.Rows(nextRowCount).DataSource, Business.cCaseCharge)
                    Dim tmpCount As Integer = nextCharge.TempChargeCount
                    nextCharge.TempChargeCount = currentCharge.TempChargeCount
                    currentCharge.TempChargeCount = tmpCount
                End If
            Next
            '-- Repopulate grid now with new sort
            RepopulateGrid()
            '-- Select new rows
            fgChargePosition.Select(fgChargePosition.Selection.r1 + 1, 0, fgChargePosition.Selection.r2 + 1, fgChargePosition.Cols.Count - 1)
        End If
    End Sub

#Region " KEY DOWN CODE "

    ''' <summary>
    ''' Takes key presses from the parent, from this control and from the grid. Setting Handled
    ''' stops any further processing of the key.
    ''' </summary>
    Private Sub fgChargePosition_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.ParentKeyDown, Me.KeyDown, fgChargePosition.KeyDown
        Select Case e.KeyData
            ' Keys.Up (38) already contains the MButton bit (4), so this case matches Ctrl+Up.
            Case Keys.Up Or Keys.Control Or Keys.MButton
                MoveSelectedUP()
                e.Handled = True
            Case Keys.Down Or Keys.Control
                MoveSelectedDown()
                e.Handled = True
        End Select
    End Sub
#End Region

End Class
