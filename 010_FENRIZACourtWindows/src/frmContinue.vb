' Presents a list of cases in a grid with a tick column so the user can pick some of them, and
' returns the picked ones when the dialog is accepted. The constructor binds the list to the grid.
' A select-all checkbox and the grid's cell-change handler keep the ticks and the checkbox in
' step, using a shared flag so that neither handler triggers the other. The caller should check
' for an OK result and then call Result.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid

Public Class frmContinue
    Private _case As cCase = Nothing
    ''' <summary>
    ''' Set while either handler writes ticks or the select-all checkbox, so the other handler
    ''' ignores the changes this causes.
    ''' </summary>
    Private _editing As Boolean = False

    Private Sub frmContinue_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New(ByVal pcCase As cCase, ByVal cases As List(Of cCase))

        _case = pcCase
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        CourtGlobal.SetGridColors(GridContinuance, "")
        LoadCases(cases)
    End Sub

    Private Sub LoadCases(ByVal cases As List(Of cCase))
        GridContinuance.DataSource = cases
    End Sub

    Public Function Result() As List(Of cCase)
        Dim retValue As New List(Of cCase)
        Dim visibleColumns As Boolean = GridContinuance.Cols.Count > 0
        For Each r As Row In GridContinuance.Rows
            ' A row counts only if column 0 holds a Boolean True and the row is bound to a cCase.
            If visibleColumns AndAlso TypeOf r(0) Is Boolean AndAlso CBool(r(0)) AndAlso TypeOf r.DataSource Is cCase Then
                retValue.Add(CType(r.DataSource, cCase))
            End If
        Next r
        Return retValue
    End Function

    Public Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CheckBoxSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSelectAll.CheckedChanged
        ' check columns count to see if it is a valid row for selection 
        Dim visibleColumns As Boolean = GridContinuance.Cols.Count > 0
        If Not _editing Then
            _editing = True
            For Each r As Row In GridContinuance.Rows
                ' Row 0 is skipped here, as in the cell-change handler.
                If visibleColumns AndAlso r.Index <> 0 Then
                    r.Item(0) = CheckBoxSelectAll.Checked
                End If
            Next r
        End If
        _editing = False
    End Sub

    Private Sub GridContinuance_CellChanged(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles GridContinuance.CellChanged
        If e.Col = 0 AndAlso Not _editing Then
            For Each r As Row In GridContinuance.Rows
                ' For example, if one of three rows is unticked, select-all turns off and the
                ' other rows keep their ticks, because the flag stops the checkbox handler from
                ' clearing them.
                If r.Index <> 0 AndAlso Not CBool(r.Item(0)) Then
                    _editing = True
                    CheckBoxSelectAll.Checked = False
                    _editing = False
                    Exit Sub
                End If
            Next r
            ' Reached only when every row is ticked.
            CheckBoxSelectAll.Checked = True
        End If

    End Sub
End Class
