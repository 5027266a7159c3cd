' Configures UltraGrid and C1FlexGrid controls from per-table field-default records: column
' visibility, captions, read-only state, default values, formats and drop-down lists. Drop-down
' lists come from a ComboListValue string. That string is either a literal "value;display|..."
' list or, when it starts with "-", a "Table|Value|Display|Where" spec that is turned into a query
' through Database.GetDataSet. SetColumnDefaults feeds PopulateGridValueList, and SetGridColors
' can call UpdateGridWithFieldDefaults. SetDynamicFlexGridColumnsByTableFieldDefaults rebuilds the
' columns and then calls SetColumnOrder to reapply a saved user order. AddGridRow fills a
' two-column grid whose rows pair field questions with values read from the object held in the
' grid's Tag.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinChart
Imports CourtConstants
Imports CourtConstants.CourtConstants
Imports CourtDataLayer
Imports BMDTOs
Imports FENRIZA.Common.Constants
Imports FENRIZA.Common.Utilities
Imports FENRIZA.Utilities
Imports CourtControls
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Partial Public Module CourtGlobal

    #Region "Shared Properties"

    ''' <summary>
    ''' Builds a value list named after the column, once per grid. If a list with that name already
    ''' exists, nothing changes, not even the column binding. The list is bound only to the column
    ''' in band 0.
    ''' </summary>
    Public Sub PopulateGridValueList(UltraGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ColumnName As String, ValueList As String)

        If Not (UltraGrid.DisplayLayout.ValueLists.Exists(ColumnName)) Then
            Dim oValueList As Infragistics.Win.ValueList = UltraGrid.DisplayLayout.ValueLists.Add(ColumnName)
            ' Query form: after the leading "-", the "|" pieces are table, value column, display
            ' column and a raw clause placed between FROM and ORDER BY. All four pieces must be
            ' present. For example, "-tblX|ID|Name|WHERE Active=1" gives SELECT ID,Name FROM tblX
            ' WHERE Active=1 ORDER BY Name.
            If ValueList.Substring(0, 1) = "-" Then
                'Table|Value|Display|Where


                Dim values() As String = Split(ValueList.Substring(1), "|")

                Dim ds As DataSet
                ' When the value and display columns are the same, only one column is selected, so
                ' the name is not listed twice.
                If values(1) = values(2) Then
                    ds = Database.GetDataSet("SELECT " & values(1) & " FROM " & values(0) & " " & values(3) & " ORDER BY " & values(2), False)
                Else
                    ds = Database.GetDataSet("SELECT " & values(1) & "," & values(2) & " FROM " & values(0) & " " & values(3) & " ORDER BY " & values(2), False)
                End If

                For Each dr As DataRow In ds.Tables(0).Rows
                    Dim valueItem As New Infragistics.Win.ValueListItem()
                    ' DataValue keeps the database type of the value column, while the literal
                    ' form below stores strings.
                    valueItem.DataValue = dr(values(1))

                    ' A null display value shows as empty text instead of failing in ToString.
                    If IsDBNull(dr(values(2))) Then
                        valueItem.DisplayText = ""
                    Else
                        valueItem.DisplayText = dr(values(2)).ToString()
                    End If

                    'add it to the list
                    oValueList.ValueListItems.Add(valueItem)

                    ' These are set inside the loop, so a query with zero rows leaves the style
                    ' and alignment at their defaults.
                    oValueList.DisplayStyle = Infragistics.Win.ValueListDisplayStyle.DisplayTextAndPicture
                    oValueList.DropDownListAlignment = Infragistics.Win.DropDownListAlignment.Left
                Next
                ds.Dispose()
            Else
                ' Literal form: items are separated by "|", and each item is "value;display" or
                ' just "value". For example, "1;Open|2;Closed|X" yields the data values "1", "2"
                ' and "X", shown as Open, Closed and X.
                Dim Values() As String = ValueList.Split("|".ToCharArray())

                For Each sCombo As String In Values
                    Dim valueItem As New Infragistics.Win.ValueListItem()
                    Dim parts() As String = Split(sCombo, ";")

                    valueItem.DataValue = parts(0)
                    ' UBound 0 means the item has no ";", so the value is also the text. Anything
                    ' after a second ";" is ignored.
                    If UBound(parts) = 0 Then
                        valueItem.DisplayText = parts(0)
                    Else
                        valueItem.DisplayText = parts(1)
                    End If

                    'add it to the list
                    oValueList.ValueListItems.Add(valueItem)
                    oValueList.DisplayStyle = Infragistics.Win.ValueListDisplayStyle.DisplayTextAndPicture
                Next
            End If
            ' Indexing Columns by name needs band 0 to contain a column with this exact key.
            UltraGrid.DisplayLayout.Bands(0).Columns(ColumnName).ValueList = UltraGrid.DisplayLayout.ValueLists(ColumnName)
        End If
    End Sub

    ''' <summary>
    ''' Every band-0 column is hidden first, so only columns whose default marks them visible end up
    ''' shown. Grid columns that have no default stay hidden. Each default for the table is then
    ''' applied to the column with the same field name.
    ''' </summary>
    Public Sub SetColumnDefaults(ByVal UltraGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal psTable As String)
        ' Always start by making all columns invisible.
        For Each oColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn In UltraGrid.DisplayLayout.Bands(0).Columns
            oColumn.Hidden = True
        Next
        Dim oColumnDefaults = Globals.FieldDefaults_GetByTablename(psTable)
        For Each oColumnDefault As cFieldDefault In oColumnDefaults
            ' The table names are compared case-insensitively, so defaults belonging to another
            ' table are skipped.
            If oColumnDefault.GetTableName.ToLower = psTable.ToLower Then
                Dim oColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn
                ' A default whose field is not a column in the grid makes the lookup throw, and
                ' the catch skips that default.
                Try
                    oColumn = UltraGrid.DisplayLayout.Bands(0).Columns(oColumnDefault.FieldName)
                Catch
                    Continue For
                End Try
                ' Always set it not to be hidden.
                oColumn.HiddenWhenGroupBy = Infragistics.Win.DefaultableBoolean.[False]
                ' Style types for specific columns
                Select Case oColumnDefault.FieldName.ToLower
                    Case "createdate", "modifydate"
                        oColumn.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DateTime ' Doesn't work
                End Select
                ' Read-only
                If oColumnDefault.FieldReadOnly = True Then
                    ' A read-only column gets both NoEdit activation and a separate background
                    ' color, so it also looks locked.
                    oColumn.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                    oColumn.CellAppearance.BackColor = Colors.ReadOnlyBackground
                End If
                ' Visibility comes from the default and overrides the blanket hide done above.
                oColumn.Hidden = Not oColumnDefault.FieldVisible
                If oColumnDefault.ComboListValue <> String.Empty Then
                    ' Value lists are keyed by field name, so calling this again on the same grid
                    ' keeps the first list built.
                    PopulateGridValueList(UltraGrid, oColumnDefault.FieldName, oColumnDefault.ComboListValue)
                End If
                ' Cell default value
                If oColumnDefault.DefaultValue <> String.Empty Then
                    ' Defaults and captions are applied only when non-empty, so blank entries
                    ' leave the grid's current settings.
                    oColumn.DefaultCellValue = oColumnDefault.DefaultValue
                End If
                ' Cell Caption
                If oColumnDefault.FieldQuestion <> String.Empty Then
                    oColumn.Header.Caption = oColumnDefault.FieldQuestion
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The Normal and Alternate back colors are saved first and restored after PrintGrid returns,
    ''' so the screen colors come back after printing with the print colors.
    ''' </summary>
    Public Sub PrintFlexGrid(ByRef FlexGrid As C1FlexGrid, psHeaderText As String, pbLandscape As Boolean, pbAlternateRowColors As Boolean)
        Dim oPrintDoc As System.Drawing.Printing.PrintDocument
        Dim oNormalBackcolor As Color
        Dim oAlternateBackcolor As Color
        Dim sDocName As String
        Dim PrintCtrl As C1.Win.C1FlexGrid.PrintGridFlags

        With FlexGrid
            oNormalBackcolor = .Styles("Normal").BackColor
            oAlternateBackcolor = .Styles("Alternate").BackColor
            oPrintDoc = .PrintParameters.PrintDocument
            oPrintDoc.DefaultPageSettings.Landscape = pbLandscape
            ' The document name falls back to "Grid: " plus the control name when the header is
            ' blank or only spaces. The header itself is passed to PrintGrid untrimmed.
            sDocName = psHeaderText.Trim
            If sDocName = "" Then
                sDocName = "Grid: " & FlexGrid.Name
            End If
            oPrintDoc.DocumentName = sDocName

            If pbAlternateRowColors = True Then
                .Styles("Normal").BackColor = Colors.FlexGridPrintNormalRow
                .Styles("Alternate").BackColor = Colors.FlexGridPrintAlternateRow
            End If

            .PrintParameters.HeaderFont = New Font("Arial", 10, System.Drawing.FontStyle.Bold)
            .PrintParameters.FooterFont = New Font("Arial", 8)
            ' The footer "Page {0} of {1}" gets the page number and the page count filled in by
            ' the grid during printing.
            .PrintGrid(sDocName, PrintCtrl.FitToPage, psHeaderText, "Page {0} of {1}")
            If pbAlternateRowColors = True Then
                .Styles("Normal").BackColor = oNormalBackcolor
                .Styles("Alternate").BackColor = oAlternateBackcolor
            End If
        End With
    End Sub

    ''' <summary>
    ''' This sub has two modes. With pbAddRow, it appends a row, gives column 1 a cell style named
    ''' after the field, typed from the current value and carrying an editor list, and tags the row
    ''' with the field name. Without pbAddRow, it finds the field's existing row. In both modes the
    ''' chosen row then gets its caption and value.
    ''' </summary>
    Public Sub AddGridRow(ByRef pFlexGrid As C1FlexGrid, pcFieldDefault As cFieldDefault, Optional pbAddRow As Boolean = False)
        Dim ocrRow As C1.Win.C1FlexGrid.Row = Nothing
        Dim sFieldDefault = pcFieldDefault.FieldName
        Dim oClass As SharedRemoting.FENRIZABaseClassItem = Nothing
        ' Tag must hold the bound object. Without it, adding a row exits just after appending an
        ' empty row.
        If Not pFlexGrid.Tag Is Nothing Then
            oClass = pFlexGrid.Tag
        End If
        If pbAddRow Then
            ocrRow = pFlexGrid.Rows.Add
            Dim ocrCellStyle As C1.Win.C1FlexGrid.CellStyle = pFlexGrid.Styles.Add(sFieldDefault)
            If Not oClass Is Nothing Then
                Dim ocrCellRange As C1.Win.C1FlexGrid.CellRange

                With ocrCellStyle
                    .DataType = oClass.FieldByName(sFieldDefault).GetType
                    .TextAlign = TextAlignEnum.LeftCenter
                    If pcFieldDefault.ComboListValue <> String.Empty Then
                        ' This is the same "-Table|Value|Display|Where" query form as in
                        ' PopulateGridValueList. Its result is mapped through a
                        ' MultiColumnDictionary keyed on the value column, which shows the display
                        ' column.
                        If pcFieldDefault.ComboListValue.Substring(0, 1) = "-" Then
                            Dim values() As String = Split(pcFieldDefault.ComboListValue.Substring(1), "|")

                            Dim oTable As DataTable = Nothing
                            If values(1) = values(2) Then
                                oTable = Database.GetDataSet("SELECT " & values(1) & " FROM " & values(0) & " " & values(3) & " ORDER BY " & values(2), False).Tables(0)
                            Else
                                oTable = Database.GetDataSet("SELECT " & values(1) & "," & values(2) & " FROM " & values(0) & " " & values(3) & " ORDER BY " & values(2), False).Tables(0)
                            End If
                            Dim oMultiColDictionary As C1.Win.C1FlexGrid.MultiColumnDictionary = New C1.Win.C1FlexGrid.MultiColumnDictionary(oTable, values(1), New String() {values(2)}, 0)
                            .DataMap = oMultiColDictionary
                        ElseIf pcFieldDefault.ComboListValue.Contains(";") = True Then
                            Dim sCombos() As String = Split(pcFieldDefault.ComboListValue, "|")

                            Dim oMapTable As New DataTable
                            oMapTable.Columns.Add("KeyValue", System.Type.GetType("System.Int16"))
                            oMapTable.Columns.Add("DisplayValue", System.Type.GetType("System.String"))

                            For Index As Integer = 0 To UBound(sCombos)
                                Dim sParts() As String = Split(sCombos(Index), ";")

                                Dim oRow As DataRow = oMapTable.Rows.Add
                                oRow("KeyValue") = CType(sParts(0), Int16)
                                oRow("DisplayValue") = sParts(1)
                            Next

                            Dim oMultiColDictionary As C1.Win.C1FlexGrid.MultiColumnDictionary = New C1.Win.C1FlexGrid.MultiColumnDictionary(oMapTable, "KeyValue", New String() {"DisplayValue"}, 0)
                            .DataMap = oMultiColDictionary
                        Else
                            ' A list without ";" goes to ComboList as is, and the grid offers its
                            ' "|"-separated texts directly.
                            .ComboList = pcFieldDefault.ComboListValue
                        End If
                    End If
                End With
                ' The style is applied only to column 1 of the newly appended last row, so the
                ' caption cell in column 0 keeps the normal style.
                ocrCellRange = pFlexGrid.GetCellRange(pFlexGrid.Rows.Count - 1, 1)
                ocrCellRange.Style = ocrCellStyle

                ' UserData keeps the field name, so the lookup mode can still find this row after
                ' column 0 is changed to the question text.
                ocrRow.UserData = sFieldDefault
            Else
                Exit Sub
            End If
        Else
            ' Searches column 0 from row 1 for text equal to the field name, ignoring case and
            ' with no wrap, then rows whose UserData holds the field name. When no row matches,
            ' nothing is written.
            Dim iRow As Integer = pFlexGrid.FindRow(sFieldDefault, 1, 0, False, True, False)
            ' Any result of zero or below counts as no match, so row 0 is never chosen by either
            ' search.
            If iRow <= 0 Then
                For i As Integer = 1 To pFlexGrid.Rows.Count - 1
                    If String.Compare(TryCast(pFlexGrid.Rows(i).UserData, String), sFieldDefault, True) = 0 Then
                        iRow = i
                        Exit For
                    End If
                Next
            End If
            If iRow > 0 Then
                ocrRow = pFlexGrid.Rows.Item(iRow)
            End If
        End If

        ' Column 0 gets the field question when a default is given, and column 1 gets the live
        ' value read through FieldByName.
        If Not ocrRow Is Nothing Then
            ' Set value
            If pcFieldDefault Is Nothing Then
                ocrRow.Item(0) = sFieldDefault
                ocrRow.Item(1) = oClass.FieldByName(sFieldDefault)
            Else
                ocrRow.Item(0) = pcFieldDefault.FieldQuestion
                ocrRow.Item(1) = oClass.FieldByName(sFieldDefault)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies a shared flat-border color scheme to the grid's built-in styles. If a table name is
    ''' given, it also applies that table's field defaults. Any exception is passed to ShowError and
    ''' not rethrown.
    ''' </summary>
    Public Sub SetGridColors(ByRef pFG As C1FlexGrid, Optional tablename As String = "")
        Try
            With pFG.Styles
                .Alternate.BackColor = System.Drawing.Color.AliceBlue
                .Alternate.Border.Color = Colors.FlexGridCellBorder
                .Alternate.Border.Style = BorderStyleEnum.Flat
                .EmptyArea.BackColor = System.Drawing.Color.AliceBlue
                .EmptyArea.Border.Style = BorderStyleEnum.None

                .Fixed.BackColor = Colors.FlexGridFixedBackground
                .Fixed.Border.Color = Colors.FlexGridCellBorder
                .Fixed.Border.Style = BorderStyleEnum.Flat

                .Editor.Border.Color = Colors.FlexGridCellBorder
                .Editor.Border.Style = BorderStyleEnum.Flat
                .Normal.Border.Color = Colors.FlexGridCellBorder
                .Normal.Border.Style = BorderStyleEnum.Flat
            End With

            ' A table name made only of spaces counts as blank and skips the field defaults.
            If tablename.Trim.Length > 0 Then
                UpdateGridWithFieldDefaults(pFG, tablename)
            End If

        Catch oException As Exception
            ShowError(oException, "")
        End Try
    End Sub

    ''' <summary>
    ''' Updates the Column visibility and captions properties of the flexgrid based on the fielddefaults
    ''' for the table sent in
    ''' </summary>
    ''' <param name="pfg">The FlexGrid</param>
    ''' <param name="tablename">The Table Name</param>
    Public Sub UpdateGridWithFieldDefaults(ByRef pfg As C1FlexGrid, tablename As String)
        ' Tables that have no field defaults leave the grid unchanged. Each column is matched
        ' first by Name or Tag against FieldName, then by Caption against FieldQuestion, and the
        ' first match wins. Unmatched columns keep their settings.
        If Globals.TableExistsInFieldDefaults(tablename) Then
            Dim fDefs As List(Of cFieldDefault) = Globals.FieldDefaults_GetByTablename(tablename).ToList
            Dim fd As cFieldDefault = Nothing
            For Each fgc As Column In pfg.Cols
                fd = fDefs.Where(Function(x) (x.FieldName = fgc.Name _
                                              OrElse
                                             x.FieldName = fgc.Tag)).FirstOrDefault
                If fd Is Nothing Then
                    'go by the text caption
                    fd = fDefs.Where(Function(x) x.FieldQuestion = fgc.Caption).FirstOrDefault
                End If
                If Not fd Is Nothing Then
                    fgc.Visible = fd.FieldVisible
                    fgc.Caption = fd.FieldQuestion
                    ' Format is replaced only when the default has a non-blank format, so an
                    ' existing column format survives.
                    If fd.FieldFormat.Trim.Length > 0 Then
                        fgc.Format = fd.FieldFormat
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Updates Flexgrid columns based on the table's FieldDefaults.
    ''' </summary>
    ''' <param name="fg">The FlexGrid</param>
    ''' <param name="tableName">The Table name in the FieldDefaults Table</param>
    Public Sub SetDynamicFlexGridColumnsByTableFieldDefaults(fg As C1FlexGrid, tableName As String)
        ' Only visible defaults are taken, ordered by DisplayOrder, so hidden fields get no column
        ' at all.
        Dim flds = Globals.FieldDefaults_GetByTablename(tableName).Where(
            Function(x) x.FieldVisible = True).OrderBy(Function(z) z.DisplayOrder).ToList

        ' With no visible defaults the grid is left as it is. Otherwise every existing column is
        ' removed and the columns are rebuilt from the defaults in order.
        If Not fg Is Nothing AndAlso
                Not flds Is Nothing AndAlso
                flds.Count > 0 Then
            'remove existing columns
            fg.Cols.RemoveRange(0, fg.Cols.Count)
            For Each fd As cFieldDefault In flds
                'add the column from the fielddefault definition
                Dim col = fg.Cols.Add
                col.AllowEditing = Not fd.FieldReadOnly
                col.Visible = True
                col.Caption = fd.FieldQuestion
                col.Name = fd.FieldName
                col.DataType = fd.GetFieldTypeDataType
                col.Format = fd.FieldFormat

                ' A lookup field gets a combo editor bound to its lookup value and display fields.
                If Not String.IsNullOrEmpty(fd.LookupTable) Then
                    'Assign the editor for the column
                    Dim cbo As New ComboBox
                    cbo.ValueMember = fd.LookupValueField
                    cbo.DisplayMember = fd.LookupDisplayField

                    If String.Compare(fd.LookupTable, "tblLookup", True) = 0 AndAlso
                        Not String.IsNullOrEmpty(fd.LookupGroup) Then
                        ' The generic lookup table with a group uses the shared lookup list for
                        ' that group.
                        cbo.DataSource = Globals.Lookups.GetComboList(fd.LookupGroup)
                    Else
                        ' Otherwise the table name becomes a property name on Globals: every "tbl"
                        ' is removed, a trailing "y" becomes "ie", and "s" is appended. For
                        ' example, "tblCategory" becomes "Categories" and "tblCourt" becomes
                        ' "Courts".
                        Dim enumerableName As String = fd.LookupTable.Replace("tbl", "")
                        If enumerableName.EndsWith("y") Then
                            enumerableName = enumerableName.Substring(0, enumerableName.Length - 1)
                            enumerableName &= "ie"
                        End If
                        enumerableName &= "s"
                        ' The property is found by reflection. If there is no match, the combo has
                        ' no data source and is not used.
                        Dim oProp = Globals.GetType.GetProperty(enumerableName) 'lookupTable contains the plural noun of the object in Globals
                        If Not oProp Is Nothing Then
                            Dim o = oProp.GetValue(Globals, Reflection.BindingFlags.GetProperty, Nothing, Nothing, Nothing)
                            If Not o Is Nothing Then
                                cbo.DataSource = o
                            End If

                        End If
                    End If
                    ' Only combos that received a data source become editors, and the column is
                    ' found by the Name set above.
                    If Not cbo.DataSource Is Nothing Then
                        cbo.DropDownStyle = ComboBoxStyle.DropDownList
                        fg.Cols(fd.FieldName).Editor = cbo
                    End If
                End If
            Next
            ' The saved user order is applied after the rebuild, so it overrides DisplayOrder.
            SetColumnOrder(fg)
        End If

    End Sub

    Public Sub SetColumnOrder(fg As C1FlexGrid)
        ' The preference is looked up by the grid's control name. Its ElementData is a
        ' comma-separated list of column names.
        Dim up = Globals.UserPreferences.GetByElementName(fg.Name)
        If Not up Is Nothing Then
            'sort the columns by setting DisplayIndex from the ElementData
            Dim parts() As String = up.ElementData.Split(","c)
            ' Each listed column is moved to the position matching its place in the list. For
            ' example, "Name,Date" moves Name to index 0 and then Date to index 1. Names the Is
            ' Nothing check rejects are skipped, but later names still use their own list index.
            For i As Integer = 0 To parts.Length - 1
                If Not fg.Cols(parts(i)) Is Nothing Then
                    fg.Cols(parts(i)).Move(i)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Works like the query form in AddGridRow, but also accepts a "#" prefix and passes True where
    ''' the other queries pass False. Returns Nothing for an empty or literal ComboListValue, so
    ''' callers must handle a missing map.
    ''' </summary>
    Public Function GetDataMap(ByRef pcFieldDefault As cFieldDefault) As C1.Win.C1FlexGrid.MultiColumnDictionary
        If pcFieldDefault.ComboListValue <> String.Empty Then
            If pcFieldDefault.ComboListValue.Substring(0, 1) = "-" OrElse pcFieldDefault.ComboListValue.Substring(0, 1) = "#" Then
                Dim values() As String = Split(pcFieldDefault.ComboListValue.Substring(1), "|")

                Dim oTable As DataTable = Nothing
                ' When the value and display columns match, DISTINCT collapses repeated values
                ' into one entry.
                If values(1) = values(2) Then
                    oTable = Database.GetDataSet("SELECT DISTINCT " & values(1) & " FROM " & values(0) & " " & values(3) & " ORDER BY " & values(2), True).Tables(0)
                Else
                    oTable = Database.GetDataSet("SELECT " & values(1) & "," & values(2) & " FROM " & values(0) & " " & values(3) & " ORDER BY " & values(2), True).Tables(0)
                End If
                ' The map is keyed on the value column and shows the display column, the same
                ' shape that AddGridRow builds.
                Dim result As C1.Win.C1FlexGrid.MultiColumnDictionary = New C1.Win.C1FlexGrid.MultiColumnDictionary(oTable, values(1), New String() {values(2)}, 0)
                Return result
            End If
        End If
        Return Nothing
    End Function


#End Region

End Module
