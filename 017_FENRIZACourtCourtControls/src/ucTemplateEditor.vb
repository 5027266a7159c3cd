' Lets a user edit the question list of a cTemplate in a flex grid. Each non-deleted template
' object gets one grid row after the caption row, and the row's UserData points back at that
' object. On load the control checks that a template is present, fills the grid and selects
' StartupRow. Selecting a row wraps its object in a TemplateEditorDesignClass shown in the
' property grid. The buttons change RowSequence or IsDeleted on the objects and then rebuild the
' whole grid from the collection, so grid row indexes double as sequence numbers, while the source
' and field combos supply names for new rows.
Imports System.Windows.Forms
Imports System.Drawing
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business.MetadataCache
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.FENRIZALib

<System.ComponentModel.Description("Template Editor, showing the various templates")> _
Public Class ucTemplateEditor
    Inherits FENRIZABaseSingleUC
    ''' <summary>
    ''' Objects whose table or class names fill the source combo and whose properties fill the field
    ''' combo; the read-only property returns this same list, so callers add to it directly.
    ''' </summary>
    Protected _SourceObjects As New ArrayList
    ''' <summary>
    ''' Replaced on every row change; WithEvents lets its PropertyChanged event refresh the property
    ''' grid.
    ''' </summary>
    Protected WithEvents _HolderValue As TemplateEditorDesignClass
    ''' <summary>
    ''' Grid row to select after load; 0 (the caption row) or any value past the last row leaves the
    ''' grid's own selection.
    ''' </summary>
    Private _StartupRow As Integer = 0

    Public Sub New(ByVal pTemplate As cTemplate)
        MyBase.New(pTemplate)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    <System.ComponentModel.Description("Holds the startup row value"), _
    System.ComponentModel.Category("FENRIZA Templates")> _
   Public Property StartupRow() As Integer
        Get
            Return _StartupRow
        End Get
        Set(ByVal value As Integer)
            _StartupRow = value
        End Set
    End Property


    <System.ComponentModel.Description("Handle to the Template Object"), _
    System.ComponentModel.Category("FENRIZA Templates")> _
    Public Property Template() As cTemplate
        Get
            Return _ClassObject
        End Get
        Set(ByVal value As cTemplate)
            _ClassObject = value
        End Set
    End Property

    <System.ComponentModel.Description("List of Source Objects to Apply to this QA Grid"), _
    System.ComponentModel.Category("FENRIZA Templates")> _
    Public ReadOnly Property SourceObjects() As ArrayList
        Get
            Return _SourceObjects
        End Get
    End Property

    ''' <summary>
    ''' Grid filling reads the collection through here, so a missing template raises
    ''' ArgumentNullException rather than a null reference.
    ''' </summary>
    Private ReadOnly Property TOs() As cTemplateObjects
        Get
            If Template Is Nothing Then Throw New System.ArgumentNullException("Null Template Object has been passed to the Template editor.")

            Return Template.TemplateObjects
        End Get
    End Property

    Private Sub ucTemplateEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without a template there is nothing to fill the grid from, so the user is warned and the
        ' hosting form is closed when there is one.
        If Template Is Nothing Then
            System.Windows.Forms.MessageBox.Show("There is No Template Assigned to this Grid in code, you cannot edit a grid without a template.", "No Temlpate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If Not ParentForm Is Nothing Then
                ParentForm.Close()
            End If
        Else
            PopulateQAEditGrid()
            ' Only rows 1 to Rows.Count - 1 are applied; for example, StartupRow 3 on a grid of 5
            ' rows selects the third question.
            If StartupRow < fgQuestions.Rows.Count AndAlso StartupRow > 0 Then
                fgQuestions.Row = StartupRow
            End If
        End If
    End Sub

    Private Sub cmbSourceObject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSourceObject.SelectedIndexChanged
        ' GetObjectFromName maps the combo text back to a source object; when nothing matches it
        ' returns Nothing, which leaves the field list empty.
        Dim noTObject = GetObjectFromName(cmbSourceObject.Text)
        PopulateFieldDropDown(noTObject)
    End Sub

    Private Sub fgQuestions_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgQuestions.AfterEdit
        ' Only column 0 holds question text written back to the object; a row with no template
        ' object cancels the edit.
        If e.Col = 0 Then
            Dim noTO As cTemplateObject = fgQuestions.Rows(e.Row).UserData
            If Not noTO Is Nothing Then
                noTO.FieldQuestion = StringUtils.GetString(fgQuestions.Item(e.Row, e.Col), "")
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub fgQuestions_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgQuestions.RowColChange
        ' Rows without UserData leave the previous object showing in the property grid.
        If Not fgQuestions.Rows(fgQuestions.Row).UserData Is Nothing Then
            _HolderValue = New TemplateEditorDesignClass(fgQuestions.Rows(fgQuestions.Row).UserData, SourceObjects)
            pgrQuestionSettings.SelectedObject = _HolderValue
        End If
    End Sub

    Public Sub PopulateQAEditGrid()
        PopulateAddNewTableCombo()
        ' The caption row is read-only.
        fgQuestions.Rows(0).AllowEditing = False

        ' Deleted objects are skipped when rows are filled, and get no row.
        fgQuestions.Rows.Count = 1 + TOs.Count(Function(o) Not o.IsDeleted)
        ' No fixed columns, so column 0 with the question text stays editable.
        fgQuestions.Cols.Fixed = 0
        fgQuestions.Cols(0).Width = 150

        ' Grid row index; it advances only for rows actually filled, which matches the row count
        ' set above.
        Dim i As Integer = 1

        ' Rows are filled in the order the collection holds after this sort call, so RowSequence
        ' changes made by SwapRows or the add buttons show up on the rebuild.
        TOs.Sort("RowSequence,FieldQuestion")
        Dim styleHeader As CellStyle = Nothing
        For Each tObject As cTemplateObject In TOs
            If Not tObject.IsDeleted Then
                ' Header rows get a bold shaded style, created once and then reused from the
                ' grid's style collection, a blank column 0 and the caption in column 1; other
                ' rows show the question and Table.Field.
                If tObject.ObjectType = "header" Then
                    If fgQuestions.Styles.Contains("header") Then
                        styleHeader = fgQuestions.Styles("header")
                    Else
                        styleHeader = fgQuestions.Styles.Add("header")
                        styleHeader.Font = New Font(Font, FontStyle.Bold)
                        styleHeader.BackColor = Color.AliceBlue
                        styleHeader.Border.Style = BorderStyleEnum.None
                        styleHeader.TextAlign = TextAlignEnum.LeftCenter
                    End If
                    fgQuestions.Rows(i).Style = styleHeader
                    fgQuestions.Rows(i).Item(0) = ""
                    fgQuestions.Rows(i).Item(1) = tObject.FieldQuestion
                    fgQuestions.Rows(i).UserData = tObject
                Else
                    fgQuestions.Rows(i).Item(0) = tObject.FieldQuestion
                    fgQuestions.Rows(i).Item(1) = tObject.FieldTableName & "." & tObject.FieldName
                    fgQuestions.Rows(i).UserData = tObject
                End If
                i += 1
            End If
        Next
    End Sub

    Public Sub PopulateAddNewTableCombo()
        ' Keeps the previous index so that refilling the list on each grid rebuild reapplies the
        ' same index to the new items.
        Dim CurSelected As Integer = 0
        If cmbSourceObject.Items.Count > 0 Then CurSelected = cmbSourceObject.SelectedIndex
        cmbSourceObject.Items.Clear()
        For Each obj As Object In SourceObjects
            If Not obj Is Nothing Then
                Dim tableName As String = "(Unknown)"
                ' FENRIZABaseClassItem objects are listed by GetTableName and others by class
                ' name; a name is added once, so several objects of one table share an entry.
                If TypeOf obj Is FENRIZABaseClassItem Then
                    tableName = CType(obj, FENRIZABaseClassItem).GetTableName
                Else
                    tableName = obj.GetType.Name  'Get the Name of the class we are dealing with
                End If
                If Not cmbSourceObject.Items.Contains(tableName) Then
                    cmbSourceObject.Items.Add(tableName)
                End If
            End If
        Next
        If cmbSourceObject.Items.Count > 0 Then cmbSourceObject.SelectedIndex = CurSelected
    End Sub

    Public Sub PopulateFieldDropDown(ByVal tObject As Object)

        cmbSourceField.Items.Clear()
        ' Clearing first means a Nothing object leaves an empty field list.
        If tObject Is Nothing Then Exit Sub

        Dim Props As System.ComponentModel.PropertyDescriptorCollection = System.ComponentModel.TypeDescriptor.GetProperties(tObject.GetType())
        For Each p As System.ComponentModel.PropertyDescriptor In Props
            ' Apply the property filter
            Dim att As System.ComponentModel.BrowsableAttribute = CType(p.Attributes(GetType(System.ComponentModel.BrowsableAttribute)), System.ComponentModel.BrowsableAttribute)
            ' Properties marked Browsable(False) are left out of the field list.
            If Not att Is Nothing _
                  And Not att.Browsable Then
                Continue For
            End If
            cmbSourceField.Items.Add(p.Name)
        Next p
    End Sub

    Public Function GetObjectFromName(ByVal psName As String) As Object
        ' Lower-casing both sides makes the match case-insensitive under the same naming rule as
        ' the combo, and the first matching object wins; for example, "Person" finds an object
        ' whose GetTableName is "PERSON".
        psName = psName.ToLower
        For Each obj As Object In SourceObjects
            Dim sName As String = "(Unknown)"
            If TypeOf obj Is FENRIZABaseClassItem Then
                sName = CType(obj, FENRIZABaseClassItem).GetTableName
            Else
                If Not obj Is Nothing Then
                    sName = obj.GetType.Name  'Get the Name of the class we are dealing with
                End If
            End If
            If sName.ToLower = psName Then Return obj
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Keeps the property grid display in step when the wrapper reports a change.
    ''' </summary>
    Private Sub _HolderValue_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _HolderValue.PropertyChanged
        pgrQuestionSettings.Refresh()
    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUp.Click
        MoveRowUp(fgQuestions.Row)
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDown.Click
        MoveRowDown(fgQuestions.Row)
    End Sub

    Public Sub MoveRowDown(ByVal piRow As Integer)
        ' Row 0 is the caption row and the last index is Rows.Count - 1, which cannot move down.
        If piRow < fgQuestions.Rows.Count - 1 Then
            SwapRows(piRow, piRow + 1)
        End If
    End Sub

    Public Sub MoveRowUp(ByVal piRow As Integer)
        ' Row 1 is the first question, so nothing can be swapped into the caption row.
        If piRow > 1 Then
            SwapRows(piRow, piRow - 1)
        End If
    End Sub

    ''' <summary>
    ''' Exchanges the two objects' RowSequence values, setting each to the other's grid index, then
    ''' rebuilds so the sort moves them. Moving row 3 up sets its object to 2 and row 2's object to
    ''' 3. The order matches a plain swap where the other rows' stored RowSequence values equal
    ''' their grid indexes. With pbRefresh False only the selection moves.
    ''' </summary>
    Public Sub SwapRows(ByVal piSourceRow As Integer, ByVal piDestRow As Integer, Optional ByVal pbRefresh As Boolean = True)
        Dim sCol As cTemplateObject = GetTemplateObj(piSourceRow)
        Dim dCol As cTemplateObject = GetTemplateObj(piDestRow)
        If Not sCol Is Nothing Then
            sCol.RowSequence = piDestRow
            If Not dCol Is Nothing Then
                dCol.RowSequence = piSourceRow
            End If
        End If
        If pbRefresh Then PopulateQAEditGrid()
        fgQuestions.Row = piDestRow
    End Sub

    Public Function GetTemplateObj(ByVal piRow As Integer) As cTemplateObject
        Dim rowObj As cTemplateObject = Nothing
        ' Returns Nothing for the caption row, for out-of-range indexes such as -1, and for rows
        ' without an object.
        If piRow > 0 AndAlso piRow < fgQuestions.Rows.Count Then
            rowObj = fgQuestions.Rows(piRow).UserData
        End If
        Return rowObj
    End Function

    Private Sub btnDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSelected.Click

        Dim noTo As cTemplateObject = GetTemplateObj(fgQuestions.Row)
        If Not noTo Is Nothing Then
            ' The deleted object stays in the collection with its flag set, and the rebuild leaves
            ' it out.
            noTo.IsDeleted = True
            'need to update all rows below current row's ColumnSequence
            Dim i As Integer = fgQuestions.Row
            ' Rows below the deleted one get ColumnSequence values counting up from the deleted
            ' row's index; deleting row 2 of rows 1-4 gives rows 3 and 4 the values 2 and 3.
            For j As Integer = fgQuestions.Row + 1 To fgQuestions.Rows.Count - 1
                Dim rowTo As cTemplateObject = GetTemplateObj(j)
                If Not rowTo Is Nothing Then
                    rowTo.ColumnSequence = i
                    i += 1
                End If
            Next
            PopulateQAEditGrid()
        End If
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim noTO As cTemplateObject = Nothing
        Dim targetTO As cTemplateObject = GetTemplateObj(fgQuestions.Row)
        ' Both a source table and a field must be chosen; otherwise nothing is added.
        If cmbSourceField.Text <> "" AndAlso cmbSourceObject.Text <> "" Then
            noTO = Template.TemplateObjects.CreateNew
            noTO.TemplateID = Template.ID
            noTO.FieldTableName = cmbSourceObject.Text
            noTO.FieldName = cmbSourceField.Text
            noTO.FieldQuestion = cmbSourceField.Text
            noTO.ObjectType = ""
            ' The new object takes the selected row's position; with no selection, Row is -1 and
            ' becomes 1.
            Dim rowSeq As Integer = fgQuestions.Row
            If rowSeq < 0 Then rowSeq = 1
            noTO.RowSequence = rowSeq
            noTO.IsRequired = False
            noTO.FieldReadOnly = False
            noTO.FieldVisible = True
            noTO.UniqueOn = False

            ' Existing objects from the selected row down are renumbered from rowSeq + 1, so the
            ' new object sorts just above the previously selected row. With questions in rows 1-3
            ' and row 2 selected, the new object gets 2, old rows 2 and 3 become 3 and 4, and row
            ' 1 keeps its value.
            Dim sequence As Integer = rowSeq + 1
            For i As Integer = rowSeq To fgQuestions.Rows.Count - 1
                Dim rowTO As cTemplateObject = GetTemplateObj(i)
                If Not rowTO Is Nothing Then
                    rowTO.RowSequence = sequence
                    sequence += 1
                End If
            Next
            PopulateQAEditGrid()
        End If
    End Sub

    Private Sub btnAddHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddHeader.Click
        Dim noTO As cTemplateObject = Nothing
        Dim targetTO As cTemplateObject = GetTemplateObj(fgQuestions.Row)

        ' Inserts and renumbers the same way as the add button but needs no chosen field; the
        ' header takes the source combo text as its table name, an empty field name and a
        ' placeholder caption that shows in column 1.
        noTO = Template.TemplateObjects.CreateNew
        noTO.TemplateID = Template.ID
        noTO.FieldTableName = cmbSourceObject.Text
        noTO.FieldName = ""
        noTO.FieldQuestion = "---HEADER---"
        noTO.ObjectType = "header"
        Dim rowSeq As Integer = fgQuestions.Row
        If rowSeq < 0 Then rowSeq = 1
        noTO.RowSequence = rowSeq
        noTO.IsRequired = False
        noTO.FieldReadOnly = False
        noTO.FieldVisible = True
        noTO.UniqueOn = False

        Dim sequence As Integer = rowSeq + 1
        For i As Integer = rowSeq To fgQuestions.Rows.Count - 1
            Dim rowTO As cTemplateObject = GetTemplateObj(i)
            If Not rowTO Is Nothing Then
                rowTO.RowSequence = sequence
                sequence += 1
            End If
        Next
        PopulateQAEditGrid()
    End Sub

End Class
