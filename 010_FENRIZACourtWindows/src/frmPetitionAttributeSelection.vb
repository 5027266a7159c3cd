' Shows the attributes of one case petition in a FlexGrid and saves every change to them right
' away. On load, SetupDisplay builds the grid columns from the field-default metadata for
' tblCasePetitionAttribute. Each column gets its editor, combo list or lookup map, and the grid is
' then bound to the petition's attribute collection. Cell edits, Delete-key clears, adds and
' deletes call Save or Delete on the business objects at once. Adds and deletes rebind the grid so
' it shows the collection's current contents. The constructor must receive the petition and its
' case before load, because the party lookups read the case's parties.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.Text
Imports CourtConstants
Imports FENRIZALib


Public Class frmPetitionAttributeSelection

    Private _petition As cCasePetition
    Private _petitionAttribute As IEnumerable(Of cCasePetitionAttribute)
    Private _petitionAttributes As List(Of cCasePetitionAttribute)
    Private _case As cCase
    Private _casePartyTypes As List(Of cCasePartyType)
    Private _casePartyType As cCasePartyType = Nothing
    Private _caseParties As List(Of cCaseParty)

    Public Property CaseParties() As List(Of cCaseParty)
        Get
            Return _caseParties
        End Get
        Set(value As List(Of cCaseParty))
            _caseParties = value
        End Set
    End Property

    ''' <summary>
    ''' InitializeComponent runs first so the grid exists, and the petition and case are stored for
    ''' SetupDisplay to use when the form loads.
    ''' </summary>
    Public Sub New(ByVal petition As cCasePetition, petCase As cCase)
        InitializeComponent()
        _case = petCase
        _petition = petition
    End Sub

    Private Sub frmPetitionAttributeSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetupDisplay()
    End Sub

    Private Sub SetupDisplay()
        ' Only fields flagged visible are added, in DisplayOrder, so the grid's column order
        ' follows that metadata.
        Dim cols = (From f In Globals.FieldDefaults_GetByTablename("tblCasePetitionAttribute") Where f.FieldVisible Order By f.DisplayOrder)
        For Each field In cols
            Dim newCol = fg.Cols.Add
            ' The CaseID and CasePetitionAttributeID columns are locked even when the metadata
            ' does not mark them read-only.
            newCol.AllowEditing = (Not field.FieldReadOnly) AndAlso (field.FieldName <> "CaseID") AndAlso (field.FieldName <> "CasePetitionAttributeID")
            newCol.Visible = True
            newCol.Caption = field.FieldQuestion
            newCol.Name = field.FieldName
            newCol.DataType = field.GetFieldTypeDataType
            newCol.Format = field.FieldFormat
            newCol.AllowSorting = True
            If field.FieldName.ToLower = "filedbycasepartyid" Then
                Dim cs As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add(field.FieldName, "Normal")
                Dim dt As New DataTable
                dt.Columns.Add("CasePartyID", Type.GetType("System.Int32"))
                dt.Columns.Add("DisplayName", Type.GetType("System.String"))
                ' The first lookup row maps key 0 to an empty name, which gives an unset party a
                ' blank choice.
                Dim dr = dt.Rows.Add()
                dr("CasePartyID") = 0
                dr("DisplayName") = ""
                ' Parties are sorted by DisplayName, and only those whose DeactivateDate is unset
                ' are offered.
                For Each ptest In (From x In _case.CaseParties Order By x.DisplayName).ToList
                    If ptest.DeactivateDate = Nothing Then
                        dr = dt.Rows.Add()
                        dr("CasePartyID") = ptest.CasePartyID
                        dr("DisplayName") = ptest.DisplayName
                    End If
                Next
                Dim Lookupfields(0) As String : Lookupfields(0) = "DisplayName"
                ' The dictionary stores CasePartyID in the cell but shows DisplayName in the cell
                ' and in its dropdown.
                Dim map = New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "CasePartyID", Lookupfields, 0)
                cs.DataMap = map
                fg.Cols(field.FieldName).Style = cs

            ElseIf field.FieldName.ToLower = "casepartyid" Then
                Dim cs As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add(field.FieldName, "Normal")
                Dim dt As New DataTable
                dt.Columns.Add("CasePartyID", Type.GetType("System.Int32"))
                dt.Columns.Add("DisplayName", Type.GetType("System.String"))
                ' This table also carries CasePartyType, but only DisplayName is listed as a
                ' display column.
                dt.Columns.Add("CasePartyType", Type.GetType("System.String"))
                Dim dr = dt.Rows.Add()
                dr("CasePartyID") = 0
                dr("DisplayName") = ""
                dr("CasePartyType") = ""
                For Each ptest In (From x In _case.CaseParties Order By x.DisplayName).ToList
                    If ptest.DeactivateDate = Nothing Then
                        dr = dt.Rows.Add()
                        dr("CasePartyID") = ptest.CasePartyID
                        dr("DisplayName") = ptest.DisplayName
                        dr("CasePartyType") = ptest.CasePartyType
                    End If
                Next
                Dim Lookupfields(0) As String : Lookupfields(0) = "DisplayName"
                Dim map = New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "CasePartyID", Lookupfields, 0)
                cs.DataMap = map
                fg.Cols(field.FieldName).Style = cs

            Else
                Select Case field.FieldType.ToLower
                    ' Boolean columns get no extra setup beyond the DataType taken from the
                    ' metadata.
                    Case "boolean"

                    Case "date", "datetime"
                        Dim dtp As New DateTimePicker
                        With dtp
                            ' An empty format, or one with no space such as "MM/dd/yyyy", uses the
                            ' short date picker. A format with a space, such as "MM/dd/yyyy
                            ' HH:mm", switches the picker to Custom.
                            If field.FieldFormat = String.Empty OrElse field.FieldFormat.Contains(" ") = False Then
                                .Format = DateTimePickerFormat.Short
                            Else
                                .Format = DateTimePickerFormat.Custom
                            End If
                            ' The picker starts at the current time taken from the database.
                            .Value = DataLayer.DataBase.GetCurrentDateTime
                        End With
                        newCol.Editor = dtp
                        newCol.Format = field.FieldFormat
                    Case Else
                        ' Only fields with a non-blank ComboListValue get a style. Other text
                        ' fields keep plain editing.
                        If field.ComboListValue.Trim.Length > 0 Then
                            Dim cs = fg.Styles.Add(field.FieldName)
                            With cs
                                ' A leading "-" or "#" marks ComboListValue as a query spec. Any
                                ' other first character means a literal list.
                                If field.ComboListValue.Substring(0, 1) = "-" OrElse field.ComboListValue.Substring(0, 1) = "#" Then

                                    Dim comboSplit As String()
                                    ' After the marker is stripped, the spec splits on "|" into
                                    ' table, key column, display column and a trailing clause, so
                                    ' it needs at least four parts. For example,
                                    ' "-tblX|ID|Name|WHERE Active=1" runs "SELECT ID,Name FROM
                                    ' tblX WHERE Active=1 ORDER BY Name".
                                    comboSplit = Split(field.ComboListValue.Substring(1), "|")
                                    Dim update As DataTable = Nothing
                                    ' When the key and display columns are the same, a single
                                    ' DISTINCT column is selected instead of a pair.
                                    If comboSplit(1) = comboSplit(2) Then
                                        update = Database.GetDataSet("SELECT DISTINCT " & comboSplit(1) & " FROM " & comboSplit(0) & " " & comboSplit(3) & " ORDER BY " & comboSplit(2), True).Tables(0)
                                    Else
                                        update = Database.GetDataSet("SELECT " & comboSplit(1) & "," & comboSplit(2) & " FROM " & comboSplit(0) & " " & comboSplit(3) & " ORDER BY " & comboSplit(2), True).Tables(0)
                                    End If
                                    ' The "#" form builds a plain combo list from the first
                                    ' column, putting a "|" before each value. Rows A and B give
                                    ' "|A|B".
                                    If field.ComboListValue.Substring(0, 1) = "#" Then
                                        Dim sb As New StringBuilder
                                        For Each dtr As DataRow In update.Rows
                                            sb.Append("|")
                                            sb.Append(dtr(0))
                                        Next
                                        .ComboList = sb.ToString
                                    Else
                                        Dim Lookupfields(0) As String : Lookupfields(0) = comboSplit(2)
                                        Dim lookupId As String = comboSplit(1)
                                        ' A key written as a CONVERT call is reduced to the first
                                        ' trimmed piece StringUtils.GetTextWithin returns between
                                        ' "," and ")". That piece names the result column the
                                        ' dictionary looks up, so "CONVERT(varchar, StatusID)"
                                        ' gives "StatusID".
                                        If lookupId.ToLower.Contains("convert") Then
                                            lookupId = StringUtils.GetTextWithin(lookupId, ",", ")")(0).Trim
                                        End If
                                        Dim map = New MultiColumnDictionary(update, lookupId, Lookupfields, 0)
                                        .DataMap = map
                                    End If
                                Else
                                    ' A literal list that contains ";" is read as "|"-separated
                                    ' key;display pairs. For example, "1;Yes|2;No" stores 1 and
                                    ' shows Yes. Each key passes through Short, so a non-numeric
                                    ' key throws.
                                    If field.ComboListValue.Contains(";") Then
                                        Dim list As String() = Split(field.ComboListValue, "|")
                                        Dim dt As New DataTable
                                        dt.Columns.Add("KeyValue", Type.GetType("System.Int32"))
                                        dt.Columns.Add("DisplayValue", Type.GetType("System.String"))
                                        For idx As Integer = 0 To UBound(list)
                                            Dim values As String() = Split(list(idx), ";")
                                            Dim dr = dt.Rows.Add()
                                            dr("KeyValue") = CType(values(0), Short)
                                            dr("DisplayValue") = values(1)
                                        Next
                                        Dim Lookupfields(0) As String : Lookupfields(0) = "DisplayValue"
                                        Dim map = New C1.Win.C1FlexGrid.MultiColumnDictionary(dt, "KeyValue", Lookupfields, 0)
                                        .DataMap = map
                                    Else
                                        ' Without ";" the text is handed to ComboList unchanged.
                                        .ComboList = field.ComboListValue

                                    End If
                                End If
                            End With
                            newCol.Style = cs
                        End If

                End Select
            End If
        Next
        ' The grid is bound only after every column has been configured.
        fg.DataSource = _petition.CasePetitionAttributes
    End Sub

    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        ' Each finished edit is written to its attribute at once, with no separate save step.
        SavePetitionAttribute(e.Row, e.Col)
    End Sub

    Private Sub fg_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles fg.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                ' Delete blanks the current cell and saves it. Tab replaces the default focus move
                ' with grid-cell navigation.
                ClearSelectedRowColumns()
            Case Keys.Tab
                PerformTabNaviation()
        End Select
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' CreateNew adds the item to the petition's collection. It is saved before the grid is
        ' rebound so the new row shows.
        Dim item = _petition.CasePetitionAttributes.CreateNew()
        Dim empty = New List(Of String)
        item.Save()
        fg.SuspendLayout()
        ' Binding an empty list first and then the collection again makes the grid rebuild its
        ' rows from the collection's current contents.
        fg.DataSource = empty
        fg.DataSource = _petition.CasePetitionAttributes
        fg.ResumeLayout()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' The button acts only when the current row is bound to an object, and only after the user
        ' confirms.
        If fg.Row >= 0 AndAlso fg.Rows(fg.Row).DataSource IsNot Nothing Then
            If MessageBox.Show("Are you sure?", "Confirm Delete Petition Attribute", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Dim item = DirectCast(fg.Rows(fg.Row).DataSource, cCasePetitionAttribute)
                Dim empty = New List(Of String)
                item.Delete(True)
                fg.SuspendLayout()
                fg.DataSource = empty
                fg.DataSource = _petition.CasePetitionAttributes
                fg.ResumeLayout()
            End If
        End If
    End Sub

    Private Sub PerformTabNaviation()
        ' Tab moves to the next column. At the last column it moves to column 0 of the next row,
        ' unless the cursor is on row 0 or the last row, in which case it wraps to row 1. With 5
        ' columns and 4 rows, cell (2,4) goes to (3,0), and cell (3,4) goes to (1,0).
        If fg.CursorCell.c1 < fg.Cols.Count - 1 Then    'Move to the next column if possible
            fg.Col += 1
        ElseIf fg.CursorCell.r1 > 0 AndAlso fg.CursorCell.r1 < fg.Rows.Count - 1 Then  'move to the next row if possible
            fg.Row += 1
            fg.Col = 0
        Else    'Move to the first cell
            fg.Row = 1
            fg.Col = 0
        End If
    End Sub

    Private Sub ClearSelectedRowColumns()
        ' Only a single-cell selection is cleared. A multi-cell selection is ignored.
        If fg.CursorCell.IsSingleCell Then
            fg.Rows(fg.CursorCell.r1)(fg.CursorCell.c1) = String.Empty
            SavePetitionAttribute(fg.CursorCell.r1, fg.CursorCell.c1)
        End If
    End Sub

    Private Sub SavePetitionAttribute(gridRow As Integer, gridCol As Integer)
        ' Convert.ToString turns an empty cell into an empty string, so cellText is never Nothing.
        Dim cellText As String = Convert.ToString(fg.Rows(gridRow)(gridCol))

        If fg.Rows(fg.Row).DataSource IsNot Nothing Then
            ' The exact type check skips rows bound to any other kind of object.
            If fg.Rows(gridRow).DataSource.GetType Is GetType(cCasePetitionAttribute) Then
                Dim petitionAttribute = DirectCast(fg.Rows(gridRow).DataSource, cCasePetitionAttribute)
                ' When the collection is empty, a freshly created attribute receives the value
                ' instead of the row's object.
                If _petition.CasePetitionAttributes.Count = 0 Then
                    petitionAttribute = _petition.CasePetitionAttributes.CreateNew()
                End If

                ' The value is written only when the attribute has a field named like the column.
                ' Save runs either way.
                If petitionAttribute.FieldByName(fg.Cols(gridCol).Name) IsNot Nothing Then
                    petitionAttribute.FieldByName(fg.Cols(gridCol).Name) = cellText
                End If
                petitionAttribute.Save()

            End If
        End If
    End Sub

    ''' <summary>
    ''' On closing, the grid is disposed first and then the form itself.
    ''' </summary>
    Private Sub CloseForm() Handles MyBase.Closing
        fg.Dispose()
        MyBase.Dispose()
    End Sub

End Class
