' Code-behind for an admin form that edits one table in a C1FlexGrid, plus an optional child table
' in a second grid. When the form is shown, the table is read with GetData and bound through
' bsAdmin by BindGrid. Column defaults, the child grid, the filter tree and saved layouts are
' applied after that. The KeyDown handler maps court shortcut keys to add, delete, audit, refresh
' and clipboard actions on whichever grid FlexGrid points to. Rights come from CurrentUser against
' _ActiveQuery, and the _bLoading flag stays raised during binding.
Imports FENRIZA.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.Utilities
Imports FENRIZA.Windows
Imports FENRIZA.DataAccess
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports FENRIZA.BMDTOs
Imports FENRIZALib

Partial Public Class frmAdmin
    Inherits FENRIZA.DradaNo.FENRIZAForm
    Implements ICourtWinForm

    Private Sub frmAdmin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Court shortcuts and standard clipboard keys share one Select. Branches that leave with
        ' Exit Sub also skip the Ctrl+Shift+S check after the Select.
        Select Case e.KeyData
            Case Keys.Add

            Case CourtKeys.DocketFind
                Me.txtFind.Focus()

            Case CourtKeys.DocketFindNext
                Me.DoFindNext()

            ' A plain Enter becomes a Tab so focus moves to the next field. Ctrl+Enter or
            ' Shift+Enter is only marked handled.
            Case Keys.Enter
                If Not e.Control AndAlso Not e.Shift Then
                    SendKeys.Send("{TAB}")
                Else
                    e.Handled = True
                End If

            ' The add goes to the grid that has focus. When neither grid has focus, the parent
            ' grid is focused first, so a new row is always added to the parent table.
            Case CourtKeys.AddRow
                Dim bCanAdd As Boolean = False
                If CurrentUser.Rights.CanAdd(_ActiveQuery.AccessRightName) Then
                    bCanAdd = True
                End If

                If bCanAdd Then
                    If fg.Focused Then
                        btnAdd_Click(Nothing, Nothing)
                    ElseIf fgChildren.Focused Then
                        btnAddChild_Click(Nothing, Nothing)
                    Else
                        fg.Focus()
                        btnAdd_Click(Nothing, Nothing)
                    End If
                Else
                    MessageBox.Show("You do not have permissions to add a record to the " + _ActiveQuery.Description + " admin table.", "Cannot Add", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                e.Handled = True

            Case CourtKeys.ViewAudit
                ViewAudit(False)
                e.Handled = True

            Case CourtKeys.RefreshScreen
                GetData()
                Me.BindGrid()
                e.Handled = True

            ' This key swaps focus between the parent and child grids. The grid being left is
            ' saved first. Without a child table the key does nothing.
            Case CourtKeys.FocusOnSearch
                If _sChildTable = String.Empty Then Exit Sub
                If fg.Focused Then
                    SaveChanges(bsAdmin)
                    fgChildren.Focus()
                Else
                    SaveChanges(bsChildren)
                    fg.Focus()
                End If
                e.Handled = True

            ' With delete rights, Ctrl deletes the current row of the focused grid. Shift cuts the
            ' cell text to the clipboard and blanks the cell. No modifier just blanks the cell. An
            ' open cell editor ends the Sub without setting Handled, so the editor keeps the key.
            Case CourtKeys.DeleteRow, CourtKeys.DeleteRowForce
                Dim bCanDelete As Boolean = False
                If CurrentUser.Rights.CanDelete(_ActiveQuery.AccessRightName) Then
                    bCanDelete = True
                End If

                If bCanDelete Then
                    If e.Control Then
                        If fg.Focused Then
                            DeleteRow(bsAdmin, False)
                        Else
                            DeleteRow(bsChildren, False)
                        End If
                        e.Handled = True
                    ElseIf e.Shift Then
                        If Not CellEditable() Then Exit Select
                        If FlexGrid Is Nothing Then Exit Select
                        If FlexGrid.Editor IsNot Nothing Then Exit Sub
                        ' The clipboard is only overwritten when the cell has text. Cutting an
                        ' empty cell leaves the clipboard as it was.
                        If StringUtils.GetString(FlexGrid.Rows(FlexGrid.Row)(FlexGrid.Col), "") <> String.Empty Then
                            My.Computer.Clipboard.SetText(FlexGrid.Rows(FlexGrid.Row)(FlexGrid.Col).ToString())
                            FlexGrid.Rows(FlexGrid.Row)(FlexGrid.Col) = String.Empty
                        End If
                    Else
                        If Not CellEditable() Then Exit Select
                        If FlexGrid Is Nothing Then Exit Select
                        If FlexGrid.Editor IsNot Nothing Then Exit Sub
                        FlexGrid.Rows(FlexGrid.Row)(FlexGrid.Col) = String.Empty
                    End If
                Else
                    MessageBox.Show("You do not have permissions to delete from the " + _ActiveQuery.Description + " admin table.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Case CourtKeys.ShowDetail
                ShowDetail(fgChildren.Focused, False)
                e.Handled = True

            ' Ctrl+C and Ctrl+Insert both copy the current cell. An empty cell leaves the
            ' clipboard unchanged.
            Case Keys.Control Or Keys.C
                If Me.FlexGrid Is Nothing Then Exit Select
                If Me.FlexGrid.Editor IsNot Nothing Then Exit Sub
                Dim sText As String = StringUtils.GetString(Me.FlexGrid.Rows(Me.FlexGrid.Row)(Me.FlexGrid.Col), "")
                If sText <> "" Then
                    Clipboard.SetText(sText)
                End If
                e.Handled = True

            Case Keys.Control Or Keys.Insert
                If Me.FlexGrid Is Nothing Then Exit Select
                If Me.FlexGrid.Editor IsNot Nothing Then Exit Sub
                Dim sText As String = StringUtils.GetString(Me.FlexGrid.Rows(Me.FlexGrid.Row)(Me.FlexGrid.Col), "")
                If sText <> "" Then
                    My.Computer.Clipboard.SetText(sText)
                End If
                e.Handled = True

            ' Shift+Insert pastes clipboard text into the current cell. Empty clipboard text
            ' leaves the cell unchanged.
            Case Keys.Shift Or Keys.Insert
                If Not CellEditable() Then Exit Select
                If Me.FlexGrid Is Nothing Then Exit Select
                If Me.FlexGrid.Editor IsNot Nothing Then Exit Sub
                Dim sText As String = My.Computer.Clipboard.GetText
                If sText <> String.Empty Then
                    Me.FlexGrid.Rows(Me.FlexGrid.Row)(Me.FlexGrid.Col) = sText
                End If
                e.Handled = True

            ' On a read-only form Ctrl+V is swallowed. A clipboard holding a whole row in the
            ' "FenrizaAdminFormRow" format returns without setting Handled. Otherwise the text is
            ' pasted into the cell like Shift+Insert.
            Case Keys.Control Or Keys.V
                If Me.ReadOnly Then
                    e.Handled = True
                    Exit Sub
                End If
                Dim doIData As DataObject = Clipboard.GetDataObject
                If doIData IsNot Nothing Then
                    If doIData.GetData("FENRIZAAdminFormRow", False) IsNot Nothing Then
                        'this will have already been handled 
                        Exit Sub
                    End If
                End If

                'if we get here we need to handle this paste with text within the cell
                If Not CellEditable() Then Exit Select
                If Me.FlexGrid Is Nothing Then Exit Select
                If Me.FlexGrid.Editor IsNot Nothing Then Exit Sub
                Dim sText As String = My.Computer.Clipboard.GetText
                If sText <> String.Empty Then
                    Me.FlexGrid.Rows(Me.FlexGrid.Row)(Me.FlexGrid.Col) = sText
                End If
                e.Handled = True

            Case Keys.Control Or Keys.X
                If Not CellEditable() Then Exit Select
                If Me.FlexGrid Is Nothing Then Exit Select
                If Me.FlexGrid.Editor IsNot Nothing Then Exit Sub
                Dim sText As String = StringUtils.GetString(Me.FlexGrid.Rows(Me.FlexGrid.Row)(Me.FlexGrid.Col), "")
                If sText <> "" Then
                    My.Computer.Clipboard.SetText(sText)
                    Me.FlexGrid.Rows(Me.FlexGrid.Row)(Me.FlexGrid.Col) = String.Empty
                End If
                e.Handled = True
        End Select

        ' This check runs after the Select for every key that did not exit the Sub. It only
        ' applies to tblAutoDocketField, where it toggles the hidden ProgramKey column.
        If e.Control AndAlso e.Shift AndAlso e.KeyCode = Keys.S AndAlso _sTable = "tblAutoDocketField" Then
            'show hidden columns
            fg.Cols("ProgramKey").Visible = Not fg.Cols("ProgramKey").Visible
            fg.Invalidate()
            fg.Update()
        End If
    End Sub


    ''' <summary>
    ''' This handler is attached to Shown, so the grid is filled once the form is on screen.
    ''' DoEvents between steps keeps the form repainting while the wait cursor is shown.
    ''' </summary>
    Private Sub frmAdmin_Load(sender As Object, e As EventArgs) Handles Me.Shown
        Application.UseWaitCursor = True
        Application.DoEvents()

        Try
            GetData()

            Application.DoEvents()

            ' No dataset means nothing to bind. The Finally block still clears the loading flag
            ' and the wait cursor.
            If dsAdmin Is Nothing Then Exit Sub
            BindGrid()

            Application.DoEvents()

            Dim sTable As String = _sTable.ToLower

            'Set Custom Default s for this specific Table
            If CourtGlobal.Globals.FieldDefaults_GetByTablename(_sTable) IsNot Nothing Then
                ' The field defaults are narrowed to rows whose FieldTableName equals the table
                ' name as written in _sTable. The Select below compares a lowercased copy instead.
                _dvFieldDefaults = CourtGlobal.Globals.FieldDefaults_GetByTablename(_sTable).GetDataViewFiltered("FieldTableName='" + _sTable + "'")
            End If

            ViewAuditRow.Visible = True

            'Children  
            Select Case sTable.ToLower
                ' Only these tables show the child panel. For every other table the splitter and
                ' panel are hidden, and the parent grid fills the form.
                Case "tblquery", "tblfee", "tbltemplate", "tblbondtypebondstatus", "tblcourttypecourtresult", "tblaction", _
                     "tblstorageitemtype", "tblpaymentplanstatus", "tblinteresttype", "tblservice", "tblpaymentprovider", _
                     "tblicppresentation", "tblstatutefinegroup", "tblfeegroup"
                    pnlChildren.Visible = True
                Case Else
                    splChildTableSplitter.Visible = False
                    pnlChildren.Visible = False
                    pnlGrid.Dock = DockStyle.Fill
            End Select

            Me.btnValidateFee.Visible = (sTable = "tblfee")

            'Set Grid data source to bindingsource
            fg.DataSource = bsAdmin

            'DRAW DEFAULTS Setup
            If sTable = "tbluser" OrElse sTable = "tblfielddefault" OrElse sTable = "tbljudgedockethighlight" Then
                ' These three tables switch the grid to owner draw. Every other table hides the
                ' child-links button and uses normal drawing.
                fg.DrawMode = DrawModeEnum.OwnerDraw
            Else
                fg.DrawMode = DrawModeEnum.Normal
                btnChildLinks.Visible = False
            End If

            Application.DoEvents()

            ' Set Column Defaults
            SetColumnDefaults2(fg, _dvFieldDefaults)

            Application.DoEvents()

            'Set up Children Grid
            If _sChildTable <> String.Empty Then
                LoadChildren()

                ' Set Column Defaults
                If CourtGlobal.Globals.FieldDefaults_GetByTablename(_sChildTable) IsNot Nothing Then
                    _dvChildFieldDefaults = CourtGlobal.Globals.FieldDefaults_GetByTablename(_sChildTable).GetDataViewFiltered("FieldTableName='" + _sChildTable + "'")
                End If
                SetColumnDefaults2(fgChildren, _dvChildFieldDefaults)
            End If

            Me.FilterVisible = False

            'System setup star style tab 
            If sTable = "tblsetting" Then
                ApplytblSettingsStyles()
            End If

            ' The query's "Filter" program control decides whether a filter tree is built. The
            ' tree is only shown when FillFilterTree returns True.
            _sActiveFilter = _ActiveQuery.GetProgramControlValue("Filter").Trim

            If _sActiveFilter <> "" Then
                Me.FilterVisible = FillFilterTree()
            End If

            Application.DoEvents()

            ' The layout is loaded with False and then with True. BindGrid also calls
            ' LoadLayout(False), so that variant runs twice during a load.
            LoadLayout(False)
            LoadLayout(True)

            Application.DoEvents()

            _bLoading = False

            ' The form can be closed while DoEvents runs. Once disposed, the remaining grid access
            ' is skipped.
            If Me.Disposing Or Me.IsDisposed Then
                Exit Sub
            End If

            ' Row 0 of the grid is its header row, so Count > 1 means at least one data row
            ' exists. Child links appear only for tbluser when the first data row's UserType is
            ' "sm", compared case-insensitively.
            If fg.Rows.Count > 1 Then
                btnChildLinks.Visible = (sTable = "tbluser" AndAlso fg.Rows(1)("UserType").ToString.ToLower = "sm")
            End If


            ' This comparison ignores case, so tblsetting ends up in owner draw even though the
            ' earlier draw-mode block set it to Normal.
            If String.Compare(_sTable, "tblsetting", True) = 0 Then
                'tblsetting format eacj row 
                fg.DrawMode = DrawModeEnum.OwnerDraw
            End If

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            ' Clears the loading flag and the wait cursor even when a step throws or exits early.
            _bLoading = False
            Application.UseWaitCursor = False
        End Try

        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Toolbar state, the top tab and editing on both grids follow the form's ReadOnly flag each
    ''' time it changes.
    ''' </summary>
    Private Sub frmAdmin_ReadOnlyChanged(sender As Object, e As EventArgs) Handles Me.ReadOnlyChanged
        SetTools()
        UpdateTopTab()
        fg.AllowEditing = Not Me.ReadOnly
        Me.fgChildren.AllowEditing = Not Me.ReadOnly
    End Sub

    Private Sub frmAdmin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub


#Region "Public Methods"

    ''' <summary>
    ''' Returns 0 when the child binding has no current item or the item is not a DataRowView.
    ''' Otherwise it reads the ID column named by GetChildTableIDFieldName.
    ''' </summary>
    Public Function GetCurrentChildID() As Integer
        If bsChildren.Current Is Nothing Then Return 0
        If bsChildren.Current.GetType IsNot GetType(DataRowView) Then Return 0
        Return CInt(CType(bsChildren.Current, DataRowView).Item(GetChildTableIDFieldName))
    End Function

    ''' <summary>
    ''' The first three characters are dropped without checking for a "tbl" prefix, so "tblFeeGroup"
    ''' gives "FeeGroupID". Names of three characters or fewer give an empty string.
    ''' </summary>
    Public Function GetChildTableIDFieldName() As String
        If _sChildTable.Length > 3 Then
            Return _sChildTable.Substring(3) & "ID"
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' This is the parent-grid counterpart of GetCurrentChildID. It also returns 0 for no current
    ''' row or a non-DataRowView item.
    ''' </summary>
    Public Function GetCurrentID() As Integer Implements ICourtWinForm.GetCurrentID
        If bsAdmin.Current Is Nothing Then Return 0
        If bsAdmin.Current.GetType IsNot GetType(DataRowView) Then Return 0
        Return CInt(CType(bsAdmin.Current, DataRowView).Item(GetParentTableIDFieldName))
    End Function

    'Parent Field name
    Public Function GetParentTableIDFieldName() As String
        Dim sTableID As String = ""
        If _sTable.Length > 3 Then
            Dim sName As String = _sTable
            If sName.StartsWith("tbl", StringComparison.CurrentCultureIgnoreCase) Then
                sName = sName.Substring(3, _sTable.Length - 3)
            Else
                sName = ""
            End If
            sTableID = sName & "ID"
        End If
        Return sTableID
    End Function

    Public Function GetCurrentTableName() As String Implements ICourtWinForm.GetCurrentTableName
        Return _sTable
    End Function

    Public Sub ViewAudit(ByVal pbFullRow As Boolean)
        ' The row ID is read from grid column 1 of the current parent row, not from the ID field
        ' name. When it converts to zero or less, no audit is shown.
        Dim iID As Integer = FENRIZALib.Conversion.CIntFromObj(Me.fg.Rows(Me.fg.Row).Item(1))
        If iID > 0 Then
            ' True shows the audit for the whole record. False limits it to the column under the
            ' cursor.
            If pbFullRow Then
                ShowAudit(_sTable, iID)
            Else
                ShowAudit(_sTable, fg.Cols(fg.Col).Name, iID)
            End If
        End If
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Binds bsAdmin to the first table of dsAdmin and points the navigator at the same source.
    ''' Then it reapplies column defaults and the saved layout. The refresh key calls it after
    ''' GetData, and the form's Shown handler calls it on load.
    ''' </summary>
    Private Sub BindGrid()
        ' The flag stays raised for the whole rebind and is cleared once the defaults and layout
        ' have been applied.
        _bLoading = True
        With bsAdmin
            .DataSource = dsAdmin
            .DataMember = dsAdmin.Tables(0).TableName
        End With

        'Need to make sure we have 1 per record in dataset
        With bnAdmin
            .BindingSource = bsAdmin
            .Refresh()
        End With

        ' Set Column Defaults
        SetColumnDefaults2(fg, _dvFieldDefaults)
        LoadLayout(False)

        _bLoading = False
        Application.DoEvents()
    End Sub

#End Region

End Class
