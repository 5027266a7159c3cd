''' <summary>
''' This dialog edits the columns, sort field, sort direction and lookup caption of a
''' FENRIZAColumnCollection, which is set through ColumnsCollection before the form is shown.
''' </summary>
Public Class frmColumnChooser

    ' Property
#Region " Property Variables "
    ''' <summary>
    ''' The caller's collection. Load throws if it is still Nothing, and only btnOk_Click writes to
    ''' it, so Cancel or closing the form leaves it untouched.
    ''' </summary>
    Protected _ColumnsCollection As FENRIZAColumnCollection = Nothing
    Protected _SourceType As Type = Nothing
    ''' <summary>
    ''' The DataField of the chosen sort column. An empty string means no sort field is set.
    ''' </summary>
    Protected _SortText As String = ""
    Protected _LookupGroupHint As String = ""
    ''' <summary>
    ''' Kept in step with the radio buttons by their CheckedChanged handlers. btnOk_Click reads the
    ''' radio buttons directly, not this field.
    ''' </summary>
    Protected _SortDirection As ComponentModel.ListSortDirection = ComponentModel.ListSortDirection.Ascending
#End Region


#Region " Property SourceType() As Type "
    ''' <summary>
    ''' The type whose properties fill the add combo. If it is Nothing, the combo stays empty and
    ''' Add All stays disabled.
    ''' </summary>
    Public Property SourceType() As Type
        Get
            Return _SourceType
        End Get
        Set(ByVal Value As Type)
            _SourceType = Value
        End Set
    End Property
#End Region

#Region " Public Property LookupGroupHint() As String "
    ''' <summary>
    ''' Offered as the default text in the input box of btnAddLookup_Click.
    ''' </summary>
    <System.ComponentModel.Description("Hint passed to lookupgroup creation (mainly for field defaults, etc)")> _
    <System.ComponentModel.Category("FENRIZA")> _
    <System.ComponentModel.DefaultValue("")> _
    Public Property LookupGroupHint() As String
        Get
            Return _LookupGroupHint
        End Get
        Set(ByVal Value As String)
            _LookupGroupHint = Value
        End Set
    End Property
#End Region

#Region " Property ColumnsCollection() As FENRIZAColumnCollection "
    Public Property ColumnsCollection() As FENRIZAColumnCollection
        Get
            Return _ColumnsCollection
        End Get
        Set(ByVal Value As FENRIZAColumnCollection)
            _ColumnsCollection = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' ColumnsCollection must be set before the form is shown, because loading stops here with an
    ''' exception when it is missing.
    ''' </summary>
    Private Sub frmColumnChooser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _ColumnsCollection Is Nothing Then
            Throw New ApplicationException("Form has not been passed a Columns Collection Object!")
        End If

        'Note that the Columns collection object passed is a foreign object to us
        '  Thus, we will need to copy it into our own object.  We'll only sync them
        '  if the user selects "OK"

        'Prepare for adding all
        btnAddAll.Enabled = False

        'Prepare the Add Combo
        If Not SourceType Is Nothing Then
            Me.Text = "Choose Columns from a " & _SourceType.Name & " object"
            ' TypeDescriptor.GetProperties returns the component-model properties, so the combo
            ' lists property names in the order that call gives them.
            For Each objProperty As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(SourceType)
                ' Properties whose type is a FENRIZA collection are not offered as columns. Add
                ' All is enabled only if at least one property qualifies.
                If Not GetType(SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(objProperty.PropertyType) Then
                    cmbColumnAdd.Items.Add(objProperty.Name)
                    btnAddAll.Enabled = True
                End If
            Next objProperty
        End If

        '... Existing Additions
        For i As Integer = 0 To _ColumnsCollection.Count - 1
            ' Columns go into the list in collection order, and OK writes them back in list order,
            ' so the order survives a round trip unless the user moves items.
            lvwColumns.Add(_ColumnsCollection.Item(i))
        Next i


        '... Our other properties
        _SortDirection = _ColumnsCollection.SortDirection
        _SortText = _ColumnsCollection.DefaultSortField
        txtLookupValue.Text = _ColumnsCollection.FormCaption

        lblSortField.Text = _SortText
        ' IIf returns Object, hence the CBool. The descending button is then set to the opposite
        ' value, so exactly one button starts checked.
        radAscending.Checked = CBool(IIf(_SortDirection = ComponentModel.ListSortDirection.Ascending, True, False))
        radDescending.Checked = Not radAscending.Checked
    End Sub

    Private Sub btnAddColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddColumn.Click
        ' The combo text can be typed as well as picked, so blank or whitespace-only text is
        ' ignored.
        If cmbColumnAdd.Text.Trim = "" Then Return
        For Each objColumn As FENRIZAColumnInfo In lvwColumns.Items
            ' The untrimmed combo text is compared with each column's DataField, so a field
            ' already in the list is refused with a message.
            If objColumn.DataField = cmbColumnAdd.Text Then
                MsgBox("Data field " & cmbColumnAdd.Text & " already exists in list!")
                Return
            End If
        Next
        Dim objAddColumn As New FENRIZAColumnInfo(cmbColumnAdd.Text)
        lvwColumns.ClearSelected()
        ' Clearing the selection first leaves only the new column selected. Selecting it raises
        ' SelectedIndexChanged, which shows it in the property grid.
        lvwColumns.SelectedIndex = lvwColumns.Add(objAddColumn)
    End Sub

    ''' <summary>
    ''' The caller's collection is emptied and refilled from the list, so list order becomes column
    ''' order. The caption is trimmed and the sort settings are copied over.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ColumnsCollection.Clear()
        For i As Integer = 0 To lvwColumns.Items.Count - 1
            ColumnsCollection.Add(lvwColumns.Items(i))
        Next
        ColumnsCollection.FormCaption = txtLookupValue.Text.Trim
        ColumnsCollection.DefaultSortField = _SortText
        ' IIf returns Object, so the value goes through CInt and back to ListSortDirection.
        ColumnsCollection.SortDirection = CType(CInt(IIf(radAscending.Checked, ComponentModel.ListSortDirection.Ascending, ComponentModel.ListSortDirection.Descending)), ComponentModel.ListSortDirection)
        'Make sure we refresh the bound controls
        ColumnsCollection.RaisePropertyChanged()
        Me.Close()
    End Sub

    Private Sub lvwColumns_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwColumns.SelectedIndexChanged
        ' With no selection the grid is emptied; otherwise it edits the SelectedItem column
        ' object.
        If lvwColumns.SelectedItems.Count = 0 Then
            pgrColumnProperties.SelectedObject = Nothing
        Else
            pgrColumnProperties.SelectedObject = lvwColumns.SelectedItem
        End If
    End Sub

    Private Sub btnDeleteColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteColumn.Click
        ' Each pass removes the item at SelectedIndex and rechecks the selection, so every
        ' selected column is removed. Deleting the sort column also clears the sort field.
        Do While lvwColumns.SelectedItems.Count > 0
            If _SortText = CType(lvwColumns.SelectedItem, FENRIZAColumnInfo).DataField Then
                'We're The Sort Text!  cannot do this!
                _SortText = ""
                lblSortField.Text = ""
            End If
            lvwColumns.Items.RemoveAt(lvwColumns.SelectedIndex)
        Loop

    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        lvwColumns.MoveSelectedUp()
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        lvwColumns.MoveSelectedDown()
    End Sub

    Private Sub pgrColumnProperties_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles pgrColumnProperties.PropertyValueChanged
        ' The list is refreshed so that edits made in the grid, such as a changed DataField, show
        ' in the list text.
        lvwColumns.Refresh()
    End Sub

    Private Sub btnSetSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSort.Click
        ' With nothing selected the sort field is kept, and the label is simply redisplayed.
        If lvwColumns.SelectedIndex >= 0 Then _SortText = CType(lvwColumns.SelectedItem, FENRIZAColumnInfo).DataField
        lblSortField.Text = _SortText
    End Sub

    Private Sub radAscending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAscending.CheckedChanged
        ' CheckedChanged fires on both buttons when the choice flips, so each handler acts only
        ' when its own button becomes checked.
        If radAscending.Checked Then _SortDirection = ComponentModel.ListSortDirection.Ascending
    End Sub

    Private Sub radDescending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDescending.CheckedChanged
        If radDescending.Checked Then _SortDirection = ComponentModel.ListSortDirection.Descending
    End Sub

    ''' <summary>
    ''' The whole list is replaced by a fixed three-column lookup layout. A blank answer, or Cancel,
    ''' which makes InputBox return an empty string, leaves the list as it was.
    ''' </summary>
    Private Sub btnAddLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLookup.Click
        Dim strLookupGroup As String = ""
        strLookupGroup = InputBox("What lookup group do you wish to add?", "Add Lookup Group", LookupGroupHint)
        If strLookupGroup.Trim = "" Then Exit Sub
        ClearAllColumns()
        Dim objColumnCode As New FENRIZAColumnInfo("Code")
        ' Search positions are Description 1, Code 2 and LookupGroup 3.
        objColumnCode.SearchPosition = 2
        lvwColumns.Add(objColumnCode)
        Dim objColumnDesc As New FENRIZAColumnInfo("Description")
        objColumnDesc.SearchPosition = 1
        lvwColumns.Add(objColumnDesc)
        Dim objColumnLookupGroup As New FENRIZAColumnInfo("LookupGroup")
        ' This hidden column is not shown on search and matches the entered group by equality, so
        ' lookups are filtered to that group.
        objColumnLookupGroup.ComparisonType = FENRIZALib.ComparisonTypes.Equal
        objColumnLookupGroup.Hidden = True
        objColumnLookupGroup.SearchPosition = 3
        objColumnLookupGroup.ShowOnSearch = False
        objColumnLookupGroup.SearchText = strLookupGroup
        ' The lookup-group column ends up selected, so its settings appear in the property grid.
        lvwColumns.SelectedIndex = lvwColumns.Add(objColumnLookupGroup)
    End Sub

    Private Sub btnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAll.Click
        ' Every combo entry that is not already a column is appended, in combo order, and existing
        ' columns are kept. For example, with A, B and C in the combo and B in the list, A and
        ' then C are added, and C is left selected.
        For Each objColumn As String In cmbColumnAdd.Items
            Dim blnFound As Boolean = False
            If objColumn.Trim <> "" Then
                For Each objFENRIZAColumn As FENRIZAColumnInfo In lvwColumns.Items
                    If objFENRIZAColumn.DataField = objColumn Then
                        blnFound = True
                        Exit For
                    End If
                Next
                If Not blnFound Then
                    Dim objAddColumn As New FENRIZAColumnInfo(objColumn)
                    lvwColumns.ClearSelected()
                    lvwColumns.SelectedIndex = lvwColumns.Add(objAddColumn)
                End If
            End If
        Next
    End Sub

#Region " Protected Sub ClearAllColumns() "
    ''' <summary>
    ''' Items are removed from the front until the list is empty. The sort field and its label are
    ''' not touched here.
    ''' </summary>
    Protected Sub ClearAllColumns()
        '... Existing Additions
        Do While lvwColumns.Items.Count > 0
            lvwColumns.Items.RemoveAt(0)
        Loop
    End Sub
#End Region

End Class
