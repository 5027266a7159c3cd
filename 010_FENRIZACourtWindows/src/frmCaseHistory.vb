' Shows one case's history in a grid and returns the CaseId of a double-clicked row through
' SelectedCase, with DialogResult OK. The constructor only stores the case and colours the grid.
' The data is fetched in the Shown handler, while the form shows a loading title and a wait
' cursor. The header autosize and sort handlers share one flag with the double-click handler.
Imports C1.Win.C1FlexGrid

Public Class frmCaseHistory

    Private _caseId As Integer
    Private _caseObj As Business.cCase
    Private _beforeFlexGridAction As Boolean = False

    Public ReadOnly Property SelectedCase() As Integer
        Get
            Return _caseId
        End Get
    End Property

    Sub New(ByVal pcCase As Business.cCase)

        ' This call is required by the designer.
        InitializeComponent()

        _caseObj = pcCase
        CourtGlobal.SetGridColors(fgHistory, "")

    End Sub

    Private Sub LoadGrid(ByVal pcCase As Business.cCase)

        fgHistory.DataSource = FENRIZA.Court.Business.cCase.GetCaseHistory(pcCase, Globals, False)
        ' The column stays in the data source, so the double-click handler can still read the id
        ' from the hidden cell.
        fgHistory.Cols("CaseId").Visible = False
        Me.Text &= "."
        fgHistory.AutoResize = True

    End Sub

#Region " Form Events "

    Private Sub fgHistory_BeforeAutosizeColumn(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgHistory.BeforeAutosizeColumn
        _beforeFlexGridAction = True
    End Sub

    Private Sub fgHistory_BeforeSort(ByVal sender As Object, ByVal e As SortColEventArgs) Handles fgHistory.BeforeSort
        _beforeFlexGridAction = True
    End Sub
    ''' <summary>
    ''' Autosizing and sorting start from clicks on the header. The flag swallows the double-click
    ''' that follows them on the header, so a header double-click does not pick a row. Each flag
    ''' lasts for one double-click only.
    ''' </summary>
    Private Sub fgHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgHistory.DoubleClick
        If _beforeFlexGridAction Then
            _beforeFlexGridAction = False
            ' The flag is cleared either way, but the click is ignored only when the mouse is over
            ' a fixed header row; a double-click that lands on a data row still selects it.
            If fgHistory.MouseRow < fgHistory.Rows.Fixed Then Exit Sub
        End If

        ' Rejects header rows and any selection past the end, as with an empty history.
        If fgHistory.RowSel < fgHistory.Rows.Fixed OrElse fgHistory.RowSel >= fgHistory.Rows.Count Then Exit Sub

        _caseId = Convert.ToInt32(fgHistory.Rows(fgHistory.RowSel).Item("CaseID"))
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmCaseHistory_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Kept so each title set below is built from the original caption instead of piling up
        ' suffixes.
        Dim sTitle As String = Me.Text
        System.Windows.Forms.Application.UseWaitCursor = True

        Try
        If Not _caseObj Is Nothing Then
            Me.Text = sTitle & " - Loading History..."
            LoadGrid(_caseObj)
            If _caseObj.CaseParties.GetDefendant(1) Is Nothing = False Then
                Me.Text = sTitle & " - " & _caseObj.CaseParties.GetDefendant(1).DisplayName
            Else
                Me.Text = sTitle & " - (No Defendant Listed)"
            End If
        End If
        Finally
            ' Runs even if loading throws, so the wait cursor is always switched off.
            System.Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub

#End Region

End Class
