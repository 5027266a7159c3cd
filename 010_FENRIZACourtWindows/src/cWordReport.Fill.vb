Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.IO
Imports Microsoft.Office.Interop.Word

Partial Public Class cWordReport

#Region " Multi-print Load and repeat tables "

    ''' <summary>
    ''' One run of a multi-select report: the items selected for the run replace the sources of
    ''' their linked query fields, as in PrintReport(multiruncount), and the run gets its own temp
    ''' copy of the template in its own Word instance, kept at slot multiprintrunnumber of
    ''' MultiPrintApps and MultiPrintDocs.
    ''' </summary>
    Private Sub Load(ByVal multiprintrunnumber As Integer)
        Dim queryField As cQueryField = Nothing
        Dim selectedItemSortList As SortedList(Of Integer, FENRIZABaseClassItem) = MultiReportObject.SelectedItems(multiprintrunnumber)
        For Each multiQueryFieldID As Integer In selectedItemSortList.Keys
            queryField = Me.Query.QueryFields(Me.Query.QueryFields(multiQueryFieldID).MultiPrintQueryFieldID)
            RemoveBaseItem(queryField.SourceObject)
            queryField.SourceObject = Nothing
            Me.AddBaseItem(selectedItemSortList(multiQueryFieldID), queryField.FieldName, False, queryField.Required)
        Next
        _tempPath = Me.GetTemporaryFilePath
        File.Copy(Me.ReportPath, Me.TempPath, True)
        Try
            _app = New Application
            _doc = Me.WordApp.Documents.Open(Me.TempPath)
            Me.MultiPrintApps.Add(_app)
            Me.MultiPrintDocs.Add(_doc)
            FillReport(multiprintrunnumber)
            If Not Me.Query.WordAllowEditing Then
                Try
                    Me.WordDocument.Protect(WdProtectionType.wdAllowOnlyFormFields, True, String.Empty, False, False)
                Catch e As Exception
                End Try
            End If
            ' Each run's first save is the template fill, which DocumentBeforeSave ignores.
            _initialSave = True
            DisplayWordform()
        Catch e As Exception
            If Not _app Is Nothing Then
                If Me.MultiPrintApps.Remove(_app) Then Me.MultiPrintDocs.Remove(_doc)
                _app.Quit(False)
                _app = Nothing
                _doc = Nothing
            End If
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' A single-row table marked &lt;RL&gt;: each form field of the row lists the value of every
    ''' item of its collection, one paragraph per item.
    ''' </summary>
    Private Sub FillList(ByVal row As Row)
        For Each ff As FormField In row.Range.FormFields
            Dim vtg As New ValueToGet(ff)
            Dim values As New List(Of String)
            Dim items As IPTGBaseClassCollection = GetItemCollection(ff)
            If Not items Is Nothing Then
                For Each item As FENRIZABaseClassItem In items
                    values.Add(Convert.ToString(Me.Parse(item, vtg.Key)))
                Next
            End If
            ff.Result = String.Join(vbCr, values)
        Next
    End Sub

    ''' <summary>
    ''' A repeat table: the last row holding form fields is the template. One row is added before
    ''' it for each item, each cell taking its field's value parsed against the item (cells
    ''' without a field keep the template text), and the template row is then deleted. The items
    ''' are those of pItems of the field's class when given (a print-all list), else the
    ''' collection found for the row's first field.
    ''' </summary>
    Private Sub FillTable(ByVal table As Table, ByVal pItems As List(Of FENRIZABaseClassItem))
        Dim templateRow As Row = table.Rows.LastOrDefault(Function(x As Row) x.Range.FormFields.Count > 0)
        If templateRow Is Nothing Then Exit Sub
        Dim firstField As FormField = templateRow.Range.FormFields(0)
        Dim items As IEnumerable
        If pItems Is Nothing Then
            items = GetItemCollection(firstField)
        Else
            items = GetItemCollectionFromReportObjects(firstField, pItems)
        End If
        Dim cellValues As New List(Of ValueToGet)
        For Each c As Cell In templateRow.Cells
            cellValues.Add(If(c.Range.FormFields.Count > 0, New ValueToGet(c.Range.FormFields(0)), Nothing))
        Next
        If Not items Is Nothing Then
            For Each item As FENRIZABaseClassItem In items
                Dim newRow As Row = table.Rows.Add(templateRow)
                For i As Integer = 1 To cellValues.Count
                    If cellValues(i - 1) Is Nothing Then
                        newRow.Cells(i).Range.Text = templateRow.Cells(i).Range.Text
                    Else
                        newRow.Cells(i).Range.Text = Convert.ToString(Me.Parse(item, cellValues(i - 1).Key))
                    End If
                Next
            Next
        End If
        templateRow.Delete()
    End Sub

#End Region

End Class
