' Shows the motions of one case in a flex grid, one row per motion, with each row's motion object
' kept in its UserData. Assigning CaseMotions saves the previous collection and rebuilds through
' SetupDisplay, which fills four combo editors, empties the grid and reloads it. Editing runs
' through StartEdit, which preselects the stored ID in the combo, and then AfterEdit, which writes
' the chosen ID or comment back to SelectedMotion. The conditions column opens a dialog instead of
' editing inline. SelectedMotion follows the current grid row and is shared by the edit handlers
' and by add and delete, which both end by rebuilding the whole grid.
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCaseMotions
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC


#Region "Declares"
    ''' <summary>
    ''' Values are used directly as grid column indexes, so their order must match the grid's column
    ''' layout, with Fixed at position 0.
    ''' </summary>
    Private Enum fgcol
        Fixed           'fixed
        MotionType   'motion type desc
        MotionBy         'motion by desc
        MotionResult    'motion result desc
        CaseEventID      'case event id
        Conditions       'motion conditions
        [Comment]
    End Enum

    ''' <summary>
    ''' Collection currently shown; replace it through the CaseMotions property so the old one is
    ''' saved first.
    ''' </summary>
    Private WithEvents _caseMotions As Court.Business.cCaseMotions = Nothing
    ''' <summary>
    ''' The four combo editors are owned by this control, attached to grid columns in SetupEditors
    ''' and disposed when the control is disposed.
    ''' </summary>
    Private _motionTypeEditor As New ComboBox
    Private _motionByEditor As New ComboBox
    Private _motionResultEditor As New ComboBox
    Private _caseEventEditor As New ComboBox
    ''' <summary>
    ''' Set from the row's UserData on each row change; Nothing when the new row is a fixed row or
    ''' past the last row.
    ''' </summary>
    Private Property SelectedMotion As Court.Business.cCaseMotion = Nothing
    ''' <summary>
    ''' Guards BeforeEdit against re-entry while the conditions dialog is open.
    ''' </summary>
    Private _EditingConditions As Boolean = False
#End Region

#Region "New, Close"
    Public Sub New(ByVal pcase As cCase)
        ' The base class receives the collection before the designer components exist.
        MyBase.New(If(pcase IsNot Nothing, pcase.CaseMotions, Nothing))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If pcase IsNot Nothing Then
            Me.CaseMotions = pcase.CaseMotions
        Else
            Me.CaseMotions = Nothing
            ' Assigning Nothing here leaves the field unchanged, so the setter skips its rebuild;
            ' SetupDisplay is called directly to build blank editors and an empty grid.
            Me.SetupDisplay()
        End If
    End Sub
    Private Sub ucCaseMotions_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        _caseMotions = Nothing
        _motionTypeEditor.Dispose()
        _motionByEditor.Dispose()
        _motionResultEditor.Dispose()
        _caseEventEditor.Dispose()
    End Sub
#End Region

#Region "Properties"
    Public Property CaseMotions As cCaseMotions
        Get
            Return _caseMotions
        End Get
        Set(value As cCaseMotions)
            ' Saves on every assignment, even when the same collection is assigned again.
            If _caseMotions IsNot Nothing Then _caseMotions.Save()
            ' Rebuilds only for a different instance, so reassigning the same collection keeps the
            ' grid as it is.
            If _caseMotions IsNot value Then
                _caseMotions = value
                Me.SetupDisplay()
            End If
        End Set
    End Property
#End Region

#Region "Interface"

    ''' <summary>
    ''' Only cCase arguments are handled; any other item type leaves the control unchanged.
    ''' ClassObject is kept in step with CaseMotions for the base class.
    ''' </summary>
    Public Overrides Sub RefreshControl(ByVal scase As FENRIZABaseClassItem)
        If TypeOf scase Is cCase Then
            Dim selectedCase As cCase = DirectCast(scase, cCase)
            If selectedCase IsNot Nothing Then
                CaseMotions = selectedCase.CaseMotions
                ClassObject = selectedCase.CaseMotions
            Else
                CaseMotions = Nothing
                ClassObject = Nothing
            End If
            MyBase.Refresh()
        End If
    End Sub

#End Region

#Region "Setup Display"
    ''' <summary>
    ''' Each list starts with a blank item of value 0, so 0 stands for no selection in every column.
    ''' Types, bys and case events come from the parent case; results come from the global list.
    ''' </summary>
    Private Sub SetupEditors()
        'motion type description
        Dim types As New List(Of cComboItem)
        Dim item As cComboItem = Nothing
        types.Add(New cComboItem("", 0))
        If Not Me.CaseMotions Is Nothing Then
            Dim motionTypes As List(Of cMotionType) = Me.CaseMotions.ParentCase.GetMotionTypes()
            For Each mt As cMotionType In motionTypes
                item = New cComboItem(mt.Description, mt.MotionTypeID)
                types.Add(item)
            Next
            motionTypes.Clear()
        End If
        With _motionTypeEditor
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = types
        End With

        'motion by description
        Dim bys As New List(Of cComboItem)
        bys.Add(New cComboItem("", 0))
        If Not Me.CaseMotions Is Nothing Then
            Dim motionBys As List(Of cMotionBy) = Me.CaseMotions.ParentCase.GetMotionBys()
            For Each mb As cMotionBy In motionBys
                item = New cComboItem(mb.Description, mb.MotionByID)
                bys.Add(item)
            Next
            motionBys.Clear()
        End If
        With _motionByEditor
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = bys
        End With

        'motion result description
        Dim results As New List(Of cComboItem)
        results.Add(New cComboItem("", 0))
        ' Results do not depend on the case, so they are listed even when CaseMotions is Nothing,
        ' sorted by description first.
        Globals.MotionResults.Sort("Description")
        For Each mr As cMotionResult In Globals.MotionResults
            item = New cComboItem(mr.Description, mr.MotionResultID)
            results.Add(item)
        Next
        With _motionResultEditor
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = results
        End With

        'case event descriptions
        Dim events As List(Of cComboItem) = Nothing
        If Not Me.CaseMotions Is Nothing Then
            events = Me.CaseMotions.ParentCase.CaseEventComboItems()
        Else
            events = New List(Of cComboItem)
        End If
        ' Puts the blank entry first, matching the other three editors.
        events.Insert(0, New cComboItem("", 0))
        With _caseEventEditor
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = events
        End With

        'assign dropdowns to grid
        fg.Cols(fgcol.MotionType).Editor = _motionTypeEditor
        fg.Cols(fgcol.MotionBy).Editor = _motionByEditor
        fg.Cols(fgcol.MotionResult).Editor = _motionResultEditor
        fg.Cols(fgcol.CaseEventID).Editor = _caseEventEditor
    End Sub

    ''' <summary>
    ''' Editors must be filled before LoadFG, because the rows and later edits rely on the current
    ''' lists.
    ''' </summary>
    Private Sub SetupDisplay()
        Me.SetupEditors()
        Me.ClearFG()
        Me.LoadFG()
    End Sub

    ''' <summary>
    ''' The dialog edits SelectedMotion directly; on OK the cell shows the conditions with pipes
    ''' turned into semicolons, so "a|b" shows as "a;b". On cancel the cell is left alone.
    ''' </summary>
    Private Sub ShowConditionEditor()
        Using f As New frmEditMotionConditions(SelectedMotion)
            If f.ShowDialog = DialogResult.OK Then
                'set the grid value if we did something
                fg.Rows(fg.Row).Item(fgcol.Conditions) = SelectedMotion.Conditions.Replace("|", ";")
            End If
        End Using
    End Sub

#End Region

#Region "Flex Grid"
    ''' <summary>
    ''' True once the grid is disposed or disposing; every row check goes through this.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function
    ''' <summary>
    ''' With one fixed row and three motions, Count is 4 and only indexes 1 to 3 pass; 0 and 4 are
    ''' rejected.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Bugoff() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1
    End Function

    Private Sub ClearFG()
        If Bugoff() Then Exit Sub
        ' Detaches the motion objects before the rows are dropped.
        For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            fg.Rows(i).UserData = Nothing
        Next
        ' Keeps only the fixed header rows.
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub LoadFG()
        Dim row As Row
        If Me.CaseMotions IsNot Nothing Then
            ' Sorting by CreateDate puts newly added motions last.
            Me.CaseMotions.Sort("CreateDate")
            For Each cm As cCaseMotion In Me.CaseMotions
                row = fg.Rows.Add
                row.UserData = cm
                RefreshRow(row.Index)
            Next
        End If
        ' Clears the selection, then selects the first data row when there is one; with no motions
        ' the row stays at -1.
        fg.Row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then fg.Row = fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Writes display descriptions only; the IDs stay on the motion object, and the combo editors
    ''' translate between the two.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then Exit Sub
        With fg.Rows(index)
            Dim md As cCaseMotion = TryCast(.UserData, cCaseMotion)
            If md IsNot Nothing Then
                'set each column from here
                .Item(fgcol.MotionType) = md.MotionTypeDescription
                .Item(fgcol.MotionBy) = md.MotionByDescription
                .Item(fgcol.MotionResult) = md.MotionResultDescription
                .Item(fgcol.CaseEventID) = md.CaseEventICPDescription
                ' Conditions are shown with pipes turned into semicolons, the same way
                ' ShowConditionEditor writes them.
                .Item(fgcol.Conditions) = md.Conditions.Replace("|", ";")
                .Item(fgcol.Comment) = md.Comment
            End If
        End With
    End Sub

    ''' <summary>
    ''' Changes go to SelectedMotion rather than to e.Row's UserData, so this relies on the edited
    ''' row being the current row. Combo columns take the editor's SelectedValue, which is 0 for the
    ''' blank item.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If IndexOutOfRange(e.Row) Then Return
        If SelectedMotion Is Nothing Then Exit Sub
        With SelectedMotion
            'capture changed values
            Select Case e.Col
                Case fgcol.MotionType
                    .MotionTypeID = CIntFromObj(Me._motionTypeEditor.SelectedValue)
                Case fgcol.MotionBy
                    .MotionByID = CIntFromObj(Me._motionByEditor.SelectedValue)
                Case fgcol.MotionResult
                    .MotionResultID = CIntFromObj(Me._motionResultEditor.SelectedValue)
                Case fgcol.CaseEventID
                    .CaseEventID = CIntFromObj(Me._caseEventEditor.SelectedValue)
                Case fgcol.Conditions
                    'we only use the editor!
                    fg.FinishEditing()
                Case fgcol.Comment
                    ' Comment is the only column read back from the cell text itself.
                    .Comment = StringFromObject(fg.Rows(e.Row).Item(fgcol.Comment))
            End Select
        End With
    End Sub

    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        ' Only the top row of the new range, r1, decides the selected motion.
        If IndexOutOfRange(e.NewRange.r1) Then
            Me.SelectedMotion = Nothing
        Else
            Me.SelectedMotion = TryCast(fg.Rows(e.NewRange.r1).UserData, cCaseMotion)
        End If
    End Sub

    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        Try
            'security check, never allow!
            If Me.ReadOnly Then
                e.Cancel = True
                Exit Sub
            End If

            If IndexOutOfRange(e.Row) OrElse _EditingConditions Then Exit Sub
            Select Case e.Col
                Case fgcol.Conditions
                    _EditingConditions = True
                    ' The dialog takes the place of inline editing, and the inline edit is then
                    ' cancelled.
                    Me.ShowConditionEditor()
                    e.Cancel = True
            End Select
        Catch ex As Exception
            ' Errors from the dialog are reported here, and the Finally block still clears the
            ' flag.
            ShowError(ex, "")
        Finally
            ' Also runs on the read-only early exit, so the flag can never stay set.
            _EditingConditions = False
        End Try
    End Sub

    ''' <summary>
    ''' Preselects the motion's stored ID so the dropdown opens on the current value and AfterEdit
    ''' reads it back unchanged if the user picks nothing.
    ''' </summary>
    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        If SelectedMotion Is Nothing Then Exit Sub
        Select Case e.Col
            Case fgcol.MotionType
                Me._motionTypeEditor.SelectedValue = SelectedMotion.MotionTypeID
            Case fgcol.MotionBy
                Me._motionByEditor.SelectedValue = SelectedMotion.MotionByID
            Case fgcol.MotionResult
                Me._motionResultEditor.SelectedValue = SelectedMotion.MotionResultID
            Case fgcol.CaseEventID
                Me._caseEventEditor.SelectedValue = SelectedMotion.CaseEventID
        End Select
    End Sub
#End Region

#Region "Menu"
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        ' Clicks are ignored entirely in read-only mode, so neither add nor delete runs.
        If Me.ReadOnly Then Exit Sub
        'need name of tool that was clicked
        Dim toolClicked As String = e.ClickedItem.Name

        ' Tools are matched by item name rather than by reference.
        If toolClicked = Me.btnAdd.Name Then
            Me.AddMotion()
        ElseIf toolClicked = Me.btnDelete.Name Then
            Me.DeleteMotion()
        End If
    End Sub

    ''' <summary>
    ''' Creates and saves a motion, then rebuilds everything; does nothing when no collection is
    ''' assigned.
    ''' </summary>
    Private Sub AddMotion()
        If Me.CaseMotions IsNot Nothing Then
            Me.CaseMotions.CreateNew()
            Me.CaseMotions.Save()
            Me.SetupDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Needs a selected row and a Yes confirmation, then reloads the grid so the deleted motion's
    ''' row goes away.
    ''' </summary>
    Private Sub DeleteMotion()
        If SelectedMotion Is Nothing Then
            MessageBox.Show("Please select a motion!", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If MessageBox.Show("Are you sure you wish to delete this motion?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                SelectedMotion.Delete(True)
                Me.SetupDisplay()
            End If
        End If
    End Sub

#End Region

End Class
