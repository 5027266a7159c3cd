' A user control that shows a case's motions in one grid and lets the user edit the selected
' motion through combo boxes and text boxes beneath it. Setting MainCase fills the editor combos
' first, then rebuilds the grid's row list from the case's motions plus one blank "add" row.
' Selecting a row copies that motion into the editors and fills a second grid with every charge of
' the case. Editor changes are saved to the motion at once, or create a new motion when the blank
' row is selected. The shared _updating flag is raised while the code fills the editors itself, so
' those changes are not saved. Clicks and edits in the charges grid save links and bond amounts to
' the business objects directly.
Imports FENRIZA.Court.Business

Public Class ucMotions
    ' Shows the motions entered for the case.
    ' It is a grid a common area, with edit areas at the bottom for modifying a motion.

    Sub New(currentEvent As cEvent, UpdateTab As System.Action)

        ' This call is required by the designer.
        InitializeComponent()

        fgMotions.SetGridColorsICP()
        fgCharges.SetGridColorsICP()
        _currentEvent = currentEvent
        _updateTab = UpdateTab
        ' The grid stays bound to this one BindingSource; SetupDisplay later swaps its DataSource
        ' and resets its bindings, rather than rebinding the grid.
        fgMotions.DataSource = _motionBinding

    End Sub

    ' Set in from the tab object.
    Private _case As cCase = Nothing
    ''' <summary>
    ''' Lets the MainCase setter rebuild even when a case with the same CaseID is assigned again.
    ''' The setter never clears it, so it stays in effect until the caller resets it.
    ''' </summary>
    Public Property ForceReload() As Boolean
        Get
            Return _ForceReload
        End Get
        Set(value As Boolean)
            _ForceReload = value
        End Set
    End Property
    Dim _ForceReload As Boolean

    Public Property MainCase() As cCase
        Get
            Return _case
        End Get
        Set(value As cCase)
            ' Setting Nothing does nothing. Setting the same case again does nothing unless
            ' ForceReload is true. The editors are filled before the grid is rebuilt, so the combos already have
            ' their items when the first row is selected and its values are copied into them.
            If Not (value Is Nothing OrElse (_case IsNot Nothing AndAlso _case.CaseID = value.CaseID)) OrElse (ForceReload AndAlso value IsNot Nothing) Then
                ' The editors are blanked under the _updating guard before the case changes, so
                ' stale values from the previous case cannot be saved into the new one.
                ClearAddEdit()
                _case = value
                SetupEditors()
                ' With its default arguments, this rebuilds the row list from the new case and
                ' appends the blank add row.
                SetupDisplay()
            End If
        End Set
    End Property

    ' Create a class holds a motion and a screen rows worth of data plus
    ' handles newRow binding easily.
    Public Class MotionEntry
        ''' <summary>
        ''' Nothing marks the blank "add" row; each display property then returns an empty string,
        ''' so that row shows as empty in the grid.
        ''' </summary>
        Public Property Motion() As Court.Business.cCaseMotion
        Public ReadOnly Property [Type]() As String
            Get
                Return If(Motion IsNot Nothing, Motion.MotionTypeDescription, String.Empty)
            End Get
        End Property
        Public ReadOnly Property [By]() As String
            Get
                Return If(Motion IsNot Nothing, Motion.MotionByDescription, String.Empty)
            End Get
        End Property
        Public ReadOnly Property Result() As String
            Get
                Return If(Motion IsNot Nothing, Motion.MotionResultDescription, String.Empty)
            End Get
        End Property
        Public ReadOnly Property [Event]() As String
            Get
                Return If(Motion IsNot Nothing, Motion.CaseEventICPDescription, String.Empty)
            End Get
        End Property
        Public ReadOnly Property Conditions() As String
            Get
                Return If(Motion IsNot Nothing, Motion.Conditions, String.Empty)
            End Get
        End Property
        Public ReadOnly Property Comment() As String
            Get
                Return If(Motion IsNot Nothing, Motion.Comment, String.Empty)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' The rows behind the grid, in grid order; the last entry may be the blank add row.
    ''' </summary>
    Private _motionList As List(Of MotionEntry) = Nothing
    Private _currentEvent As cEvent = Nothing
    Private _updateTab As System.Action
    ''' <summary>
    ''' While True, ValueChanged ignores editor events. It is set while editors or the grid are
    ''' filled by code.
    ''' </summary>
    Private _updating As Boolean = False
    Private _motionBinding As New BindingSource

    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        ' Row 0 is the header row, so only data rows are considered.
        If fgMotions.Row > 0 Then
            Dim selectedEntry As MotionEntry = TryCast(fgMotions.Rows(fgMotions.Row).DataSource, MotionEntry)
            ' The blank add row has no Motion, so there is nothing to remove from it.
            If selectedEntry IsNot Nothing AndAlso selectedEntry.Motion IsNot Nothing Then
                ' Remove the motion from the list and from the case.
                _motionList.Remove(selectedEntry)
                selectedEntry.Motion.Delete(True)
                ' Update the tab with how many motions,
                ' update the screen without clearing add/edit, and
                ' clear add/edit before the display is updated so the reselected row fills it;
                ' therefore removing the motion from the motions screen.
                _updateTab()
                ClearAddEdit()
                ' (False, False) keeps the current list, which no longer has the removed entry but
                ' still has its blank row. It adds no second blank row, then rebinds and reselects
                ' the first data row.
                SetupDisplay(False, False)
            End If
        End If
    End Sub
    ' On grid selection change either load add/edit with selected motion data (non-add) 
    ' or clear add/edit and return it to the non-edited "add" mode.
    Private Sub Grid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgMotions.AfterSelChange
        If fgMotions.Row > 0 Then
            Dim selectedEntry As MotionEntry = TryCast(fgMotions.Rows(fgMotions.Row).DataSource, MotionEntry)
            ' The motion's values go into the editors under the _updating guard, so setting them
            ' does not trigger a save back into the same motion.
            Try
                _updating = True
                If selectedEntry IsNot Nothing Then
                    If selectedEntry.Motion IsNot Nothing Then
                        With selectedEntry.Motion
                            ' Setting SelectedValue relies on the combos having been filled by
                            ' SetupEditors, whose items use Value as the ValueMember.
                            TypeComboBox.SelectedValue = .MotionTypeID
                            ByComboBox.SelectedValue = .MotionByID
                            ResultComboBox.SelectedValue = .MotionResultID
                            CommentTextBox.Text = .Comment
                            ConditionsTextBox.Text = .Conditions
                        End With
                        LoadFgCharges(selectedEntry.Motion)

                        ' The flag is lowered here before the early Return, and again in Finally.
                        _updating = False
                        Return
                    Else
                        LoadFgCharges(selectedEntry.Motion)
                    End If
                Else
                    ' A row with no entry, or the blank add row, empties the charges grid and
                    ' leaves the editors blank, ready for a new motion.
                    LoadFgCharges(Nothing)
                End If
                ClearAddEdit()
            Finally
                _updating = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on any combo selection change and when either text box is validated. Each run writes
    ''' the whole editor state, not just the control that changed.
    ''' </summary>
    Private Sub ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TypeComboBox.SelectedValueChanged,
        ByComboBox.SelectedValueChanged, ResultComboBox.SelectedValueChanged, CommentTextBox.Validated,
        ConditionsTextBox.Validated

        'If sender is Nothing then this is called as a "ValueChanged" manually while setting the screen up
        ' and we do not want to save stuff to the db.
        If Not _updating AndAlso sender IsNot Nothing Then
            ' Get the selected motion entry from the grid.
            If fgMotions.Row > 0 Then
                ' selected motion entry
                Dim selectedEntry As MotionEntry = TryCast(fgMotions.Rows(fgMotions.Row).DataSource, MotionEntry)
                ' The ID of the saved motion is kept so its row can be reselected after the grid
                ' is rebuilt.
                Dim newmotionID As Int32 = 0
                Dim newMotion As Boolean = False
                If selectedEntry IsNot Nothing Then
                    If selectedEntry.Motion IsNot Nothing Then
                        With selectedEntry.Motion
                            ' When no item is selected, SelectedValue is Nothing and
                            ' Convert.ToInt32 gives 0, the same value as the leading blank combo
                            ' item.
                            .MotionTypeID = Convert.ToInt32(TypeComboBox.SelectedValue)
                            .MotionByID = Convert.ToInt32(ByComboBox.SelectedValue)
                            .MotionResultID = Convert.ToInt32(ResultComboBox.SelectedValue)
                            .Comment = CommentTextBox.Text
                            .Conditions = ConditionsTextBox.Text
                            .Save()
                        End With
                        newmotionID = selectedEntry.Motion.CaseMotionID
                    Else
                        ' The blank add row was being edited, so a new motion is created in the
                        ' case's collection and filled from the editors.
                        Dim createdMotion As cCaseMotion = MainCase.CaseMotions.CreateNew
                        With createdMotion
                            .MotionTypeID = Convert.ToInt32(TypeComboBox.SelectedValue)
                            .MotionByID = Convert.ToInt32(ByComboBox.SelectedValue)
                            .MotionResultID = Convert.ToInt32(ResultComboBox.SelectedValue)
                            ' The new motion is linked to the case event whose EventID matches the
                            ' event passed to the constructor.
                            .CaseEventID = MainCase.CaseEvents.FirstOrDefault(Function(x) x.EventID = _currentEvent.EventID).CaseEventID
                            .Comment = CommentTextBox.Text
                            .Conditions = ConditionsTextBox.Text
                            .Save()
                        End With
                        newmotionID = createdMotion.CaseMotionID
                        ' The entry stops being the blank row. newMotion then makes SetupDisplay
                        ' append a fresh blank row after it.
                        selectedEntry.Motion = createdMotion
                        newMotion = True
                    End If
                    ' The list is kept, not rebuilt. For example, two motions plus a blank row
                    ' that just became a third motion end up as three motions plus a new blank
                    ' row.
                    SetupDisplay(False, newMotion)
                    ' Update the tab with how many motions,
                    _updateTab()
                    ' SetupDisplay leaves the first data row selected, so the saved motion's row
                    ' is found by ID and selected again.
                    If newmotionID > 0 Then
                        Dim rowEntry As MotionEntry = Nothing
                        ' Enumerate the rows and select the row of the saved motion
                        For Each r As C1.Win.C1FlexGrid.Row In fgMotions.Rows
                            ' Index 0 is the header row and has no entry.
                            If r.Index > 0 Then
                                rowEntry = TryCast(r.DataSource, MotionEntry)
                                If rowEntry IsNot Nothing AndAlso Not rowEntry.Motion Is Nothing Then
                                    If rowEntry.Motion.CaseMotionID = newmotionID Then
                                        fgMotions.Row = r.Index
                                        Exit For
                                    End If
                                End If
                            End If
                        Next

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' SelectedIndex -1 leaves each combo with no selection. The guard keeps these changes from
    ''' being saved.
    ''' </summary>
    Public Sub ClearAddEdit()
        _updating = True
        TypeComboBox.SelectedIndex = -1
        ByComboBox.SelectedIndex = -1
        EventComboBox.SelectedIndex = -1
        ResultComboBox.SelectedIndex = -1
        CommentTextBox.Text = String.Empty
        ConditionsTextBox.Text = String.Empty
        _updating = False
    End Sub
    ''' <summary>
    ''' selectAddRow rebuilds the list from MainCase.CaseMotions and rebinds it; newRow appends a
    ''' blank add row. Both default to True for a full reload. Existing rows keep their entries when
    ''' selectAddRow is False.
    ''' </summary>
    Private Sub SetupDisplay(Optional selectAddRow As Boolean = True, Optional newRow As Boolean = True)
        _updating = True
        If selectAddRow Then
            _motionList = MainCase.CaseMotions.Select(Function(x) New MotionEntry With {.Motion = x}).ToList
        End If
        If newRow Then
            _motionList.Add(New MotionEntry With {.Motion = Nothing})
        End If
        If selectAddRow Then
            _motionBinding.DataSource = _motionList
        End If
        If selectAddRow Then
            ' On a full reload, the last row, the blank add row, is selected first, before the
            ' selection is moved below.
            fgMotions.Row = fgMotions.Rows.Count - 1
        End If
        _motionBinding.ResetBindings(False)
        fgMotions.Refresh()
        ' Clearing the selection first means the next assignment is a real change of row, so the
        ' grid can raise AfterSelChange and refill the editors even if the first row was already
        ' selected.
        fgMotions.Row = -1
        ' With one fixed row, two motions and a blank row, the grid has four rows and row 1, the
        ' first motion, is selected.
        If fgMotions.Rows.Count >= fgMotions.Rows.Fixed Then
            fgMotions.Row = fgMotions.Rows.Fixed
        End If
        _updating = False
    End Sub
    ''' <summary>
    ''' Each combo gets a list of cComboItem whose first item is blank with value 0, so 0 stands for
    ''' "none" in the saved IDs.
    ''' </summary>
    Private Sub SetupEditors()

        _updating = True
        ' Update Type combo
        Dim listSrc As New List(Of cComboItem)

        Dim componentItem As cComboItem = Nothing
        listSrc.Add(New cComboItem("", 0))
        ' Type and By choices come from the case and are only filled when its CaseMotions
        ' collection exists; otherwise the combo holds only the blank item.
        If MainCase.CaseMotions IsNot Nothing Then
            Dim types As List(Of cMotionType) = MainCase.GetMotionTypes
            For Each t As cMotionType In types
                componentItem = New cComboItem(t.Description, t.MotionTypeID)
                listSrc.Add(componentItem)
            Next
            types.Clear()
        End If

        With TypeComboBox
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = listSrc
        End With

        ' Update By combo

        listSrc = New List(Of cComboItem)
        listSrc.Add(New cComboItem("", 0))
        If MainCase.CaseMotions IsNot Nothing Then
            Dim mby As List(Of cMotionBy) = MainCase.GetMotionBys
            For Each m As cMotionBy In mby
                componentItem = New cComboItem(m.Description, m.MotionByID)
                listSrc.Add(componentItem)
            Next
            mby.Clear()
        End If
        With ByComboBox
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = listSrc
        End With

        ' Update Result combo
        listSrc = New List(Of cComboItem)
        listSrc.Add(New cComboItem("", 0))
        ' Results come from Globals rather than from the case, ordered by Description before they
        ' are copied.
        Globals.MotionResults.Sort("Description")
        For Each mr As cMotionResult In Globals.MotionResults
            componentItem = New cComboItem(mr.Description, mr.MotionResultID)
            listSrc.Add(componentItem)
        Next
        With ResultComboBox
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = listSrc
        End With
        ' Update event combo
        Dim list As List(Of cComboItem) = Nothing
        If MainCase.CaseMotions IsNot Nothing Then
            list = MainCase.CaseEventComboItems
        Else
            list = New List(Of cComboItem)
        End If
        ' The blank item goes in front of the event list, in the same way as for the other combos.
        list.Insert(0, New cComboItem("", 0)) ' Add a blank entry
        With EventComboBox
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = list
        End With
        _updating = False
        ' These two named styles are what RefreshRow applies to the Link column to show whether a
        ' charge is linked.
        Dim style As C1.Win.C1FlexGrid.CellStyle = fgCharges.Styles.Add("Checked")
        With style
            .Display = C1.Win.C1FlexGrid.DisplayEnum.Stack
            .BackgroundImage = My.Resources.Resources.Check2_24
            .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            .BackColor = Color.DarkGray
            .Border.Color = Color.Gray
        End With
        style = fgCharges.Styles.Add("NotChecked")
        With style
            .Display = C1.Win.C1FlexGrid.DisplayEnum.Stack
            .BackgroundImage = Nothing
            .BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
            .BackColor = Color.DarkGray
            .Border.Color = Color.Gray
        End With
    End Sub

    ''' <summary>
    ''' True when the charges grid is missing or being disposed. Every routine that touches that
    ''' grid returns early in that case.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return fgCharges Is Nothing OrElse fgCharges.IsDisposed OrElse fgCharges.Disposing
    End Function

    ''' <summary>
    ''' True when the grid is gone, or the index is a header row or past the last row. With one
    ''' fixed row and four rows in all, index 0 or 4 gives True, while 1 to 3 give False.
    ''' Short-circuiting skips the row checks when the grid is gone.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Not (Not BugOff() AndAlso index >= fgCharges.Rows.Fixed) OrElse Not (index < fgCharges.Rows.Count)
    End Function

    ''' <summary>
    ''' Drops the motion held in Tag and each row's charge, then cuts the grid back to its header
    ''' rows.
    ''' </summary>
    Private Sub ClearFgCharges()
        If BugOff() Then Exit Sub
        fgCharges.Tag = Nothing
        For i As Integer = 0 To fgCharges.Rows.Count - 1
            fgCharges.Rows(i).UserData = Nothing
        Next
        fgCharges.Rows.Count = fgCharges.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Column indexes of the charges grid; Link is 0, the column that RefreshRow styles.
    ''' </summary>
    Private Enum fgCol
        Link
        Count
        Charge
        SetBondAmount
        AmendedBondAmount
        ActualBondAmount
        CaseChargeID
    End Enum
    Private Sub LoadFgCharges(ByVal cm As cCaseMotion)
        If BugOff() Then Exit Sub
        ClearFgCharges()
        Dim row As C1.Win.C1FlexGrid.Row = Nothing
        ' The Tag holds the motion whose links are shown. Every charge of the motion's parent case
        ' is listed, linked or not, with the charge kept in the row's UserData.
        If cm IsNot Nothing AndAlso Not cm.ParentCaseMotions Is Nothing AndAlso Not cm.ParentCaseMotions.ParentCase Is Nothing Then
            Me.fgCharges.Tag = cm
            row = Nothing
            For Each cc As cCaseCharge In cm.ParentCaseMotions.ParentCase.CaseCharges
                row = fgCharges.Rows.Add
                row.UserData = cc
                RefreshRow(row.Index)
            Next
        End If
        Try
            Me.SuspendLayout()
            ' The collapsed state is read before the resize and written back after it, so it is
            ' the same afterwards.
            Dim collapsed = Me.splitCharges.Collapsed
            ' 30 pixels per row, including header rows, plus 3, plus 15 when a horizontal
            ' scrollbar shows. One header and three charges give 123, or 138 with the bar.
            Me.pnlCharges.Height = 30 * (Me.fgCharges.Rows.Count) + 3 + If((Me.fgCharges.ScrollBarsVisible = ScrollBars.Both OrElse Me.fgCharges.ScrollBarsVisible = ScrollBars.Horizontal), 15, 0)
            Me.splitCharges.Collapsed = collapsed
        Finally
            Me.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Redraws one charge row from its cCaseCharge and the motion held in the grid's Tag. Rows
    ''' without either are left unchanged.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If Me.IndexOutOfRange(index) Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows(index)
        If r IsNot Nothing Then
            Dim cm As cCaseMotion = TryCast(Me.fgCharges.Tag, cCaseMotion)
            If cm IsNot Nothing Then
                Dim cc As cCaseCharge = TryCast(r.UserData, cCaseCharge)
                If cc IsNot Nothing Then
                    ' A charge counts as linked when the motion has a CaseMotionCaseCharge with
                    ' the same CaseChargeID.
                    Dim link As Boolean = cm.CaseMotionCaseCharges.Where(Function(x) x.CaseChargeID = cc.CaseChargeID).FirstOrDefault IsNot Nothing
                    If link Then
                        Me.fgCharges.SetCellStyle(r.Index, 0, "Checked")
                    Else
                        Me.fgCharges.SetCellStyle(r.Index, 0, "NotChecked")
                    End If
                    r(fgCol.Count) = cc.ProsecutorSequenceNumber
                    r(fgCol.Charge) = cc.SummaryText
                    r(fgCol.SetBondAmount) = cc.SetBondAmount
                    r(fgCol.AmendedBondAmount) = cc.AmendedBondAmount
                    If cc.ParentCase IsNot Nothing Then
                        ' The actual bond is the first case bond for this charge. It falls back to
                        ' 0 when there is none or the charge has no parent case.
                        Dim cb As cCaseBond = (From x As cCaseBond In cc.ParentCase.CaseBonds
                                               Where x.CaseChargeID = cc.CaseChargeID
                                               Select x).FirstOrDefault
                        If cb IsNot Nothing Then
                            r(fgCol.ActualBondAmount) = cb.BondAmount
                        Else
                            r(fgCol.ActualBondAmount) = 0
                        End If
                    Else
                        r(fgCol.ActualBondAmount) = 0
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only the set and amended bond columns can be edited; any other column is cancelled. An
    ''' out-of-range row exits without cancelling.
    ''' </summary>
    Private Sub fgCharges_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.BeforeEdit
        If IndexOutOfRange(e.Row) Then Exit Sub
        Select Case e.Col
            Case fgCol.SetBondAmount, fgCol.AmendedBondAmount
                Exit Sub ' editable
        End Select
        e.Cancel = True ' off limits
    End Sub
    ''' <summary>
    ''' A click on the Link column toggles the link between the motion and that row's charge, saving
    ''' at once.
    ''' </summary>
    Private Sub fgCharges_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgCharges.MouseClick
        If Me.BugOff Then Exit Sub
        Dim hi As C1.Win.C1FlexGrid.HitTestInfo = fgCharges.HitTest(New Point(e.X, e.Y))
        If IndexOutOfRange(hi.Row) Then Exit Sub
        If hi.Column = fgCol.Link Then
            Dim cc As cCaseCharge = TryCast(Me.fgCharges.Rows(hi.Row).UserData, cCaseCharge)
            If cc IsNot Nothing Then
                Dim cm As cCaseMotion = TryCast(Me.fgCharges.Tag, cCaseMotion)
                If cm IsNot Nothing Then
                    ' The lookup uses CaseChargeID, the same match that RefreshRow uses to draw
                    ' the check mark.
                    Dim link As cCaseMotionCaseCharge = cm.CaseMotionCaseCharges.Where(Function(x) x.CaseChargeID = cc.CaseChargeID).FirstOrDefault
                    If link Is Nothing Then
                        link = cm.CaseMotionCaseCharges.CreateNew
                        link.CaseChargeID = cc.ID
                        link.Save()
                    Else
                        If link IsNot Nothing Then
                            link.Delete(True)
                        End If
                    End If
                    ' Only the clicked row is redrawn, to show the new link state.
                    Me.RefreshRow(hi.Row)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited bond amount back to the charge and saves it. Other columns cannot arrive
    ''' here because BeforeEdit cancels them.
    ''' </summary>
    Private Sub fgCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        If IndexOutOfRange(e.Row) Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows(e.Row)
        If r IsNot Nothing Then
            Dim cc As cCaseCharge = TryCast(Me.fgCharges.Rows(Me.fgCharges.Row).UserData, cCaseCharge)
            If cc IsNot Nothing Then
                Select Case e.Col
                    Case fgCol.AmendedBondAmount
                        ' The cell value is converted with CDecFromObj before it is stored on the
                        ' charge.
                        cc.AmendedBondAmount = FENRIZALib.Conversion.CDecFromObj(r(fgCol.AmendedBondAmount))
                    Case fgCol.SetBondAmount
                        cc.SetBondAmount = FENRIZALib.Conversion.CDecFromObj(r(fgCol.SetBondAmount))
                End Select
                cc.Save()
            End If
        End If
    End Sub

End Class
