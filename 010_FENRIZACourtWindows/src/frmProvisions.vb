' Shows the codes and descriptions of one lookup type as grid rows with a check column and lets
' the user pick which codes are selected. The constructor fills the grid from the lookup table and
' checks rows whose code is already in the passed-in list. Space and mouse clicks toggle the check
' in column 0. OK rebuilds the selection from the checked rows, up to the maximum. The caller then
' reads it through SelectedItems.
Imports FENRIZA.DradaNo

Public Class frmProvisions
    Inherits FENRIZAForm

    Private _type As String = "SentenceProvision"
    Private _max As Integer = 5
    ''' <summary>
    ''' Holds the same list object the caller passed in, so changes here also show in the caller's
    ''' list.
    ''' </summary>
    Private _selected As New List(Of String)
    Private _activeOnly As Boolean


    ''' <summary>
    ''' InitializeComponent must run before LoadProvisions, because loading writes into the grid it
    ''' creates.
    ''' </summary>
    Sub New(ByVal provisionType As String, ByVal maxItems As Integer, ByVal selectedItems As List(Of String), Optional activeOnly As Boolean = False)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _type = provisionType
        _selected = selectedItems
        _max = maxItems
        _activeOnly = activeOnly
        LoadProvisions()
    End Sub

    Public ReadOnly Property SelectedItems() As List(Of String)
        Get
            Return _selected
        End Get
    End Property

    ''' <summary>
    ''' Loads the selected items into the list of selected items.  Unselects and removes unchecked items.
    ''' Returns the number of selected items.
    ''' </summary>
    Protected Function SelectItems() As Integer
        Dim selcnt As Integer = 0

        ' Clearing also empties the caller's list, since it is the same object, and the grid's
        ' check marks become the only source of the selection.
        _selected.Clear()
        For Each fgr As C1.Win.C1FlexGrid.Row In fg.Rows
            Try
                ' Rows below Fixed are header rows and carry no code.
                If fgr.Index >= fg.Rows.Fixed Then
                    Dim selected As Boolean
                    Try
                        ' A check cell that does not hold a Boolean skips the row without logging.
                        selected = DirectCast(fgr(0), Boolean)
                    Catch ex As Exception
                        Continue For
                    End Try
                    If (selected) Then
                        ' This guard means a code checked on two rows is added only once.
                        If _selected.IndexOf(fgr(1).ToString()) < 0 Then
                            _selected.Add(fgr(1).ToString())
                            selcnt += 1
                        End If
                    Else
                        If _selected.IndexOf(fgr(1).ToString()) >= 0 Then
                            _selected.Remove(fgr(1).ToString())
                            selcnt -= 1
                        End If
                    End If
                    ' With _max 5, the scan stops right after the fifth distinct code is added, so
                    ' checked rows further down are left out.
                    If _selected.Count = _max Then
                        Exit For
                    End If
                End If
            Catch ex As Exception
                CourtGlobal.LogMessage("Error During Selection of Provisions on fg row " & fgr.Index & ": " & ex.Message, ex, TraceEventType.Warning, False)
            End Try
        Next
        Return selcnt
    End Function

    Private Sub LoadProvisions()
        ' Cutting the grid to one row removes any data rows before the table is reloaded.
        fg.Rows.Count = 1
        Dim prvRow As C1.Win.C1FlexGrid.Row = Nothing
        Dim dt As DataTable = CourtGlobal.Globals.Lookups.GetCodeDescriptionTable(_type)
        For Each dr As DataRow In dt.Rows
            ' A row is shown when the filter is off, or the table has no fourth column, or column
            ' 3 is true. An already selected code is also shown even when inactive, so an existing
            ' choice can still be seen and unchecked.
            If Not _activeOnly OrElse dr.ItemArray.Length <= 3 OrElse Convert.ToBoolean(dr(3)) OrElse _selected.IndexOf(dr(0).ToString) > -1 Then
                prvRow = fg.Rows.Add
                prvRow(1) = dr(0)
                prvRow(2) = dr(1)
                prvRow.UserData = dr(0).ToString() & " - " & dr(1).ToString()
                If _selected.IndexOf(dr(0).ToString) > -1 Then
                    prvRow(0) = True
                Else
                    prvRow(0) = False
                End If
            End If
        Next
        prvRow = Nothing
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' SelectItems writes its result straight into _selected. Its returned count is not used
        ' here.
        Me.SelectItems()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub fg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Space Then
            e.Handled = True
            Try
                Dim fgr As C1.Win.C1FlexGrid.Row = fg.Rows(fg.RowSel)
                fgr(0) = Not CBool(fgr(0))
                ' After toggling, the cursor moves down one row, so pressing Space repeatedly
                ' checks a run of rows.
                SendKeys.Send("{down}")
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub fg_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseClick
        'Exit if the click was in the header row
        Dim hdrR As New System.Drawing.Rectangle(0, 0, fg.Width, fg.Rows.MinSize)
        ' A click toggles the check only when it is below the header band and lands on a data row.
        If Not hdrR.Contains(e.X, e.Y) AndAlso fg.HitTest(e.X, e.Y).Row >= fg.Rows.Fixed Then
            Try
                Dim fgr As C1.Win.C1FlexGrid.Row = fg.Rows(fg.RowSel)
                fgr(0) = Not CBool(fgr(0))
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        Dim c As Integer = e.Col
        Select Case c
            ' Only column 0 can be edited, because the code and description columns cancel any
            ' edit.
            Case 1, 2
                e.Cancel = True
        End Select
    End Sub
End Class
