' Shows each field of a query as a question/answer row in a two-column grid and lets the user edit
' the answers in place. Setting Query rebuilds the grid with one row per query field, sorted by
' question text. Each row keeps a QueryGridItemInfo in its UserData that links the row to its
' field. RefreshRow copies a field's value into the grid, and the AfterEdit handler writes edits
' back to the field. ClearGrid disposes the row items; it runs on every rebuild and when the
' control is disposed.
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.GalsaLix
Imports FENRIZA.Court.CourtControls.CourtControlsGlobals

<Description("Custom Flex Grid (QA Style) for Query Field Based Searches")> _
<ToolboxBitmap(GetType(FENRIZAQueryQA), "QAGrid.bmp")> _
Public Class FENRIZAQueryQA
    Inherits C1.Win.C1FlexGrid.C1FlexGrid

#Region " Member Variables "
    Protected _Query As cQuery = Nothing
    Protected _QuestionColumn As C1.Win.C1FlexGrid.Column = Nothing
    Protected _AnswerColumn As C1.Win.C1FlexGrid.Column = Nothing
    Protected _HeaderRow As C1.Win.C1FlexGrid.Row = Nothing
    ''' <summary>
    ''' Each DateTime row gets a new CourtDateBox during RebuildQA, so this field ends up holding
    ''' only the last one created.
    ''' </summary>
    Protected WithEvents EditorDateBox As FENRIZADateBox = New CourtDateBox()
#End Region

    Public Sub New()
        MyBase.New()
        Me.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.ExtendLastCol = True
        Me.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.Rows.Count = 1
        Me.Rows.DefaultSize = 17
        Me.Rows.MinSize = 21
        Me.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.ShowCellLabels = True
        Me.ShowSort = False
        Me.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.StyleInfo = CourtConstants.Styles.QAGridStyle
        ' The final layout is one fixed header row plus one data row that holds the placeholder
        ' text until a query is set.
        Me.Rows.Count = 2
        Me.Cols.Count = 2
        Me.Cols.Fixed = 1
        Me.Rows.Fixed = 1
        ' Column 0 is the fixed question column; column 1 holds the editable answers.
        _QuestionColumn = Me.Cols.Item(0)
        _AnswerColumn = Me.Cols(1)
        _AnswerColumn.Sort = C1.Win.C1FlexGrid.SortFlags.None
        _HeaderRow = Me.Rows(0)
        _QuestionColumn.Caption = "Query Question"
        _AnswerColumn.Caption = "Query Answer"
        Me.Rows(1).Item(0) = ""
        Me.Rows(1).Item(1) = "Please Select a Query"
    End Sub

    Public Property Query() As cQuery
        Get
            Return _Query
        End Get
        Set(ByVal Value As cQuery)
            _Query = Value
            ' Any assignment, including Nothing or the same query, triggers a full rebuild.
            Me.RebuildQA()
        End Set
    End Property
    Public Sub RebuildQA()
        Me.SuspendLayout()
        Me.Cols.Count = 2
        ' Old row items are disposed here, before the row count changes, so no QueryGridItemInfo
        ' from the previous build is left undisposed.
        ClearGrid()
        ' Date editors from the previous build are disposed; only CourtDateBox editors are
        ' released this way.
        For Each rw As C1.Win.C1FlexGrid.Row In Me.Rows
            If TypeOf rw.Editor Is CourtDateBox Then
                rw.Editor.Dispose()
                rw.Editor = Nothing
            End If
        Next
        _QuestionColumn = Me.Cols.Item(0)
        _AnswerColumn = Me.Cols(1)
        _AnswerColumn.Sort = C1.Win.C1FlexGrid.SortFlags.None
        _HeaderRow = Me.Rows(0)
        _QuestionColumn.Caption = "Question"
        _AnswerColumn.Caption = "Answer"
        _HeaderRow.Item(0) = "Question"
        _HeaderRow.Item(1) = "Answer"
        If (Not Me.Query Is Nothing) Then
            ' One header row plus one row per field, so a query with 3 fields gives 4 rows.
            Me.Rows.Count = Me.Query.QueryFields.Count + 1
            ' The fields are sorted before the loop, so indx follows question order and row n
            ' holds the n-th sorted field.
            Me.Query.QueryFields.Sort("FieldQuestion")
            Dim indx As Integer = 1
            For Each _queryfield As cQueryField In Me.Query.QueryFields
                Dim _row As C1.Win.C1FlexGrid.Row = Me.Rows(indx)
                Dim _qga As New QueryGridItemInfo(_queryfield, _row.Index)
                _row.UserData = _qga
                _row.StyleDisplay.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                _row.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

                Dim _curstyle As C1.Win.C1FlexGrid.CellStyle = Nothing

                _row.Item(0) = _qga.QueryField.FieldQuestion
                _row.DataType = _qga.ValueType
                ' A field named "DOB" with ID 7 gives the style name "DOB_7". An existing style
                ' with that name is reused rather than added again.
                Dim stylename As String = _qga.QueryField.FieldName & "_" & _qga.QueryField.ID.ToString
                _curstyle = Me.Styles.Item(stylename)

                If (_curstyle Is Nothing) Then _curstyle = Me.Styles.Add(stylename)
                _curstyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                If (_qga.ValueType Is GetType(DateTime)) Then
                    EditorDateBox = New CourtDateBox()
                    _row.Editor = EditorDateBox
                End If
                If (_qga.ValueType Is GetType(Boolean)) Then
                    _curstyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.LeftCenter
                End If
                _row.AllowEditing = True
                ' Non-string rows get their own style, "RowEdit_" plus the row number. It copies
                ' the field style and adds the row's data type, and it is applied only to the
                ' answer cell.
                If (Not _row.DataType Is GetType(String)) Then
                    Dim rowstylename As String = "RowEdit_" & indx.ToString
                    Dim newstyle As C1.Win.C1FlexGrid.CellStyle = Me.Styles.Add(rowstylename)
                    newstyle.ParseString(_curstyle.BuildString())
                    newstyle.DataType = _row.DataType
                    Me.SetCellStyle(_row.Index, 1, newstyle)
                End If
                indx += 1
            Next
            Me.AutoSizeCol(0)
            Me.AutoSizeCol(1)
            ' When the query has no fields, Rows.Count is 1. Skipping the refresh then keeps
            ' RefreshAllValues from calling back into RebuildQA.
            If (Me.Rows.Count > 1) Then Me.RefreshAllValues()
            Me.ResumeLayout(True)
        Else
            ' With no query, the grid returns to the single placeholder row.
            Me.Rows.Count = 2
            Me.Rows(1).Item(1) = "Please Select a Query"
            Me.ResumeLayout(True)
        End If
    End Sub
    Public Sub RefreshAllValues()
        ' A grid with only the header row has nothing to refresh, so it is rebuilt instead.
        If (Me.Rows.Count <= 1) Then
            RebuildQA()
            Exit Sub
        End If
        Dim _row As C1.Win.C1FlexGrid.Row = Nothing
        Me.SuspendLayout()
        For i As Integer = 1 To Me.Rows.Count - 1
            Me.RefreshRow(i)
        Next
        Me.ResumeLayout(True)
    End Sub
    ''' <summary>
    ''' nRowIndex must be a data row (1 or higher). The answer cell is filled from the field value
    ''' held by the row's QueryGridItemInfo.
    ''' </summary>
    Public Sub RefreshRow(ByVal nRowIndex As Integer)
        Dim _row As C1.Win.C1FlexGrid.Row = Me.Rows(nRowIndex)
        Dim _qqa As QueryGridItemInfo = CType(_row.UserData, QueryGridItemInfo)
        ' A row without item info is shown in red with a marker and locked against editing.
        If (_qqa Is Nothing) Then
            _row.Item(1) = "{No QueryGridItemInfo!}"
            _row.StyleDisplay.ForeColor = Color.Red
            _row.AllowEditing = False
            Exit Sub
        End If
        If (_qqa.ValueType Is GetType(DateTime)) Then
            ' CDate of Nothing returns the default DateTime, which equals Nothing. An unset date
            ' therefore shows as an empty cell rather than the default date.
            Dim dateval As DateTime = CDate(_qqa.Value)
            If (dateval = Nothing) Then
                _row.Item(1) = Nothing
            Else
                _row.Item(1) = dateval
            End If
        Else
            _row.Item(1) = _qqa.Value()
        End If
    End Sub
    Public Sub ClearGrid()
        If Not Me.IsDisposed Then
            For Each rw As C1.Win.C1FlexGrid.Row In Me.Rows
                If Not rw.UserData Is Nothing Then
                    ' All non-null UserData is cast to QueryGridItemInfo, so any other object
                    ' stored there would make this cast throw.
                    CType(rw.UserData, QueryGridItemInfo).Dispose()
                End If
                rw.UserData = Nothing
            Next
        End If
    End Sub

#Region " Event Handlers "

#Region " Grid Events "
    Private Sub FENRIZAQueryQAGrid_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles MyBase.AfterEdit
        ' Edits that arrive while the control is being torn down are ignored.
        If Me.Disposing = True Or Me.IsDisposed = True Then Exit Sub
        Dim _qqa As QueryGridItemInfo = CType(Me.Rows(e.Row).UserData, QueryGridItemInfo)
        Try
            ' The edited cell value goes straight into the query field. Any failure, including a
            ' row without item info, is logged as a warning instead of being raised.
            _qqa.Value = Me.Rows(e.Row).Item(1)
            If Me.Rows(e.Row).DataType Is GetType(DateTime) Then
                ' After a date is entered, the cursor moves down one row unless the edit was on
                ' the last row.
                If Me.Row < Me.Rows.Count - 1 Then Me.Row += 1
            End If
        Catch ex As Exception
            CourtControlsGlobals.Globals.LogMessage("Error setting value to object on Query QA grid. Row# " & e.Row & " - " & ex.Message, ex, TraceEventType.Warning, False)
        End Try
    End Sub
#End Region

#End Region

#Region " Query QA Grid Item Class "
    ''' <summary>
    ''' Links one grid row to one query field. It resolves the field's type name once and passes
    ''' reads and writes of the value through to the field.
    ''' </summary>
    Public Class QueryGridItemInfo
        Implements IDisposable

#Region " Member Variables "
        Private _BaseQueryField As cQueryField = Nothing
        Private _FieldSystemType As Type = Nothing
        Private _RowIndex As Integer = 0
#End Region


#Region " Base Query Item Information Properties "
        Public Property QueryField() As cQueryField
            Get
                Return Me._BaseQueryField
            End Get
            Set(ByVal value As cQueryField)
                ' The type is reset first, so assigning Nothing leaves ValueType as Nothing.
                _FieldSystemType = Nothing
                Me._BaseQueryField = value
                If Not value Is Nothing Then
                    ' If the type name can't be resolved, Type.GetType returns Nothing and
                    ' ValueType is Nothing.
                    _FieldSystemType = Type.GetType(value.FieldSystemType)
                End If
            End Set
        End Property
        Public Property Value() As Object
            Get
                ' With no field attached, reads return Nothing and writes are silently dropped.
                If Not QueryField Is Nothing Then
                    Return QueryField.FieldValue
                Else
                    Return Nothing
                End If
            End Get
            Set(ByVal data As Object)
                If Not QueryField Is Nothing Then
                    QueryField.FieldValue = data
                End If
            End Set
        End Property
        Public ReadOnly Property ValueType() As System.Type
            Get
                Return _FieldSystemType
            End Get
        End Property
#End Region


        Public Sub New(ByVal pQueryField As cQueryField, ByVal pRowIndex As Integer)
            _RowIndex = pRowIndex
            QueryField = pQueryField
        End Sub
        ''' <summary>
        ''' Only the reference to the field is released; the field itself and its value are left
        ''' untouched.
        ''' </summary>
        Public Sub Dispose() Implements System.IDisposable.Dispose
            Me._BaseQueryField = Nothing
            GC.SuppressFinalize(Me)
        End Sub
    End Class
#End Region

#Region " IDisposable Implementation "
    ''' <summary>
    ''' Row items are cleared while the rows still exist, before the base grid releases them.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ClearGrid()
        MyBase.Dispose(disposing)
    End Sub
#End Region


End Class
