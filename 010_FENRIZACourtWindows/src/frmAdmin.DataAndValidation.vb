' Loads the admin grid's rows for the active query, binds the related child rows, and styles both
' grids from the field-default definitions. GetData runs first: it checks access, builds the WHERE
' clause, loads dsAdmin, and derives _sTable and _sChildTable from the query text. LoadChildren
' and SetColumnDefaults2 depend on those two names to build the child query, find the parent ID
' column and pick which field defaults apply. The shared CheckForDuplicateRow and ValidData
' functions check an edited row against the table's unique-field and type rules. Both report
' results as return values instead of raising errors.
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Partial Public Class frmAdmin
    Inherits FENRIZA.DradaNo.FENRIZAForm
    Implements ICourtWinForm

#Region "Member Variables"

#End Region

    ''' <summary>
    ''' The query is looked up with the full key, which can still hold the dotted filter form,
    ''' before _sQueryKey is cut down to its first segment further on.
    ''' </summary>
    Private Sub GetData()
        _ActiveQuery = Globals.Queries.GetQueryByKeyAndType(_sQueryKey, "Admin")
        SetTools()
        If _ActiveQuery Is Nothing Then Exit Sub

        ' Without view rights the form closes itself, and nothing is loaded.
        If Not _ActiveQuery.CanAccess() Then
            MessageBox.Show("Your role (" & Globals.Roles.Item(CurrentUser.RoleID).RoleName & ") does not have the rights to view this Admin Screen: " & _ActiveQuery.QueryKey, "View Court Type Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        UpdateTopTab()
        ' Update rights decide read-only mode, which also feeds the caption and the Delete button
        ' below.
        Me.ReadOnly = Not _ActiveQuery.CanUpdate()

        With Database
            .PushLoad("Admin Data Load for " & _sTable)
            Dim sWherePart As String = "", sActiveWhere As String = String.Empty
            ' A blank filter value adds no condition. With the "FilterLike" program control, the
            ' value becomes a prefix match: filter column Name with value "Sm" gives "Name LIKE
            ' 'Sm%'".
            If _sActiveFilterValue.Trim <> "" Then
                If _ActiveQuery.ProgramControlExists("FilterLike") Then
                    sWherePart = _sActiveFilter & " LIKE '" & FENRIZALib.StringUtils.EscapeSQL(_sActiveFilterValue).Replace("%", "%%") & "%'"
                Else
                    sWherePart = _sActiveFilter & " = '" & FENRIZALib.StringUtils.EscapeSQL(_sActiveFilterValue) & "'"
                End If
            End If

            ' A key of the form "Key.Column.Value" carries a fixed filter. For "Courts.Active.1"
            ' the key becomes "Courts" and the clause becomes " WHERE Active = '1' ". A key with
            ' only one dot throws on sFilter(2).
            If _sQueryKey.Contains(".") Then
                Dim sFilter() As String = Split(_sQueryKey, ".")
                _sQueryKey = sFilter(0)
                sActiveWhere = " WHERE " & sFilter(1) & " = '" & FENRIZALib.StringUtils.EscapeSQL(sFilter(2)) & "' "
            End If

            ' The typed filter is joined to the key filter with AND, or it opens the WHERE clause
            ' itself when there is no key filter.
            If sWherePart <> "" Then
                If sActiveWhere <> "" Then
                    sActiveWhere &= " AND "
                Else
                    sActiveWhere = " WHERE "
                End If
                sActiveWhere &= sWherePart
            End If

            If _ActiveQuery Is Nothing Then
                Throw New System.ArgumentException("Query Key " & _sQueryKey & " could not be found as an admin type!")
            End If
            Dim sSQL As String = ""
            sSQL = _ActiveQuery.QueryText

            'Perform Where clause to limit number of return results
            If sSQL = String.Empty Then
                ' A query with no text leaves dsAdmin unchanged, and it also leaves _sTable and
                ' _sChildTable unchanged.
                Application.UseWaitCursor = False
                Database.PopLoad()
                LogMessage("Query " & _sQueryKey & " has blank QueryText.", Nothing, TraceEventType.Warning, False)
                Exit Sub
            End If
            ' The filter goes before an uppercase "ORDER BY" if there is one, so "SELECT * FROM
            ' tblFee ORDER BY Name" becomes "SELECT * FROM tblFee WHERE ... ORDER BY Name".
            ' Otherwise the filter is appended to the end. The query text is assumed to have no
            ' WHERE of its own.
            Dim iFrom As Integer = sSQL.IndexOf("ORDER BY")
            If iFrom > 0 Then
                sSQL = sSQL.Substring(0, iFrom) & sActiveWhere & sSQL.Substring(iFrom)
            Else
                sSQL &= sActiveWhere
            End If

            dsAdmin = Database.GetDataSet(sSQL, True)
            ' The extra string column "Sort" is added only to the local table and is hidden in the
            ' grid by SetColumnDefaults2.
            Dim dcSort As DataColumn = dsAdmin.Tables(0).Columns.Add
            dcSort.Caption = "Sort"
            dcSort.ColumnName = "Sort"
            dcSort.DataType = System.Type.GetType("System.String")
            ' Delete needs delete rights, an editable form, and no "NoDelete" program control.
            btnDelete.Enabled = (_ActiveQuery.CanDelete() AndAlso Not Me.ReadOnly AndAlso Not _ActiveQuery.ProgramControlExists("NoDelete"))
            ' The table name is the text after the first "FROM", cut at WHERE or ORDER BY, with
            ' spaces and the hint removed. "SELECT * FROM tblFee WITH (NOLOCK) ORDER BY Name"
            ' gives "tblFeeWITH(NOLOCK)", which then becomes "tblFee".
            _sTable = sSQL.Substring(sSQL.ToUpper.IndexOf("FROM") + 5)
            If _sTable.IndexOf("WHERE") > 0 Then _sTable = _sTable.Substring(0, _sTable.IndexOf("WHERE")).Trim

            If _sTable.IndexOf("ORDER BY") > 0 Then _sTable = _sTable.Substring(0, _sTable.IndexOf("ORDER BY")).Trim
            _sTable = _sTable.Replace(" ", String.Empty).Trim
            _sTable = _sTable.Replace("WITH(NOLOCK)", "").Trim

            ' Only the tables listed here have a child grid. Any other table gets an empty
            ' _sChildTable.
            Select Case _sTable.ToLower
                Case "tblquery" : _sChildTable = "tblQueryField"
                Case "tblfee" : _sChildTable = "tblFeeDisbursement"
                Case "tbltemplate" : _sChildTable = "tblTemplateObject"
                Case "tblbondtypebondstatus" : _sChildTable = "tblBondStatusBondAction"
                Case "tblcourttypecourtresult" : _sChildTable = "tblCourtTypeCourtResultReport"
                Case "tblaction" : _sChildTable = "tblActionTask"
                Case "tblstorageitemtype" : _sChildTable = "tblStorageItemTypePurgeDocumentation"
                Case "tblpaymentplanstatus" : _sChildTable = "tblPaymentPlanStatusAction"
                Case "tblinteresttype" : _sChildTable = "tblInterestTypeDisbursement"
                Case "tblservice" : _sChildTable = "tblServiceSetting"
                Case "tblpaymentprovider" : _sChildTable = "tblPaymentProviderSetting"
                ' One parent table serves two query keys, so the query key chooses which child
                ' table applies.
                Case "tblicppresentation"
                    If _ActiveQuery.QueryKey.ToLower = "icppresentationquicklinks" Then
                        _sChildTable = "tblIcpPresentationQuickLinksButton"
                    ElseIf _ActiveQuery.QueryKey.ToLower = "icppresentationsentencingbuttons" Then
                        _sChildTable = "tblIcpPresentationSentencingButton"
                    Else
                        _sChildTable = String.Empty
                    End If
                Case "tblstatutefinegroup" : _sChildTable = "tblFeeAmountPossible"
                Case "tblfeegroup" : _sChildTable = "tblFeeGroupFee"

                Case Else
                    _sChildTable = String.Empty
            End Select
            Database.PopLoad()
            Application.UseWaitCursor = False
        End With
    End Sub

    Private Sub LoadChildren()
        ' _bLoading stays True while the child grid is rebound and is cleared only at the end.
        _bLoading = True
        Dim sSQL As String = String.Empty
        ' The child rows are linked to the parent by "<parent table without its 3-char prefix>ID".
        ' For example, tblFee with current ID 12 gives "SELECT * FROM tblFeeDisbursement WITH
        ' (NOLOCK) WHERE FeeID = 12".
        sSQL = "SELECT * FROM " & _sChildTable & " WITH (NOLOCK) WHERE " & _sTable.Substring(3) & "ID = " & GetCurrentID().ToString

        If sSQL <> String.Empty Then
            dsChildren = Database.GetDataSet(sSQL, True)
            ' The child table gets the same hidden local "Sort" column as the parent table.
            Dim dcSort As DataColumn = dsChildren.Tables(0).Columns.Add
            dcSort.Caption = "Sort"
            dcSort.ColumnName = "Sort"
            dcSort.DataType = System.Type.GetType("System.String")
        Else
            dsChildren = Nothing
        End If

        With bsChildren
            .DataSource = dsChildren
            .DataMember = dsChildren.Tables(0).TableName
        End With
        With bnChildren
            .BindingSource = bsChildren
            .Refresh()
        End With
        fgChildren.DataSource = bsChildren
        ' The column defaults are applied after binding, because SetColumnDefaults2 exits when the
        ' grid has no DataSource.
        SetColumnDefaults2(fgChildren, Globals.FieldDefaults_GetByTablename(_sChildTable).GetDataViewFiltered("FieldTableName='" & _sChildTable & "'"))
        _bLoading = False

    End Sub

    ''' <summary>
    ''' The grid's name chooses the table: "fg" uses _sTable, and any other name uses _sChildTable.
    ''' The grid's columns must already exist, because each default is matched to a column by
    ''' FieldName.
    ''' </summary>
    Private Sub SetColumnDefaults2(ByRef pFlexGrid As C1FlexGrid, ByVal dvFieldDefault As DataView)
        If pFlexGrid.DataSource Is Nothing Then Exit Sub
        With pFlexGrid
            Dim cCol As Column, sTableName As String = String.Empty
            If pFlexGrid.Name.ToLower = "fg" Then sTableName = _sTable Else sTableName = _sChildTable
            Dim cFieldDefaults As cFieldDefaults = Globals.FieldDefaults_GetByTablename(sTableName)
            If pFlexGrid.Cols.Contains("Sort") Then CType(pFlexGrid.Cols("Sort"), Column).Visible = False
            If Not cFieldDefaults Is Nothing Then
                For Each fdDefault As cFieldDefault In cFieldDefaults
                    ' And binds tighter than OrElse, so a default applies if it is a parent-table
                    ' field on "fg" or a child-table field on "fgChildren".
                    If fdDefault.FieldTableName.ToLower = sTableName.ToLower And pFlexGrid.Name = "fg" _
                      OrElse fdDefault.FieldTableName.ToLower = _sChildTable.ToLower AndAlso pFlexGrid.Name = "fgChildren" Then
                        Try
                            ' A field default whose column is not in the grid is skipped, whether
                            ' the lookup throws or returns Nothing.
                            cCol = .Cols(fdDefault.FieldName)
                        Catch
                            Continue For
                        End Try
                        If cCol Is Nothing Then Continue For
                        cCol.Visible = fdDefault.FieldVisible
                        ' A style is added under the field's name and, where data rows exist,
                        ' later assigned to every data cell of that column.
                        Dim cs As CellStyle = .Styles.Add(fdDefault.FieldName)
                        With cs
                            .TextAlign = TextAlignEnum.LeftTop
                            Select Case fdDefault.FieldName.ToLower
                                Case "createdate", "modifydate", "lastrundate"
                                    .Format = "MM/dd/yyyy h:mm:ss tt"
                                    .DataType = System.Type.GetType("System.String")
                                Case "highlightargb"
                                    .Format = "XXXXXX"
                            End Select
                            ' Gray text marks a read-only field, and CellEditable treats gray
                            ' cells as not editable.
                            If fdDefault.FieldReadOnly Then .ForeColor = System.Drawing.Color.Gray
                            If fdDefault.ComboListValue <> String.Empty Then
                                'Check if first character is a - or a #.  A - means just a combobox whereas a # means Multi-Select ComboBox, so we prefix the list with a | symbol before each value
                                If fdDefault.ComboListValue.Substring(0, 1) = "-" OrElse fdDefault.ComboListValue.Substring(0, 1) = "#" Then
                                    ' After the leading "-" or "#", the list reads
                                    ' table|key|display|extra. For
                                    ' "-tblCourt|CourtID|CourtName|WHERE Active=1" the query is
                                    ' "SELECT CourtID,CourtName FROM tblCourt WHERE Active=1 ORDER
                                    ' BY CourtName". Fewer than four parts throws.
                                    Dim sSplit() As String = Split(fdDefault.ComboListValue.Substring(1), "|")
                                    Dim dtCombo As DataTable = Nothing
                                    'Put between a Distinct so we only get a single associated value.  An example is Code is the key value when using a MultiSelect ComboBox (LocalizedCode_ComboList)
                                    If sSplit(1) = sSplit(2) Then
                                        dtCombo = Database.GetDataSet("SELECT DISTINCT " & sSplit(1) & " FROM " & sSplit(0) & " " & sSplit(3) & " ORDER BY " & sSplit(2), True).Tables(0)
                                    Else
                                        dtCombo = Database.GetDataSet("SELECT " & sSplit(1) & "," & sSplit(2) & " FROM " & sSplit(0) & " " & sSplit(3) & " ORDER BY " & sSplit(2), True).Tables(0)
                                    End If
                                    ' A "#" list becomes a ComboList of the first column's values,
                                    ' each preceded by "|", for example "|A|B|C".
                                    If fdDefault.ComboListValue.Substring(0, 1) = "#" Then
                                        Dim sb As New StringBuilder
                                        For Each dr As DataRow In dtCombo.Rows
                                            sb.Append("|")
                                            sb.Append(dr(0))
                                        Next
                                        .ComboList = sb.ToString
                                    Else
                                        ' A "-" list maps stored keys to the display column
                                        ' through a MultiColumnDictionary.
                                        Dim sCaptions(0) As String, sKey As String = sSplit(1)
                                        sCaptions(0) = sSplit(2)
                                        ' A key written as a CONVERT expression is reduced to the
                                        ' text between its comma and closing parenthesis, so the
                                        ' dictionary keys on a column name.
                                        If sKey.ToLower.Contains("convert") Then
                                            sKey = FENRIZALib.StringUtils.GetTextWithin(sKey, ",", ")")(0).Trim
                                        End If
                                        Dim mcDictionary As MultiColumnDictionary = New MultiColumnDictionary(dtCombo, sKey, sCaptions, 0)
                                        .DataMap = mcDictionary
                                    End If
                                ElseIf fdDefault.ComboListValue.Contains(";") Then
                                    ' A list such as "1;Yes|2;No" maps Int16 keys 1 and 2 to "Yes"
                                    ' and "No". A key that is not numeric, or that is outside the
                                    ' Int16 range, throws in CShort.
                                    Dim sCombo() As String = Split(fdDefault.ComboListValue, "|")
                                    Dim dt As DataTable = New DataTable
                                    dt.Columns.Add("KeyValue", System.Type.GetType("System.Int16"))
                                    dt.Columns.Add("DisplayValue", System.Type.GetType("System.String"))

                                    For iCnt As Integer = 0 To UBound(sCombo)
                                        Dim sValues() As String = Split(sCombo(iCnt), ";"), dr As DataRow = dt.Rows.Add
                                        dr.Item("KeyValue") = CShort(sValues(0))
                                        dr.Item("DisplayValue") = sValues(1)
                                    Next
                                    Dim sDisplayColumn() As String = {"DisplayValue"}
                                    Dim mcDictionary As MultiColumnDictionary = New MultiColumnDictionary(dt, "KeyValue", sDisplayColumn, 0)
                                    .DataMap = mcDictionary
                                Else
                                    .ComboList = fdDefault.ComboListValue
                                End If
                            End If

                            ' FieldQuestion replaces the caption, and then required fields get a
                            ' "* " prefix, so a required field shows "* Question".
                            If fdDefault.FieldQuestion <> String.Empty Then cCol.Caption = fdDefault.FieldQuestion
                            If fdDefault.IsRequired Then cCol.Caption = "* " & cCol.Caption
                        End With

                        ' Row 0 is the header, so the style range covers rows 1 to the last row
                        ' and is applied only when data rows exist.
                        If .Rows.Count > 1 Then
                            Dim rCellRange As CellRange = .GetCellRange(1, cCol.Index, .Rows.Count - 1, cCol.Index)
                            ' On the highlight table, each row is coloured from its own highlight
                            ' record instead of the shared style. The check uses _sTable even when
                            ' the child grid is being styled.
                            If _sTable.ToLower = "tbljudgedockethighlight" AndAlso fdDefault.FieldName.ToLower = "highlightargb" Then
                                For iRow As Integer = 1 To .Rows.Count - 1
                                    Dim cJudgeDocketHighlight As cJudgeDocketHighlight = Globals.JudgeDocketHighlights(CInt(.Rows(iRow).Item("JudgeDocketHighlightID")))
                                    SetCellColor(iRow, cCol.Index, cJudgeDocketHighlight)
                                Next
                            Else
                                rCellRange.Style = cs
                            End If

                        End If
                    End If
                Next
            End If
            ' Filtering is turned on for every column of the grid, whether or not a field default
            ' matched it.
            If pFlexGrid.Name.ToLower = "fg" Then
                For Each col As Column In fg.Cols
                    col.AllowFiltering = C1.Win.C1FlexGrid.AllowFiltering.Default
                Next
            ElseIf pFlexGrid.Name.ToLower = "fgchildren" Then
                For Each col As Column In fgChildren.Cols
                    col.AllowFiltering = C1.Win.C1FlexGrid.AllowFiltering.Default
                Next
            End If
            ' Column 0 is narrowed to 25, and a selected row below row 1 is scrolled to the top.
            .Cols(0).Width = 25
            If .Row > 1 Then .TopRow = .Row
        End With
    End Sub

    ''' <summary>
    ''' Returns the comma-joined UniqueOn field names when another database row already holds the
    ''' same values. It returns "" when there is no match, when no unique fields exist, or when an
    ''' error occurs. The DataSet's table name must match the database table.
    ''' </summary>
    Public Shared Function CheckForDuplicateRow(ByRef pDS As DataSet, ByRef pRow As DataRow) As String
        Try
            ' A table with no field-default group is never checked.
            If Globals.FieldDefaults_GetByTablename(pDS.Tables(0).TableName) Is Nothing Then Return ""   'Just exit quietly, not defined in FieldDefault group
            Dim sb As String = "SELECT "
            Dim sReturnUniqueFields As String = String.Empty
            For Each fdDefault As cFieldDefault In Globals.FieldDefaults_GetByTablename(pDS.Tables(0).TableName)
                If fdDefault.FieldTableName = pDS.Tables(0).TableName AndAlso fdDefault.UniqueOn Then
                    ' The field names are collected as "A,B," and the trailing comma is removed
                    ' after the loop.
                    sReturnUniqueFields = Trim(sReturnUniqueFields & fdDefault.FieldName & ",")
                End If
            Next

            'Get rid of last comma
            If sReturnUniqueFields.Length > 0 Then
                sReturnUniqueFields = sReturnUniqueFields.Substring(0, sReturnUniqueFields.Length - 1)
                Dim sFields() As String = sReturnUniqueFields.Split(","c)
                ' For unique fields Code (String) and CountyID (Int32) on row 7 of tblCourtType,
                ' the query becomes "SELECT  * FROM tblCourtType WHERE  Code = 'AB'  AND  CountyID
                ' = 3 AND CourtTypeID <> 7".
                sb &= " * FROM " & pDS.Tables(0).TableName & " WHERE "
                Dim i As Integer = 0
                For Each sField As String In sFields
                    If i > 0 Then sb &= " AND "
                    sb &= " " & sField
                    ' Numbers are written bare, strings and dates are escaped and quoted, and
                    ' booleans become 1 or 0.
                    Select Case pDS.Tables(0).Columns(sField).DataType.ToString.ToLower
                        Case "system.int32", "system.int16", "system.int64", "system.decimal", "system.single", "system.double"
                            sb &= " = " & pRow.Item(sField).ToString
                        Case "system.string", "system.datetime"
                            sb &= " = '" & FENRIZALib.StringUtils.EscapeSQL(pRow.Item(sField).ToString) & "' "
                        Case "system.boolean"
                            If CBool(pRow.Item(sField)) Then sb &= " = 1 " Else sb &= " = 0 "
                    End Select
                    i += 1
                Next
                ' The row's own ID is excluded, so an existing row is not reported as a duplicate
                ' of itself.
                sb &= " AND " & pDS.Tables(0).TableName.Substring(3) & "ID <> " & pRow.Item(pDS.Tables(0).TableName.Substring(3) & "ID").ToString

                If Database.GetDataSet(sb, True).Tables(0).Rows.Count > 0 Then Return sReturnUniqueFields
                Return ""
            End If
        Catch ex As Exception
            ' Errors are shown to the user and reported as "no duplicate".
            ShowError(ex, "")
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns 0 for valid, 1 for invalid, and 2 for required-but-missing, judged by the column's
    ''' .NET type name converted to a DbType.
    ''' </summary>
    Public Shared Function ValidData(pColumn As DataColumn, pcFieldDefault As cFieldDefault, pObject As Object) As Integer
        'Valid Data=0, Invalid Data=1, Required Data Missing=2
        If pObject Is Nothing OrElse IsDBNull(pObject) Then
            ' A null or DBNull value is rejected only when the field is required.
            If pcFieldDefault.IsRequired Then Return 2 'Required Data Missing
            Return 0    'Return Valid Data
        End If
        ' Numbers are judged by whether their text parses. Types not listed here always pass.
        Select Case FENRIZALib.Conversion.ConvertStringToDBType(pColumn.DataType.Name)
            Case DbType.Int16, DbType.Int32, DbType.Int64
                Dim iReturn As Integer
                If Not Integer.TryParse(pObject.ToString, iReturn) Then Return 1 'Return Invalid Data
            Case DbType.Decimal, DbType.Single, DbType.Double, DbType.Currency
                Dim iReturn As Decimal
                If Not Decimal.TryParse(pObject.ToString, iReturn) Then Return 1 'Return Invalid Data
            Case DbType.String, DbType.StringFixedLength, DbType.AnsiString, DbType.AnsiStringFixedLength
                Dim sText As String = pObject.ToString
                ' An empty string counts as missing for a required field, before the length is
                ' checked against MaxLength.
                If pcFieldDefault.IsRequired And sText.Length = 0 Then Return 2 'Required Data Missing
                If pColumn.MaxLength < sText.Length Then Return 1 'Return Invalid Data
            ' A boolean is invalid only when CBool cannot convert the value, such as the text
            ' "maybe".
            Case DbType.Boolean
                If Not IsDBNull(pObject) Then
                    Try
                        Dim bValue As Boolean = CBool(pObject)
                    Catch ex As Exception
                        Return 1 'Return Invalid Data
                    End Try
                End If
        End Select
        Return 0    'Return Valid Data
    End Function
End Class
