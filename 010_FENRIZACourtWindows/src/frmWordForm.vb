' Hosts a window that lists one Word document template version per target record in the
' fgDocuments grid, and shows a ucWordForm editor for the selected row in Panel2. HandleWordQuery
' loads the query's template and opens the window. The constructor hands the template, query,
' items, case and event to NewTemplate, which picks multi-print items or single items and ends in
' AddTemplate or AddPromptTemplate. Both map the template into a new cDocumentTemplateVersion and
' pass it to AddRow, which adds a grid row carrying a WordFormRow and reselects the first row.
' Check boxes in grid column 0 and SelectAllCheckbox decide what GetSelectedTemplates returns, and
' two shared lists pool ucWordFormControl and CefBrowser instances across windows.
Imports FENRIZA.Court.Business
Imports AutoMapper
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting

Public Class frmWordForm
    ''' <summary>
    ''' Every version passed to AddRow, in row order. GetSelectedTemplates relies on its count being
    ''' 1 to skip the check boxes, and the closing handler disposes each entry.
    ''' </summary>
    Public _templates As List(Of cDocumentTemplateVersion) = New List(Of cDocumentTemplateVersion)
    ''' <summary>
    ''' Number of data rows added by AddRow. ShowOrHideGrid reads it to decide whether there is a
    ''' row to select and whether Panel1 is needed.
    ''' </summary>
    Public _count As Integer = 0

    ''' <summary>
    ''' Holds the Unique value of the WordFormRow whose editor Panel2 currently shows, so
    ''' reselecting the same row does not rebuild the editor.
    ''' </summary>
    Private _current As Guid

    ''' <summary>
    ''' Shared across all instances of this form. A browser counts as free when its Parent is
    ''' Nothing.
    ''' </summary>
    Private Shared ReadOnly _pdfBrowser As New List(Of CefBrowser)

    Private Shared ReadOnly _wordFormControl As New List(Of ucWordFormControl)
    ''' <summary>
    ''' Returns a pooled control that has no parent, or creates and pools a new one when every
    ''' pooled control is parented. When free controls exist, it keeps one spare besides the one
    ''' returned and disposes the rest. For example, with four free controls, the first is returned,
    ''' three are extras, and the last two are disposed and removed, leaving one spare.
    ''' </summary>
    Public Shared ReadOnly Property WordFormControl As ucWordFormControl
        Get
            Dim form As ucWordFormControl
            If _wordFormControl.Count = 0 OrElse _wordFormControl.All(Function(x) x.Parent IsNot Nothing) Then
                form = New ucWordFormControl()
                _wordFormControl.Add(form)
            Else
                form = _wordFormControl.FirstOrDefault(Function(x As ucWordFormControl) x.Parent Is Nothing)
                ' Clean up extra controls that aren't being used
                Dim extraBrowsers = _wordFormControl.Where(Function(x) x.Parent Is Nothing AndAlso x IsNot form).ToList()
                If extraBrowsers.Count > 1 Then
                    For Each cefBrowser In extraBrowsers.Skip(1)
                        cefBrowser.Dispose()
                        _wordFormControl.Remove(cefBrowser)
                    Next
                End If
            End If
            Return form
        End Get
    End Property

    ''' <summary>
    ''' Same pooling rule as WordFormControl, applied to CefBrowser: reuse the first unparented
    ''' browser, keep at most one further unparented spare, and create a new browser only when none
    ''' is free.
    ''' </summary>
    Public Shared ReadOnly Property PDFControls As CefBrowser
        Get
            Dim control As CefBrowser
            If _pdfBrowser.Count = 0 OrElse _pdfBrowser.All(Function(x) x.Parent IsNot Nothing) Then
                control = New CefBrowser()
                _pdfBrowser.Add(control)
            Else
                control = _pdfBrowser.FirstOrDefault(Function(x As CefBrowser) x.Parent Is Nothing)
                ' Clean up extra browsers that aren't being used
                Dim extraBrowsers = _pdfBrowser.Where(Function(x) x.Parent Is Nothing AndAlso x IsNot control).ToList()
                If extraBrowsers.Count > 1 Then
                    For Each cefBrowser In extraBrowsers.Skip(1)
                        cefBrowser.Dispose()
                        _pdfBrowser.Remove(cefBrowser)
                    Next
                End If
            End If
            Return control
        End Get
    End Property

    ''' <summary>
    ''' Builds the window and fills the grid at once. The rows are added before the window is shown,
    ''' and Form_Shown then selects the first one.
    ''' </summary>
    Public Sub New(ByVal template As cDocumentTemplate, query As cQuery, Items() As FENRIZABaseClassItem, ByVal c As cCase, ByVal selectedEvent As cEvent)
        Me.New
        NewTemplate(template, query, Items, c, selectedEvent)
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Row 0 is the grid's header row, so data rows start at index 1.
    ''' </summary>
    Public Function GetSelectedTemplates() As List(Of WordFormRow)
        Dim templates = New List(Of WordFormRow)
        ' A single template is returned directly without reading the check boxes.
        If _templates.Count = 1 Then
            templates.Add(DirectCast(fgDocuments.Rows(1).UserData, WordFormRow))
        Else
            For Each row As Row In fgDocuments.Rows
                ' A row counts as chosen when its column 0 check box is set or the row is
                ' highlighted.
                If row.Index <> 0 AndAlso (Convert.ToBoolean(row.Item(0)) OrElse row.Selected) Then
                    templates.Add(DirectCast(row.UserData, WordFormRow))
                End If
            Next
            ' If nothing is checked or highlighted, the row under the cursor (RowSel) is used, so
            ' the list is never empty when the grid has rows.
            If templates.Count = 0 Then
                templates.Add(DirectCast(fgDocuments.Rows(fgDocuments.RowSel).UserData, WordFormRow))
            End If
        End If
        Return templates
    End Function

    ''' <summary>
    ''' Given a case, the query's multi-print items decide everything: one row per item if there are
    ''' any, otherwise a single row for the case or event. Without a case, each item gets its own
    ''' row with its parent case, but only when the query yields no multi-print items.
    ''' </summary>
    Public Sub NewTemplate(ByVal template As cDocumentTemplate, query As cQuery, Items() As FENRIZABaseClassItem, ByVal c As cCase, ByVal selectedEvent As cEvent)
        ' We can have an event selected instead of a case, especially in CourtDocket if a Hearing was right clicked
        Dim multiList As List(Of FENRIZABaseClassItem) = New List(Of FENRIZABaseClassItem)
        If c IsNot Nothing Then
            multiList = AddMultiListItems(query, multiList)
            If multiList.Count > 0 Then
                AddMultiListTemplates(template, query, Items, multiList)
            Else
                AddSingleTemplates(template, query, Items, c, selectedEvent)
            End If
            Return
        End If
        ' AddMultiListItems returns the same list it is given, so multiList is never Nothing here.
        multiList = AddMultiListItems(query, multiList)
        For Each item As FENRIZABaseClassItem In Items
            If multiList Is Nothing OrElse multiList.Count = 0 Then
                'Example:  Scheduling grid in courtdocket does not leave the multilist
                Dim parentCase As cCase = GetParentCase(Nothing, item)
                Dim selected As cEvent = TryCast(item, cEvent)
                Dim itemList As List(Of FENRIZABaseClassItem) = New List(Of FENRIZABaseClassItem)
                itemList.Add(item)
                AddSingleTemplates(template, query, itemList.ToArray(), parentCase, selected)
            End If
        Next
        ' Items is passed as Nothing, so parent cases for these rows come only from each item
        ' itself.
        If multiList.Count > 0 Then
            AddMultiListTemplates(template, query, Nothing, multiList)
        End If
    End Sub

    ''' <summary>
    ''' The query's ProgramControl, lowercased, picks the record the row points at. "courtdocket"
    ''' uses the selected event and "case" uses the case. Anything else uses the first item, falling
    ''' back to c when that item has no parent case. No row is added when no parent case is found.
    ''' </summary>
    Public Sub AddSingleTemplates(ByVal template As cDocumentTemplate, query As cQuery, Items() As FENRIZABaseClassItem, ByVal c As cCase, ByVal selectedEvent As cEvent)
        Dim programControl As String = If(String.IsNullOrWhiteSpace(query.ProgramControl), "", query.ProgramControl.ToLower)
        ' We can have an event selected instead of a case, especially in CourtDocket if a Hearing was right clicked
        Select Case programControl
            Case "courtdocket"
                If selectedEvent IsNot Nothing Then
                    Dim parent As cCase = GetParentCase(Items, selectedEvent)
                    If parent IsNot Nothing Then
                        AddTemplate(template, selectedEvent.EventID, GetType(cEvent), parent, query)
                    End If
                End If
            Case "case"
                AddTemplate(template, c.CaseID, GetType(cCase), c, query)
            Case Else
                ' This branch reads Items(0), so it needs at least one item.
                Dim parent As cCase = GetParentCase(Items, Items(0))
                If parent Is Nothing AndAlso c IsNot Nothing Then
                    parent = c
                End If
                If parent IsNot Nothing Then
                    AddTemplate(template, Items(0).ID, Items(0).GetType, parent, query)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A cCase item is its own parent. Other items get a row only when GetParentCase finds a case
    ''' for them.
    ''' </summary>
    Public Sub AddMultiListTemplates(template As cDocumentTemplate, query As cQuery, Items() As FENRIZABaseClassItem, multiList As List(Of FENRIZABaseClassItem))
        For Each item As FENRIZABaseClassItem In multiList
            If TypeOf item Is cCase Then
                AddTemplate(template, item.ID, GetType(cCase), CType(item, cCase), query)
            Else
                Dim parent As cCase = GetParentCase(Items, item)
                If parent IsNot Nothing Then
                    AddTemplate(template, item.ID, item.GetType, parent, query)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only query fields whose FieldType equals "MultiPrint", ignoring case, and whose
    ''' MultiPrintOption is 1 contribute items. Other options add nothing. The passed list is
    ''' extended in place and returned.
    ''' </summary>
    Private Shared Function AddMultiListItems(query As cQuery, ByVal multiList As List(Of FENRIZABaseClassItem)) As List(Of FENRIZABaseClassItem)
        For Each field As cQueryField In query.QueryFields
            If String.Compare(field.FieldType, "MultiPrint", True) = 0 Then
                Select Case field.MultiPrintOption
                    Case 1
                        multiList.AddRange(cMultiReport.GetMultiItemList(field, query, Nothing))
                End Select
            End If
        Next
        Return multiList
    End Function

    ''' <summary>
    ''' Resolves the case in three steps: the item itself if it is a cCase, then its cCase ancestor,
    ''' and then the first cCase in Items. Returns Nothing when all three fail or Items is Nothing.
    ''' </summary>
    Private Shared Function GetParentCase(ByVal Items() As FENRIZABaseClassItem, ByVal item As FENRIZABaseClassItem) As cCase
        Dim c As cCase
        Dim result As FENRIZABaseClassItem = TryCast(item, cCase)
        If result IsNot Nothing Then
            c = CType(item, cCase)
        Else
            c = item.GetParentOfType(Of cCase)()
        End If

        If c Is Nothing AndAlso Items IsNot Nothing Then
            Dim parent As FENRIZABaseClassItem = Items.FirstOrDefault(Function(x) TypeOf x Is cCase)
            If parent IsNot Nothing Then
                c = CType(parent, cCase)
            End If
        End If
        Return c
    End Function

    ''' <summary>
    ''' Returns False only when the query has no positive DocumentTemplateID. When the template
    ''' fails to load, the user is told and True is still returned, so the caller treats the query
    ''' as dealt with.
    ''' </summary>
    Public Shared Function HandleWordQuery(tQuery As cQuery, items() As FENRIZABaseClassItem, pcCase As cCase, selectedEvent As cEvent) As Boolean
        Dim handled As Boolean

        If tQuery.DocumentTemplateID > 0 Then
            Dim template As cDocumentTemplate = New cDocumentTemplate(Globals.Database, Globals)
            ' Load returning zero or less is treated as failure.
            If template.Load(tQuery.DocumentTemplateID) <= 0 Then
                MessageBox.Show("Could not load document template, please make sure the document template exists.")
                Return True
            End If
            Dim t As New frmWordForm(template, tQuery, items, pcCase, selectedEvent)
            t.Show(frmMain)
            handled = True
        Else
            handled = False
        End If
        Return handled
    End Function

    Public Sub AddTemplate(ByVal template As cDocumentTemplate, ByVal id As Integer, ByVal t As System.Type, ByVal c As cCase, query As cQuery)
        ' Map template into new version of template in case it is saved when printing (the map is set up anew each time)
        Mapper.Reset()
        ' The static AutoMapper configuration is cleared and rebuilt on every call. It copies the
        ' template ID into DocumentTemplateId, turns the FileContent bytes into a Base64 string
        ' (keeping Nothing as Nothing), and skips ParentCollection.
        Mapper.Initialize(Sub(x)
                              x.CreateMap(Of cDocumentTemplate, cDocumentTemplateVersion)().
                              ForMember(Function(y As cDocumentTemplateVersion) CObj(y.DocumentTemplateId), Sub(y) y.MapFrom(Function(z As cDocumentTemplate) z.ID)).
                              ForMember(Function(y As cDocumentTemplateVersion) CObj(y.FileContent), Sub(y) y.MapFrom(Function(z As cDocumentTemplate) If(z.FileContent Is Nothing, Nothing, Convert.ToBase64String(z.FileContent)))).
                              ForMember(Function(y As cDocumentTemplateVersion) y.ParentCollection, Sub(y) y.Ignore())
                          End Sub)

        Dim version = Mapper.Map(Of cDocumentTemplate, cDocumentTemplateVersion)(template)
        ' ID 0 marks the mapped object as a new version rather than the template's own record.
        version.ID = 0
        version.CaseId = c.CaseID
        version.CaseNumber = c.CaseNumber
        version.Template = template
        version.DocumentType = "word"
        version.PartyId = Globals.LoggedInParty.PartyID
        AddRow(version, id, t, c, query)
    End Sub

    ''' <summary>
    ''' Relies on the static mapping that AddTemplate last configured, so AddTemplate must have run
    ''' before this call. The chosen prompt selections are stored on the version, and the source
    ''' version is passed to AddRow so list prompts can lay out the grid.
    ''' </summary>
    Public Sub AddPromptTemplate(ByVal template As cDocumentTemplateVersion, ByVal c As cCase, ByVal id As Integer, ByVal t As System.Type, query As cQuery, selections As DocumentTemplatePromptSelections)
        ' Map template into new document template version in case it is saved when printing
        Dim version = Mapper.Map(Of cDocumentTemplate, cDocumentTemplateVersion)(template.Template)
        version.ID = 0
        version.CaseId = c.CaseID
        version.CaseNumber = c.CaseNumber
        version.Template = template.Template
        version.DocumentType = "word"
        version.PartyId = Globals.LoggedInParty.PartyID
        version.PromptSelections = selections
        version.SavePromptSelections(selections)
        AddRow(version, id, t, c, query, template)
    End Sub

    Private Sub Form_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ShowOrHideGrid()
    End Sub

    ''' <summary>
    ''' When there is at least one row, it selects row 1 and loads its editor directly. A repeat
    ''' call for the same row is a no-op because of the _current check. The grid panel is hidden
    ''' only when exactly one row exists.
    ''' </summary>
    Private Sub ShowOrHideGrid()
        If _count > 0 Then
            fgDocuments.Select(1, 0)
            SelectionChanged(1)
        End If
        If _count = 1 Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Grid columns are created by the first row added. List-prompt templates get one column per
    ''' prompt value name, and all other templates get editable Case Number and Case Style columns.
    ''' Column 0 stays as the check box column.
    ''' </summary>
    Private Sub AddRow(ByVal template As cDocumentTemplateVersion, ByVal id As Integer, ByVal t As Type, ByVal c As cCase, query As cQuery,
                       Optional temp As cDocumentTemplateVersion = Nothing)
        template.TemplateCase = c
        _templates.Add(template)

        Dim row As Row = fgDocuments.Rows.Add

        If template.Prompts IsNot Nothing AndAlso template.Prompts.Items.Count > 0 AndAlso template.Prompts.Any(Function(x) x.SelectionTypeEnum = DocumentTemplatePromptSelectionType.List) Then
            ' If a list prompt with a list prompt option was created it's showing as a normal prompt on the prompt screen.  I need to correct that here, but only once
            If temp IsNot Nothing Then
                ' The first list-type prompt of the source version supplies the column captions
                ' and row values.
                Dim prompt As cDocumentTemplatePrompt = temp.Prompts.FirstOrDefault(Function(x) x.SelectionTypeEnum = DocumentTemplatePromptSelectionType.List)
                If fgDocuments.Cols.Count = 1 Then
                    For Each valueName As String In prompt.ColumnList
                        Dim col As Column = fgDocuments.Cols.Add
                        col.Caption = valueName
                        col.AllowEditing = False
                    Next
                End If
                ' Row 0's UserData marks that the list values have already been written, so the
                ' fill happens only once.
                If prompt.Rows IsNot Nothing AndAlso fgDocuments.Rows(0).UserData Is Nothing Then
                    Dim promptSelection = template.PromptSelections.FirstOrDefault(Function(x) x.DocumentTemplatePromptID = prompt.DocumentTemplatePromptID)
                    ' The fill waits until the grid has one data row per selected list entry. For
                    ' example, with three selections it runs when the third row is added, because
                    ' Rows.Count is then 4, and it writes each entry's values into columns 1
                    ' onward of rows 1 to 3.
                    If promptSelection.AllSelections.Count = (fgDocuments.Rows.Count - 1) Then
                        Dim index As Integer = 1
                        For Each listGridRow In prompt.Rows.Where(Function(x) promptSelection.AllSelections.Contains(x.ID))
                            Dim valueIndex As Integer = 1
                            For Each cellValue As String In listGridRow.Values
                                fgDocuments.Rows(index)(valueIndex) = cellValue
                                valueIndex += 1
                            Next
                            index += 1
                        Next
                        fgDocuments.Rows(0).UserData = True
                    End If
                End If
            End If
        Else
            If fgDocuments.Cols.Count = 1 Then
                Dim caseNumberColumn As Column = fgDocuments.Cols.Add
                caseNumberColumn.Caption = "Case Number"
                caseNumberColumn.AllowEditing = True

                Dim caseCaptionColumn As Column = fgDocuments.Cols.Add
                caseCaptionColumn.Caption = "Case Style"
                caseCaptionColumn.AllowEditing = True
            End If

            row(1) = c.CaseNumber
            row(2) = c.CaseStyle
        End If

        ' The new Guid gives each row a distinct identity for SelectionChanged, even when two rows
        ' share the same template, ID and case.
        row.UserData = New WordFormRow() With {.Template = template, .ID = id, .TemplateType = t, .Title = query.Description, .TemplateCase = c, .Unique = Guid.NewGuid(), .Query = query}

        _count += 1
        ShowOrHideGrid()
    End Sub

    ''' <summary>
    ''' Cancels any move whose new range starts at column 0 or below, so the cursor stays in the
    ''' data columns.
    ''' </summary>
    Private Sub fgDocument_SelectionChangedBefore(ByVal sender As System.Object, ByVal e As RangeEventArgs) Handles fgDocuments.BeforeRowColChange
        If e.NewRange.c1 <= 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub fgDocument_SelectionChangedAfter(ByVal sender As System.Object, ByVal e As RangeEventArgs) Handles fgDocuments.AfterRowColChange
        SelectionChanged(e.NewRange.r1)
    End Sub

    ''' <summary>
    ''' Row 0 and rows without a WordFormRow are ignored. Before a new editor is created, the old
    ''' one's Panel1 is emptied and then disposed. Controls removed this way get a Parent of
    ''' Nothing, which is the condition the shared pools above use to hand a control out again.
    ''' </summary>
    Private Sub SelectionChanged(r As Integer)
        If r > 0 AndAlso fgDocuments.Rows(r).UserData IsNot Nothing Then
            Dim row As WordFormRow = DirectCast(fgDocuments.Rows(r).UserData, WordFormRow)
            If row.Unique <> _current Then
                If Panel2.Controls.Count > 0 Then
                    Dim form As ucWordForm = CType(Panel2.Controls(0), ucWordForm)
                    form.Panel1.Controls.Clear()
                    form.Dispose()
                    Panel2.Controls.Clear()
                End If

                Dim child As New ucWordForm(Me, row.Query, row.Template, row.ID, row.TemplateType,
                                            row.TemplateCase, row.Title)
                child.Dock = DockStyle.Fill
                Panel2.Controls.Add(child)
                _current = row.Unique
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after any cell edit and keeps SelectAllCheckbox in step with the rows: unchecked if any
    ''' data row's column 0 is unchecked, checked otherwise, including when there are no data rows.
    ''' </summary>
    Private Sub SelectButton_Click(sender As System.Object, e As System.EventArgs) Handles fgDocuments.AfterEdit
        For Each row As Row In fgDocuments.Rows
            If row.Index <> 0 AndAlso Not Convert.ToBoolean(row.Item(0)) Then
                ' _selectAll stays True while the box is set from code, so the CheckedChanged
                ' handler below does not overwrite the row check boxes.
                _selectAll = True
                SelectAllCheckbox.Checked = False
                _selectAll = False
                Return
            End If
        Next
        _selectAll = True
        SelectAllCheckbox.Checked = True
        _selectAll = False
    End Sub

    ''' <summary>
    ''' Guard flag between the two check-box handlers. It is True only while SelectButton_Click is
    ''' changing SelectAllCheckbox.
    ''' </summary>
    Private _selectAll As Boolean = False

    ''' <summary>
    ''' A user toggle of SelectAllCheckbox copies its state into column 0 of every data row.
    ''' </summary>
    Private Sub SelectAllButton_Click(sender As System.Object, e As System.EventArgs) Handles SelectAllCheckbox.CheckedChanged
        If _selectAll = False Then
            For Each row As Row In fgDocuments.Rows
                If row.Index <> 0 Then
                    row.Item(0) = SelectAllCheckbox.Checked
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Disposal runs only when an editor is shown in Panel2. The editor's Panel1 is emptied first
    ''' so pooled controls survive, and then each template version's prompts and the version itself
    ''' are disposed.
    ''' </summary>
    Private Sub frmWordForm_Closing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        If Panel2.Controls.Count > 0 Then
            Dim form As ucWordForm = CType(Panel2.Controls(0), ucWordForm)
            form.Panel1.Controls.Clear()
            form.Dispose()
            For Each template As cDocumentTemplateVersion In _templates
                template.Prompts.Dispose()
                template.Dispose()
            Next
            For Each row As Row In fgDocuments.Rows
                If row.Index <> 0 Then
                    Dim wrow As WordFormRow = DirectCast(row.UserData, WordFormRow)
                    wrow.Template.Prompts.Dispose()
                    wrow.Template.Dispose()
                End If
            Next

        End If
    End Sub
End Class
