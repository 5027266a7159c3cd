' Shows the columns of a database table as a checklist grid and returns the ticked column names
' joined by a delimiter. A table name from the constructor or the TableName property drives
' GetFields, which refills the grid. The Load handler then ticks any names found in the current
' value. Column 1 of the grid holds the check state and column 2 holds the field name. When the
' user clicks OK, GetFieldString builds FieldString, and the dialog result is OK only if something
' was ticked.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmSelectFields
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Comma-separated field names to pre-tick on load. It is always split on a comma, whatever
    ''' Delimiter is set to.
    ''' </summary>
    Private CurrentValue As String = String.Empty
    Private _TableName As String = String.Empty
    ''' <summary>
    ''' In Row mode, editing one row clears the ticks on all other rows. ListBox mode keeps multiple
    ''' ticks and shows the select-all checkbox.
    ''' </summary>
    Private _SelectionMode As C1.Win.C1FlexGrid.SelectionModeEnum = C1.Win.C1FlexGrid.SelectionModeEnum.Row
    Private _ShowSearch As Boolean = False
    ''' <summary>
    ''' Used only when joining the output in GetFieldString, never when reading CurrentValue.
    ''' </summary>
    Private _Delimiter As String = ","
    Private _FieldString As String = String.Empty
    ''' <summary>
    ''' True while Load binds the table combo and sets its value, so cboTables_SelectedIndexChanged
    ''' does not reassign TableName and reload the grid mid-load.
    ''' </summary>
    Private mbLoading As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only stores the values. The grid is filled and pre-ticked later, in the Load handler.
    ''' </summary>
    Public Sub New(ByVal pTableName As String, ByVal pCurrentFieldValue As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _TableName = pTableName
        CurrentValue = pCurrentFieldValue
    End Sub

    Public Property SelectionMode() As C1.Win.C1FlexGrid.SelectionModeEnum
        Get
            Return _SelectionMode
        End Get
        Set(ByVal Value As C1.Win.C1FlexGrid.SelectionModeEnum)
            _SelectionMode = Value
            fgFields.SelectionMode = Value
            If SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox Then
                chkSelectAll.Visible = True
            Else
                chkSelectAll.Visible = False
            End If
        End Set
    End Property

    Public Property ShowSearch() As Boolean
        Get
            Return _ShowSearch
        End Get
        Set(ByVal Value As Boolean)
            _ShowSearch = Value
            pnlSearch.Visible = Value
        End Set
    End Property

    Public Property Delimiter() As String
        Get
            Return _Delimiter
        End Get
        Set(ByVal Value As String)
            _Delimiter = Value
        End Set
    End Property

    Public Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal Value As String)
            ' The fields are reloaded only for a different name, and this happens before the name
            ' is stored. Reloading wipes any ticks the user has made.
            If _TableName <> Value Then
                GetFields(Value)
            End If
            _TableName = Value
            Me.Text = "Select Fields From " & _TableName
        End Set
    End Property

    Public ReadOnly Property FieldString() As String
        Get
            Return _FieldString
        End Get
    End Property

    Private Sub frmSelectFields_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lRow As C1.Win.C1FlexGrid.Row
        Dim lsList As String()
        Dim lsVal As String
        Dim loTable As DataTable

        mbLoading = True
        SetGridColors(fgFields, "")
        pnlSearch.Visible = ShowSearch
        If SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox Then
            chkSelectAll.Visible = True
        Else
            chkSelectAll.Visible = False
        End If
        If ShowSearch = True Then
            ' The table list is bound only when the search panel is shown.
            loTable = cAdmin.GetTables
            With cboTables
                .ValueMember = "TABLE_NAME"
                .DisplayMember = "TABLE_NAME"
                .DataSource = loTable
            End With
        End If
        If TableName.Length > 0 Then
            cboTables.SelectedValue = TableName
            GetFields(TableName)
            Me.Text = "Select Fields From " & TableName
            If CurrentValue.Length > 0 Then
                ' For each name, the first grid row whose name matches case-insensitively is
                ' ticked. For example, "id,Name" ticks rows "ID" and "NAME". Names with no
                ' matching row are ignored.
                lsList = CurrentValue.Split(",".ToCharArray)
                For Each lsVal In lsList
                    For Each lRow In fgFields.Rows
                        If String.Compare(lRow.Item(2).ToString, lsVal, True) = 0 Then
                            lRow.Item(1) = True
                            Exit For
                        End If
                    Next
                Next
                Array.Clear(lsList, 0, lsList.Length)
                Array.Resize(lsList, 0)
                lsList = Nothing
            End If
        End If
        mbLoading = False
    End Sub

    Private Sub cboTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTables.SelectedIndexChanged
        If mbLoading = False Then
            ' Choosing a table goes through the property setter, which refetches the fields and
            ' updates the caption.
            TableName = cboTables.SelectedValue.ToString
        End If
    End Sub

    Private Sub GetFields(ByVal pTableName As String)
        Dim lRow As C1.Win.C1FlexGrid.Row
        Dim loRow As DataRow

        ' Keeps only the fixed header row, so reloading replaces the previous field rows instead
        ' of appending to them.
        fgFields.Rows.Count = 1
        Using loTable As DataTable = cAdmin.GetFieldsForTable(pTableName)
            With fgFields
                .SuspendLayout()
                For Each loRow In loTable.Rows
                    lRow = .Rows.Add
                    lRow.Item(1) = False
                    lRow.Item(2) = loRow.Item("name").ToString
                Next
                'All of the paper tables do not have EmailSentFromDocketTab column,
                'we will be adding only because its important.
                If pTableName.ToLower = "tblcase" Then
                    ' The table name is lowercased first, so any casing of the name adds this row
                    ' after the fetched columns.
                    lRow = .Rows.Add
                    lRow.Item(1) = False
                    lRow.Item(2) = "EmailSentFromDocketTab"
                End If
                .ResumeLayout()
            End With
        End Using
    End Sub

    Private Sub GetFieldString()
        Dim oB As New System.Text.StringBuilder
        Dim lRow As C1.Win.C1FlexGrid.Row
        For Each lRow In fgFields.Rows
            ' Rows are read in grid order, so the output follows grid order and not the order of
            ' ticking. For example, ticked rows A and C with delimiter ";" give "A;C".
            If CBoolFromObj(lRow.Item(1)) = True Then
                ' The delimiter is written only between items, so the result never starts or ends
                ' with one.
                If oB.Length <> 0 Then
                    oB.Append(Delimiter)
                End If
                oB.Append(lRow.Item(2).ToString)
            End If
        Next
        _FieldString = oB.ToString
    End Sub

    Private Sub fgFields_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFields.AfterEdit
        If SelectionMode <> C1.Win.C1FlexGrid.SelectionModeEnum.ListBox Then
            Dim lRow As C1.Win.C1FlexGrid.Row
            For Each lRow In fgFields.Rows
                ' Skips the edited row and the fixed header rows, leaving only the edited row's
                ' tick in place.
                If lRow.Index <> e.Row AndAlso lRow.Index >= fgFields.Rows.Fixed Then
                    lRow.Item(1) = False
                End If
            Next
        End If
    End Sub

    Private Sub fgFields_BeforeEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFields.BeforeEdit
        ' Only the check column can be edited. Field names stay read-only.
        If e.Col <> 1 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Dim lRow As C1.Win.C1FlexGrid.Row
        For Each lRow In fgFields.Rows
            ' Header rows are skipped so their captions are not overwritten with True or False.
            If lRow.Index < fgFields.Rows.Fixed Then
                Continue For
            End If
            If chkSelectAll.Checked Then
                lRow.Item(1) = True
            Else
                lRow.Item(1) = False
            End If
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clears any earlier result so a caller reading FieldString after Cancel gets an empty
        ' string.
        _FieldString = String.Empty
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        GetFieldString()
        ' An empty selection is reported as Cancel, so OK always comes with at least one field
        ' name.
        If FieldString.Length > 0 Then
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
        End If
    End Sub
End Class
