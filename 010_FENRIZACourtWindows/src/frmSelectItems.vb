' Shows a list of business objects in a checkbox grid so the user can tick some of them, then
' hands back the IDs of the ticked rows. The constructor stores the query field and the objects,
' then SetupDisplay builds a table with a Boolean "Select" column and one text column for each
' name in the comma-separated display field, binds it to the grid and calls LoadFG. LoadFG adds
' one row per object, keeps the object in the row's UserData, and has RefreshRow fill the text
' cells from it. The OK handler collects ticked IDs into SelectedItems, which the caller reads
' after the dialog returns OK.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid

Public Class frmSelectItems
    Private _queryField As cQueryField = Nothing
    Private _objects As List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem) = Nothing
    Private holdcursor As Cursor = Nothing
    Public SelectedItems As List(Of Integer) = New List(Of Integer)
    Public Sub New(ByVal pqf As cQueryField, ByVal plistObjects As List(Of SharedRemoting.FENRIZABaseClassItem))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Both fields must be set before SetupDisplay runs, because it and LoadFG read them.
        _queryField = pqf
        _objects = plistObjects
        ' Add any initialization after the InitializeComponent() call.
        SetupDisplay()
    End Sub
    Private Sub SetupDisplay()
        If Not _queryField Is Nothing Then
            lblFieldQuestion.Text = _queryField.FieldQuestion

            fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
            Dim dt As New DataTable()
            dt.Columns.Add("Select", Type.GetType("System.Boolean"))
            ' For a display field of "Name,Code" the grid gets the columns Select, Name and Code,
            ' so the Boolean stays at column 0, where LoadFG writes it by index.
            Dim dispCol() As String = Split(_queryField.MultiPrintDisplayField, ",")
            For Each str As String In dispCol
                dt.Columns.Add(str, Type.GetType("System.String"))
            Next str


            fg.DataSource = dt

            LoadFG()


        End If
    End Sub
    ''' <summary>
    ''' True once the grid is disposed or being disposed, so every grid routine that checks it stops
    ''' instead of touching the grid.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function
    ''' <summary>
    ''' Only data rows are valid: with one fixed row and five rows in all, indexes 1 to 4 pass.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return (Me.Bugoff OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1)
    End Function
    Private Sub ClearFG()
        If Not Bugoff() Then
            Dim cnt As Integer = fg.Rows.Count - 1
            For r As Integer = 0 To cnt
                fg.Rows(r).UserData = Nothing
            Next r
        End If
    End Sub
    Private Sub LoadFG()
        Dim row As Row
        If Not Bugoff() Then

            ClearFG()

            Dim parentDispCol As cQueryField = Nothing
            ' A row starts ticked only when the parent field's value matches the object's ID,
            ' compared as text while ignoring case, so a value of "42" ticks the object whose ID
            ' is 42.
            If Not _queryField.ParentQueryFields Is Nothing Then
                'get value of parent display column
                parentDispCol = _queryField.ParentQueryFields.GetByQueryFieldID(_queryField.MultiPrintQueryFieldID)
            End If

            'Sort the objects
            row = Nothing
            ' Rows are ordered by each object's value for the first display column.
            For Each listobject As FENRIZA.SharedRemoting.FENRIZABaseClassItem In _objects.OrderBy(Function(x) x.FieldByName(Split(_queryField.MultiPrintDisplayField, ",")(0)))
                row = fg.Rows.Add()
                row(0) = If(parentDispCol IsNot Nothing AndAlso parentDispCol.FieldValue IsNot Nothing, String.Compare(parentDispCol.FieldValue.ToString, listobject.ID.ToString, True) = 0, False)
                ' UserData must be set before RefreshRow, which reads the object back from it.
                row.UserData = listobject
                RefreshRow(row.Index)
            Next listobject
            ' This puts the cursor on the first data row, or on no row when the list is empty.
            If fg.Rows.Count > fg.Rows.Fixed Then
                fg.Row = fg.Rows.Fixed
            Else
                fg.Row = -1
            End If
        End If
    End Sub
    Private Sub RefreshRow(ByVal index As Integer)
        If Not Me.IndexOutOfRange(index) Then
            Dim r As Row = fg.Rows(index)
            'Get the user data - the object itself
            Dim po As FENRIZA.SharedRemoting.IPTGBaseClassItem = TryCast(r.UserData, FENRIZA.SharedRemoting.FENRIZABaseClassItem)
            If Not po Is Nothing Then
                For Each c As Column In fg.Cols
                    ' Cells are matched to fields by column name. A column with no matching field
                    ' shows a message instead, except Select, which keeps its tick value.
                    If po.FieldExists(c.Name) Then
                        r(c.Name) = FENRIZALib.Conversion.StringFromObject(po.FieldByName(c.Name))
                    Else
                        If Not c.Name.ToLower = "select" Then
                            r(c.Name) = String.Format("Could not locate field {0} in table {1}.", c.Name, po.GetTableName)
                        End If
                    End If
                Next c
            End If
        End If
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        For Each r As Row In fg.Rows
            ' Only ticked rows that carry an object add an ID, in grid order.
            If r.Index > 0 AndAlso FENRIZALib.Conversion.CBoolFromObj(r("select")) Then
                'add the item's id to the list of selected items
                If Not r.UserData Is Nothing Then SelectedItems.Add(TryCast(r.UserData, SharedRemoting.IPTGBaseClassItem).ID)
            End If
        Next r

        ' The wait cursor set here is turned off again in the Shown handler.
        Application.UseWaitCursor = True
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Application.UseWaitCursor = True
        Me.DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' After disposal SelectedItems is Nothing, so callers must read it before the form is
    ''' disposed.
    ''' </summary>
    Private Sub frmSelectItems_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Not SelectedItems Is Nothing Then SelectedItems.Clear()
        SelectedItems = Nothing
    End Sub
    Private Sub frmSelectItems_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Application.UseWaitCursor = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
