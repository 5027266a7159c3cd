' Runs a SQL query and shows the first result table in an editable grid. The user ticks rows in a
' "Select" column and can optionally choose a party type for each row from a dropdown. The
' constructor stores the query and the party-type list and builds the cell styles. The Load event
' then calls LoadFG, which fetches data through FillData only when Data is empty, binds the table
' and sets each column's style and editability by its name or type. Callers read Selection and
' CasePartyTypeSelectionIsValid, and the control disposes its DataSet when it refills and when it
' is disposed.
Imports FENRIZALib.Conversion

Partial Public Class ucGenericSelection

    ''' <summary>
    ''' Query text that FillData runs; it is assigned only in the constructor.
    ''' </summary>
    Private Property SQL As String = String.Empty
    ''' <summary>
    ''' If a caller sets this before Load, LoadFG binds it instead of running the query.
    ''' </summary>
    Public Property Data As DataSet = Nothing
    ''' <summary>
    ''' Dropdown item list for the "CasePartyType" style; a blank value means that style is never
    ''' created.
    ''' </summary>
    Private Property CasePartyTypes As String = String.Empty
    ''' <summary>
    ''' Set only in LoadFG, when the "Party Type In New Case" column exists and the list is not
    ''' blank; it gates the defaulting step and the validation.
    ''' </summary>
    Private Property CasePartyTypeEnabled As Boolean = False

    Public Sub New(ByVal pSql As String, ByVal targetCasePartyTypes As String, ByVal titleText As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SQL = pSql
        Me.CasePartyTypes = targetCasePartyTypes

        Me.fg.AllowEditing = True

        ' Must run after CasePartyTypes is assigned, because that value decides whether the
        ' dropdown style is added.
        CreateStyles()

        Me.ugbGeneric.Text = titleText

    End Sub

    ''' <summary>
    ''' Writes the edited cell back to the bound DataRowView as a string, in the column with the
    ''' same name as the grid column.
    ''' </summary>
    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit

        If IndexOutOfRange(e.Row) Then Exit Sub

        Dim row As C1.Win.C1FlexGrid.Row = Me.fg.Rows(e.Row)

        If row Is Nothing Then Exit Sub

        Dim rowview As DataRowView = TryCast(row.DataSource, DataRowView)

        If rowview Is Nothing Then Exit Sub

        rowview(Me.fg.Cols(e.Col).Name) = CStrFromObj(row.Item(e.Col))

    End Sub

    Private Function Bugoff() As Boolean
        ' True when the grid is gone or being disposed; loading and the select-all handler stop
        ' early on it.
        Return Me.fg Is Nothing OrElse Me.fg.Disposing OrElse Me.fg.IsDisposed
    End Function
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Data rows run from Rows.Fixed to Count - 1, so with 1 fixed row and Count 5 the valid
        ' indexes are 1 to 4.
        Return Bugoff() OrElse index < Me.fg.Rows.Fixed OrElse index >= Me.fg.Rows.Count
    End Function
    Private Sub ClearFG()

        For Each r As C1.Win.C1FlexGrid.Row In Me.fg.Rows
            r.UserData = Nothing
        Next

        ' Drops every data row and keeps the fixed header rows.
        Me.fg.Rows.Count = Me.fg.Rows.Fixed

    End Sub
    ''' <summary>
    ''' Replaces Data with a fresh DataSet holding one table per result set; if the query throws,
    ''' Data stays as that new empty DataSet.
    ''' </summary>
    Public Sub FillData()

        If Me.Data IsNot Nothing Then
            Me.Data.Dispose()
            Me.Data = Nothing
        End If

        Me.Data = New DataSet

        Using Conn As New SqlClient.SqlConnection(CourtGlobal.Globals.Database.GetConnectionStringFull)
            Conn.Open()
            Using Cmd As New SqlClient.SqlCommand(Me.SQL, Conn)
                Using DataAdapter As New SqlClient.SqlDataAdapter(Cmd)
                    DataAdapter.Fill(Me.Data)
                End Using
            End Using
            Conn.Close()
        End Using

    End Sub
    Private Sub LoadFG()

        If Bugoff() Then Exit Sub

        ClearFG()

        ' Only queries when nothing is loaded yet, so a DataSet supplied in advance or filled
        ' earlier is reused.
        If Me.Data Is Nothing Then
            FillData()
        End If

        ' Only the first table is bound; with no tables the grid stays empty.
        If Me.Data.Tables.Count > 0 Then
            Me.fg.AllowEditing = True
            Me.fg.DataSource = Me.Data.Tables(0)
            Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.SingleColumn

            For Each col As C1.Win.C1FlexGrid.Column In Me.fg.Cols
                If (col.Index > 0) Then
                    col.Width = 200
                Else
                    col.Width = 75
                End If
                ' Case-sensitive match, so "PartyID" is hidden but "PartyId" stays visible.
                If col.Name.EndsWith("ID") Then col.Visible = False

                If col.Name.ToLower = "select" Then
                    col.Style = Me.fg.Styles("Boolean")
                End If

                If col.DataType Is GetType(Date) Then
                    col.Style = Me.fg.Styles("Date")
                End If

                ' Only the party type column and the select column stay editable; every other
                ' column is read-only.
                If col.Name = "Party Type In New Case" Then
                    CasePartyTypeEnabled = Me.CasePartyTypes.Trim.Length > 0
                    col.Style = Me.fg.Styles("CasePartyType")
                    col.AllowEditing = True
                ElseIf col.Name.ToLower = "select" Then
                    col.AllowEditing = True
                Else
                    col.AllowEditing = False
                End If
            Next

            'Default return party type to party type for active case.
            If CasePartyTypeEnabled AndAlso Me.fg.Cols("Party Type In New Case").Index >= 1 Then
                For Each row As C1.Win.C1FlexGrid.Row In Me.fg.Rows
                    If row.Index >= Me.fg.Rows.Fixed Then
                        ' Copies the value from the column immediately to the left, so with the
                        ' party type column at index 5 each row takes its value from column 4.
                        row("Party Type In New Case") = row(Me.fg.Cols.IndexOf("Party Type In New Case") - 1)
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub CreateStyles()

        '-------------------------------------------------------------------
        'Format date column
        Dim xStyle As C1.Win.C1FlexGrid.CellStyle = Me.fg.Styles.Add("Date", "Normal")
        xStyle.DataType = GetType(Date)
        ' "d" shows dates in the short date pattern.
        xStyle.Format = "d"

        '-------------------------------------------------------------------
        'Defines a set of formatting properties for the checkbox 'fixed' columns
        xStyle = Me.fg.Styles.Add("Boolean", "Normal")
        xStyle.DataType = GetType(Boolean)
        xStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        xStyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter

        '-------------------------------------------------------------------
        'Party Types
        If Me.CasePartyTypes.Trim.Length > 0 Then
            xStyle = Me.fg.Styles.Add("CasePartyType", "Normal")
            xStyle.DataType = GetType(String)
            ' Turns every cell with this style into a dropdown of the given items.
            xStyle.ComboList = Me.CasePartyTypes
            xStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
        End If

    End Sub
    ''' <summary>
    ''' Returns the bound rows whose "Select" cell converts to True, or an empty list when there is
    ''' no "Select" column.
    ''' </summary>
    Public Function Selection() As List(Of DataRowView)

        Dim xSelection As List(Of DataRowView) = New List(Of DataRowView)

        If Me.fg.Cols.Contains("Select") Then

            For Each r As C1.Win.C1FlexGrid.Row In Me.fg.Rows
                If CBoolFromObj(r.Item("Select")) Then
                    xSelection.Add(CType(r.DataSource, DataRowView))
                End If
            Next

        End If

        Return xSelection

    End Function
    ''' <summary>
    ''' Returns True when the feature is off or nothing is ticked; otherwise it returns False at the
    ''' first ticked row whose party type is blank after trimming.
    ''' </summary>
    Public Function CasePartyTypeSelectionIsValid() As Boolean
        If Me.CasePartyTypeEnabled = False Then
            Return True
        Else
            'Assume true & try to disprove
            Dim isValid As Boolean = True
            For Each r As DataRowView In Selection()
                If CStrFromObj(r("Party Type In New Case")).Trim.Length = 0 Then
                    isValid = False
                    Exit For
                End If
            Next
            Return isValid
        End If
    End Function

    Private Sub ucGenericSelection_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Me.Data IsNot Nothing Then
            Me.Data.Dispose()
            Me.Data = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Sets the "Select" cell of every data row to the checkbox state and leaves the fixed rows
    ''' untouched.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Dim val As Boolean = chkSelectAll.Checked
        If Bugoff() Then Exit Sub
        If Me.fg.Cols.Contains("Select") Then
            For i As Integer = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
                Me.fg.Rows(i).Item("Select") = val
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loading happens here, so SQL, or Data, must be ready before the control is shown.
    ''' </summary>
    Private Sub ucGenericSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadFG()
    End Sub

End Class
