' Shows a case's process actions in a C1FlexGrid, one row per action, with the action object kept
' in that row's UserData. Assigning the collection, through the property or RefreshControl,
' rebuilds the rows in SetupDisplay, and RefreshRow fills the visible columns from the field
' defaults, turning type, party and status codes into display text. The _current field holds the
' action that the toolbar commands, double-click, printing and petition assignment work on;
' selection changes, RefreshCurrentProcess and new items keep it updated. The _loading flag holds
' back the selection and edit handlers while rows are rebuilt. Edits made in the grid are written
' back to the action by field name and saved at once, and column widths and order are stored
' through PersistUI.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Core
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Imports C1.Win.C1FlexGrid
Imports System.Collections.ObjectModel
Imports System.Windows.Forms

''' <summary>
''' CaseProcessActions Collection User Control.
''' </summary>
Public Class ucProcessActionGrid : Inherits FENRIZABaseCollectionUC

#Region "Private Control variables"
    ''' <summary>
    ''' True while the property setter or the Load handler runs SetupDisplay, so fg_AfterSelChange
    ''' and fg_AfterEdit ignore the events raised while rows are added.
    ''' </summary>
    Private _loading As Boolean = False

    ''' <summary>
    ''' The action that toolbar commands, double-click, printing and petition assignment act on;
    ''' Nothing when there are no rows or after the control is disposed.
    ''' </summary>
    Private _current As cCaseProcessAction = Nothing

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The collection goes to the base class as its generic collection, toolClick is wired as the
    ''' toolstrip handler, and the columns are built before any data is loaded.
    ''' </summary>
    Public Sub New(ByVal actions As cCaseProcessActions)
        MyBase.New(actions.ToIPTGBaseCollection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _toolstripHandler = New System.Windows.Forms.ToolStripItemClickedEventHandler(AddressOf toolClick)
        ' Columns are built once here, so later reloads only replace rows and keep the column
        ' layout the user arranged.
        InitializeFgColumns()
    End Sub
    ''' <summary>                         
    ''' Reference to a CaseProcessActions object (DTO or obj).
    ''' </summary>
    ''' <value>
    ''' The object as a cCaseProcessActions.
    ''' </value>
    ''' <returns>
    ''' The stored object as a cCaseProcessActions.
    ''' </returns>
    ''' <remarks>
    ''' A cCaseProcessActions object is required for the
    ''' ucProcessActionGrid to behave. Once a object has been sent to the class 
    ''' Load the data in the grid.
    ''' </remarks>
    Public Property CaseProcessActions() As cCaseProcessActions
        Get
            ' The property keeps nothing of its own; the collection lives in the base ClassObject
            ' and is cast back on each read.
            Return CType(ClassObject, cCaseProcessActions)
        End Get
        Set(ByVal value As cCaseProcessActions)
            ' The flag is raised before the assignment so selection events fired during the row
            ' rebuild do not overwrite _current.
            _loading = True
            ClassObject = value
            ' instead of SetupGrid(), this goes faster according to prof first,
            ' and makes more sense if the grid is already setup this should
            ' preserve the state..
            SetupDisplay()
            _loading = False
        End Set
    End Property
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Setup the grid display.  Loads cases into the grid.
    ''' </summary>
    Private Sub SetupDisplay()

        ' Clear out any existing rows.
        ClearFG()

        ' Rows cannot be added to a grid that is being or has been disposed.
        If fgProcessAction.IsDisposed OrElse fgProcessAction.Disposing Then Exit Sub
        ' With no collection, for example after ClearData, the grid keeps only its fixed rows.
        If CaseProcessActions Is Nothing Then Exit Sub

        _current = Nothing

        Dim row As Row
        ' Rows follow the collection order, and UserData holds each action, so GetRowIndex,
        ' selection and AfterEdit reach the object straight from its row.
        For n As Integer = 0 To CaseProcessActions.Count - 1
            Dim obj As cCaseProcessAction = CaseProcessActions.Items(n)
            ' Only the first item is kept; with three actions, _current ends this loop as the
            ' first one.
            If _current Is Nothing Then
                _current = obj
            End If
            row = fgProcessAction.Rows.Add()
            row.UserData = obj
            RefreshRow(row.Index)
        Next

        ' Saved column widths are applied after the rows are filled.
        PersistUI.SetCaseInformationGridColumnsWidth(fgProcessAction, Nothing)
        SetToolPermissions()

        'HERE'S SOME CODE TO SET THE CURRENT ROW AND CASE WHEN THE GRID REFRESHES
        If Not CaseProcessActions Is Nothing AndAlso CaseProcessActions.Count > 0 Then
            _current = CaseProcessActions.Items(0)
        End If
    End Sub

    ''' <summary>
    ''' Load Grid column on ui
    ''' </summary>
    Private Sub InitializeFgColumns()
        ' Columns come from the field default records of table "tblCaseProcessAction", the same
        ' table RefreshRow reads, so column names match field names.
        CourtGlobal.SetDynamicFlexGridColumnsByTableFieldDefaults(fgProcessAction, "tblCaseProcessAction")
    End Sub
    ''' <summary>
    ''' Set special editors for grid
    ''' </summary>
    Private Sub SetFgEditors()
    End Sub
    ''' <summary>
    ''' Remove all of the case rows that we are displaying.
    ''' </summary>
    Private Sub ClearFG()

        ' Clearing UserData on every row, fixed ones included, drops the grid's references to
        ' action objects before the rows go away.
        If fgProcessAction.IsDisposed OrElse fgProcessAction.Disposing Then Exit Sub

        For n As Integer = 0 To (fgProcessAction.Rows.Count - 1)
            fgProcessAction.Rows(n).UserData = Nothing
        Next
        ' Setting the row count to Rows.Fixed keeps only the header rows.
        fgProcessAction.Rows.Count = fgProcessAction.Rows.Fixed

    End Sub

    Private Sub LoadFg()
    End Sub

    ''' <summary>
    ''' Scans the data rows and returns the index of the row whose action ID matches, or -1 if the
    ''' grid is disposed or no row matches; for an ID not in the grid, -1 is returned and
    ''' RefreshRow(-1) does nothing, because -1 is below Rows.Fixed.
    ''' </summary>
    Public Function GetRowIndex(ByVal piCaseProcessActionID As Integer) As Integer

        If fgProcessAction.Disposing OrElse fgProcessAction.IsDisposed Then
            Return -1
        End If

        For Each row As Row In fgProcessAction.Rows
            If row.Index >= fgProcessAction.Rows.Fixed Then
                ' Rows whose UserData was cleared, or holds something other than an action, are
                ' skipped.
                If TypeOf row.UserData Is cCaseProcessAction Then
                    Dim action As cCaseProcessAction = row.UserData
                    If action.ID = piCaseProcessActionID Then
                        Return row.Index
                    End If
                End If
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' Takes the action from the RowSel row; if RowSel is a fixed row, its UserData was cleared by
    ''' ClearFG, so _current becomes Nothing.
    ''' </summary>
    Public Sub RefreshCurrentProcess()

        If fgProcessAction.RowSel >= 0 Then
            _current = fgProcessAction.Rows(fgProcessAction.RowSel).UserData
        Else
            _current = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Fills the cells of row i from its action; indexes below Rows.Fixed, including -1 from
    ''' GetRowIndex, are ignored.
    ''' </summary>
    Private Sub RefreshRow(ByVal i As Integer)

        If fgProcessAction.IsDisposed OrElse fgProcessAction.Disposing Then Exit Sub
        If i < fgProcessAction.Rows.Fixed Then Exit Sub

        Dim r As Row = fgProcessAction.Rows(i)
        Dim oAction As cCaseProcessAction = r.UserData
        'Did not specify a sort order because the collection is most likely already sorted.
        For Each Field As cFieldDefault In CourtGlobal.Globals.FieldDefaults_GetByTablename("tblCaseProcessAction").Where(Function(x) x.FieldVisible).OrderBy(Function(z) z.DisplayOrder)
            If fgProcessAction.Cols.Contains(Field.FieldName) Then
                Select Case Field.FieldName
                    Case "ProcessActionTypeID"
                        ' A missing type, or a type ID of 0, shows a blank cell instead of a
                        ' description.
                        If oAction.ProcessActionType Is Nothing OrElse oAction.ProcessActionType.ProcessActionTypeID = 0 Then
                            r.Item("ProcessActionTypeID") = ""
                        Else
                            r.Item("ProcessActionTypeID") = oAction.ProcessActionType.ProcessActionTypeDescription
                        End If
                    Case "IssuedToPartyID"
                        ' When the case party carries a non-blank security right that the current
                        ' user holds, the name is loaded fresh from the original party record;
                        ' otherwise the display name of IssuedToParty is shown.
                        If Not oAction.IssuedToCaseParty Is Nothing Then
                            Dim sSecurityRight As String = oAction.IssuedToCaseParty.PartySecurityRight
                            If sSecurityRight.Trim.Length > 0 AndAlso CourtGlobal.CurrentUser.Rights.HasRight(sSecurityRight) Then
                                ' The temporary cParty is disposed by Using as soon as its display
                                ' name is read.
                                Using party As New cParty(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                    party.Load(oAction.IssuedToCaseParty.OriginalPartyID)
                                    r.Item("IssuedToPartyID") = party.DisplayName
                                End Using
                            Else
                                r.Item("IssuedToPartyID") = oAction.IssuedToParty.DisplayName
                            End If
                        Else
                            r.Item("IssuedToPartyID") = ""
                        End If
                    Case "ExecuteStatusCode"
                        ' The status code is looked up in the "ExecuteStatus" lookup list; a code
                        ' with no match shows blank.
                        Dim oTmp As cLookup = CourtGlobal.Globals.Lookups.GetByCode(oAction.ExecuteStatusCode, "ExecuteStatus")
                        If Not oTmp Is Nothing Then
                            r.Item("ExecuteStatusCode") = oTmp.Description
                        Else
                            r.Item("ExecuteStatusCode") = ""
                        End If
                    Case Else
                        ' Other fields are read by name; a Date equal to Date.MinValue counts as
                        ' no date and leaves the cell empty.
                        Dim valueOf = oAction.FieldByName(Field.FieldName)
                        If TypeOf (valueOf) Is Date AndAlso CDate(valueOf) = Date.MinValue Then
                            r.Item(Field.FieldName) = Nothing
                        Else
                            r.Item(Field.FieldName) = valueOf
                        End If
                End Select
            End If
        Next
        oAction = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the rows, runs the base refresh, then moves to the first data row and syncs
    ''' _current from the selection; errors are shown through ShowError and not thrown.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            SetupDisplay()
            Call MyBase.Refresh()
            If fgProcessAction.Rows.Count > fgProcessAction.Rows.Fixed Then
                ' With one fixed row, this moves to row 1, the first action, before
                ' RefreshCurrentProcess reads the selection.
                fgProcessAction.Row = fgProcessAction.Rows.Fixed
                RefreshCurrentProcess()
            End If
        Catch exErr As Exception
            CourtGlobal.ShowError(exErr, "")
        End Try
    End Sub

    ''' <summary>
    ''' Creates the action through the collection, copies the judge and case IDs from the parent
    ''' case, and stamps the order and creation dates from the database clock; the collection's
    ''' ParentCase must be set.
    ''' </summary>
    Public Sub AddNewItem()
        _current = CaseProcessActions.CreateNew
        _current.PartyJudgeID = CaseProcessActions.ParentCase.JudgeID
        _current.CaseID = CaseProcessActions.ParentCase.CaseID
        _current.OrderDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        With _current
            .CreateByUserID = CourtGlobal.Globals.Database.CurrentUser.PartyID
            .CreateDate = CourtGlobal.Globals.Database.GetCurrentDateTime
            .CaseID = CaseProcessActions.ParentCase.CaseID
            ' Saved only while CaseProcessActionID is still 0, that is, not yet stored;
            ' AddThenEditNewItem then saves the whole collection.
            If .CaseProcessActionID = 0 Then .Save()
        End With
    End Sub

    Private Sub DeleteItem()
        ' Nothing happens if no action is current or the user does not answer Yes.
        If _current Is Nothing OrElse MessageBox.Show("Delete this Process Action?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        If _current Is Nothing Then
            RefreshCurrentProcess()
        End If
        ' Charges that point at this action are unlinked, their CaseProcessActionID set to 0 and
        ' each saved, before the action is deleted, so no charge is left pointing at a removed
        ' action.
        For Each cc As cCaseCharge In CType(_current.ParentCase.CaseCharges, Collection(Of cCaseCharge))
            If cc.CaseProcessActionID = _current.CaseProcessActionID Then
                cc.CaseProcessActionID = 0
                cc.Save()
            End If
        Next
        ' After the delete the collection is saved and the grid rebuilt, which makes the first
        ' remaining action current.
        _current.Delete(True)
        CaseProcessActions.Save()
        SetupDisplay()
    End Sub

#End Region

#Region "Toolbar Code"

    ''' <summary>
    ''' Handles clicks on the main toolbar and both print menus, including the form items
    ''' PopulateFormsOnToolbar adds; if nothing is current, the selection is read first.
    ''' </summary>
    Private Sub toolClick(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, PrintMenu.DropDownItemClicked, Print.DropDownItemClicked
        If _current Is Nothing Then
            RefreshCurrentProcess()
        End If
        ' Items with AccessibleName "report" are report entries; all other items are told apart by
        ' their Name.
        Select Case CStrFromObj(e.ClickedItem.AccessibleName).ToLower
            Case "report"
                ' The third underscore-separated part of the item name is the query ID; a name
                ' like "a_b_15" prints query 15.
                Dim sParams As String() = e.ClickedItem.Name.Split("_")
                Printing.ClearPrintVariables()
                ' The flag is on only while the report prints; Finally clears it even if printing
                ' throws.
                CourtGlobal.Globals.PreserveUserEnteredValues = True
                Try
                    PrintReport(CInt(sParams(2)))
                Finally
                    CourtGlobal.Globals.PreserveUserEnteredValues = False
                End Try
            Case Else
                'This handles Tools
                Select Case e.ClickedItem.Name.ToLower
                    Case "add"
                        AddThenEditNewItem()
                    Case "edit"
                        ShowDetails(False)
                    Case "delete"
                        DeleteItem()
                    Case "processaction"
                        ' A failed print is logged and not shown to the user; the wait cursor and
                        ' the flag are restored in Finally.
                        Try
                            Application.UseWaitCursor = True
                            CourtGlobal.Globals.PreserveUserEnteredValues = True
                            PrintDoc.PrintDocument(_current, True)
                        Catch exerr As Exception
                            CourtGlobal.LogMessage("Printing ProcessAction Failed", exerr, TraceEventType.Error, False)
                        Finally
                            CourtGlobal.Globals.PreserveUserEnteredValues = False
                            Application.UseWaitCursor = False
                        End Try
                    Case "assignpetition"
                        AssignPetitions()
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Requires a saved action (ID above 0) with a parent case; the dialog returns one entry per
    ''' petition with a Selected flag.
    ''' </summary>
    Private Sub AssignPetitions()
        If _current IsNot Nothing AndAlso _current.ParentCase IsNot Nothing AndAlso _current.CaseProcessActionID > 0 Then
            Using frmPetAssignment As New frmCaseProcessActionPetitionSelection(_current.ParentCase.CasePetitions, _current.CaseProcessActionID)
                If frmPetAssignment.ShowDialog = DialogResult.OK Then 'Save changes
                    For Each CPS As CasePetitionSelection In frmPetAssignment.Output
                        If CPS.Selected Then
                            ' A link is added only when none exists for that petition, so
                            ' selecting an already linked petition creates no duplicate.
                            If Not _current.CasePetitionCaseProcessActions.Any(Function(x) x.CasePetitionID = CPS.ID) Then
                                Dim newCPCPA As New cCasePetitionCaseProcessAction(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                newCPCPA.CaseProcessActionID = _current.CaseProcessActionID
                                newCPCPA.CasePetitionID = CPS.ID
                                _current.CasePetitionCaseProcessActions.Add(newCPCPA)
                            End If
                        Else
                            ' An unselected petition that has a link loses it, both from the
                            ' collection and in storage.
                            Dim oCasePetProcessAction As cCasePetitionCaseProcessAction = _current.CasePetitionCaseProcessActions.FirstOrDefault(Function(x) x.CasePetitionID = CPS.ID)
                            If oCasePetProcessAction IsNot Nothing Then
                                _current.CasePetitionCaseProcessActions.Remove(oCasePetProcessAction)
                                oCasePetProcessAction.Delete(True)
                            End If
                        End If
                    Next
                    ' The link collection is saved once after all changes, and the case's
                    ' petitions are reloaded.
                    _current.CasePetitionCaseProcessActions.Save()
                    _current.ParentCase.CasePetitions.Refresh()
                End If
            End Using
        Else
            MessageBox.Show("No process action selected, please select a process action to assign petitions to.")
        End If
    End Sub

    Private Sub fg_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgProcessAction.AfterSelChange
        ' Row indexes above 0 are data rows here; during loading _current is left to SetupDisplay.
        If e.NewRange.r1 > 0 AndAlso Not _loading Then
            Dim r As Row = fgProcessAction.Rows(e.NewRange.r1)
            _current = r.UserData
        End If
        ' Edit is turned on after any selection change, even while loading.
        Edit.Enabled = True
    End Sub

    Private Sub fg_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgProcessAction.DoubleClick
        ' Details open only for a data row and only when an action is current.
        If fgProcessAction.RowSel > 0 Then
            If _current IsNot Nothing Then
                Dim r As Row = fgProcessAction.Rows(fgProcessAction.RowSel)
                ShowDetails(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes an edited cell back to its action and saves that action at once.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgProcessAction.AfterEdit
        If _loading Then Exit Sub            'During the SetupDisplay method the cell is actually blank so no need to save this data
        If fgProcessAction.IsDisposed OrElse fgProcessAction.Disposing Then Exit Sub
        Dim r As Row = fgProcessAction.Rows(e.Row)
        If Not r Is Nothing AndAlso Not r.UserData Is Nothing Then
            Dim oAction As cCaseProcessAction = TryCast(r.UserData, cCaseProcessAction)
            If oAction IsNot Nothing Then
                Dim sNewValue As String = Nothing
                Dim sFieldName As String = fgProcessAction.Cols(e.Col).Name
                ' For a combo box editor the stored SelectedValue is used rather than the text
                ' shown in the cell.
                If fgProcessAction.Cols(e.Col).Editor IsNot Nothing AndAlso TypeOf (fgProcessAction.Cols(e.Col).Editor) Is ComboBox Then
                    Dim oCbo As ComboBox = CType(fgProcessAction.Cols(e.Col).Editor, ComboBox)
                    If Not oCbo Is Nothing Then
                        sNewValue = Convert.ToString(oCbo.SelectedValue)
                    End If
                Else
                    sNewValue = Convert.ToString(r.Item(e.Col))
                End If
                Dim Field As cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName(sFieldName, oAction.GetTableName)
                ' A numeric FieldFormat is a maximum length: with "10", a 14-character entry keeps
                ' its first 10 characters; any other format is applied with Format to the cell
                ' value.
                If Not Field Is Nothing AndAlso Not String.IsNullOrEmpty(Field.FieldFormat) Then
                    Dim iMaxLength As Integer = 0
                    If Int32.TryParse(Field.FieldFormat, iMaxLength) Then
                        If sNewValue.Length > iMaxLength Then
                            sNewValue = sNewValue.Substring(0, iMaxLength)
                        End If
                    Else
                        sNewValue = Format(r.Item(e.Col), Field.FieldFormat)
                    End If
                End If
                ' The value is assigned through the column name, which matches the field name
                ' because columns come from the same field defaults.
                oAction.FieldByName(sFieldName) = sNewValue
                oAction.Save()
            End If
        End If
    End Sub

    Private Sub ucProcessActionGrid_BaseItemChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles Me.BaseItemChanged
        ' Only the changed action's row is redrawn; an action not in the grid gives -1, and
        ' nothing is redrawn.
        RefreshRow(GetRowIndex(e.Item.ID))
    End Sub

    Private Sub ucProcessActionGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _current = Nothing
    End Sub

    Private Sub ucProcessActionGrid_ItemAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles Me.ItemAdded
        ' An added item rebuilds the whole grid, so _current returns to the first action.
        SetupDisplay()
    End Sub

    Private Sub ucProcessActionGrid_ItemRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles Me.ItemRemoved
        ' A removed item also rebuilds the whole grid.
        SetupDisplay()
    End Sub

    Private Sub ucProcessActionGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The toolbar is completed and the form entries added before the rows load, so toolClick
        ' can receive those items.
        CompleteToolbar()
        CourtGlobal.PopulateFormsOnToolbar(utmMain, "CaseProcessActions", Print, AddressOf toolClick, 0)
        _loading = True
        SetupDisplay()
        _loading = False


        ' For Muni--If we are on a warrant case with no actions---and it is a new case (created less than a day ago)--the let's open up the new warrant dialog
        If CourtGlobal.Globals IsNot Nothing AndAlso CourtGlobal.Globals.Settings IsNot Nothing AndAlso CourtGlobal.Globals.Settings.MuniSystem Then
            ' DateDiff by day is 0 only when the case was created on the current calendar day; a
            ' case from yesterday gives -1 and does not open the dialog.
            If CaseProcessActions IsNot Nothing AndAlso CaseProcessActions.Count = 0 AndAlso CaseProcessActions.ParentCase IsNot Nothing AndAlso CaseProcessActions.ParentCase.IsAWarrantCaseType AndAlso DateDiff(DateInterval.Day, Now, CaseProcessActions.ParentCase.CreateDate) = 0 Then
                AddThenEditNewItem()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Add 'by Process Action' child to utmMain's Printmenu 
    ''' </summary>
    Private Sub CompleteToolbar()

        'Add 'by Process Action' child to utmMain's Printmenu

        Dim toolAdd As New ToolStripMenuItem("Process Action")
        ' The name "ProcessAction" is the key toolClick uses to print the current action's
        ' document.
        toolAdd.Name = "ProcessAction"
        toolAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        PrintMenu.DropDownItems.Insert(0, toolAdd)
        ' A temporary item is added, then removed by key and disposed, so the menu ends up with
        ' only the Process Action entry added.
        toolAdd = New ToolStripMenuItem("removemeplease")
        toolAdd.Name = "removemeplease"
        PrintMenu.DropDownItems.Add(toolAdd)
        PrintMenu.DropDownItems.RemoveByKey("removemeplease")
        toolAdd.Dispose()
        toolAdd = Nothing
    End Sub

    ''' <summary>
    ''' The new action is saved before the dialog opens, and newItem True makes ShowDetails delete
    ''' it if the dialog is cancelled.
    ''' </summary>
    Private Sub AddThenEditNewItem()
        AddNewItem()
        CaseProcessActions.Save()
        ShowDetails(True)
    End Sub

    Private Sub ucProcessActionGrid_ReadOnlyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReadOnlyChanged
        SetToolPermissions()
    End Sub

    Private Sub ShowDetails(ByVal newItem As Boolean)
        If _current Is Nothing Then
            Exit Sub
        End If

        ' The ID is taken before the dialog because the cancel path deletes the action and still
        ' needs the ID to unlink its charges.
        Dim iProcActionID As Integer = _current.CaseProcessActionID

        Using frmWarrant As New frmAddEditWarrant(_current)
            ' The dialog follows the control's ReadOnly state, which is why Edit stays available
            ' on a read-only control.
            frmWarrant.ReadOnly = Me.ReadOnly
            If frmWarrant.ShowDialog = DialogResult.OK Then
                _current.Save()
                ' Charges edited in the form are saved only when the case's court type shows
                ' charges.
                If CaseProcessActions.ParentCase IsNot Nothing AndAlso CaseProcessActions.ParentCase.CourtType.CourtTypePresentation.Charges Then
                    frmWarrant.ucCaseProcessAction.SaveCaseCharges()
                End If
            Else
                If newItem Then
                    'Discarded a new process action
                    _current.Delete(True)
                    CaseProcessActions.Save()
                    For Each caseCharge As cCaseCharge In CType(CaseProcessActions.ParentCase.CaseCharges, Collection(Of cCaseCharge))
                        If caseCharge.CaseProcessActionID = iProcActionID Then
                            caseCharge.CaseProcessActionID = 0
                            caseCharge.Save()
                        End If
                    Next
                End If
            End If
            If Not _current Is Nothing AndAlso _current.CaseID > 0 AndAlso _current.ParentCase IsNot Nothing Then
                _current.ParentCase.Save()
            End If
            ' A new item rebuilds the grid; an edit redraws only the selected row; both are then
            ' followed by the collection refresh and a full Refresh.
            If newItem Then
                SetupDisplay()
                RefreshCurrentProcess()
            Else
                RefreshRow(fgProcessAction.RowSel)
            End If
        End Using
        CaseProcessActions.Refresh()
        Refresh()

    End Sub

    Public Sub PrintReport(ByVal piQueryID As Integer)
        ' A Row of 0 or less means a fixed row or no selection, so printing stops with a message.
        If fgProcessAction.Row <= 0 Then
            MessageBox.Show("Please select a process action before printing.", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If _current Is Nothing Then
            _current = fgProcessAction.Rows(fgProcessAction.Row).UserData
        End If
        Dim rpt As cQuery = CourtGlobal.Globals.Queries.Item(piQueryID)

        ' The report gets the current action as a single-item array, along with its case, event
        ' and auto docket.
        Dim Processes As New List(Of FENRIZABaseClassItem)
        Processes.Add(_current.ToBaseItem)

        Dim oCase As cCase = Nothing
        If _current.ParentCase IsNot Nothing Then
            oCase = _current.ParentCase
        End If

        Dim oCaseEvent As cCaseEvent = Nothing, oDocket As cCaseDocket = Nothing
        If oCase IsNot Nothing Then
            oCaseEvent = oCase.CaseEvents.GetByCaseProcessAction(_current)
            ' The docket is matched on the action and the report's QueryKey.
            oDocket = oCase.CaseDockets.FindAutoDocket(_current, rpt.QueryKey)
        End If

        Dim oEvent As cEvent = Nothing
        If oCaseEvent IsNot Nothing Then
            oEvent = oCaseEvent.ParentEvent
        End If

        'Check to see if the report is a word query.
        If Not frmWordForm.HandleWordQuery(rpt, Processes.ToArray, oCase, oEvent) Then
            Call Printing.Print(rpt, Processes.ToArray, oCase,
                                oEvent, oDocket, "", 1, True, False, False, Nothing)
            rpt = Nothing
            oCase = Nothing
            oCaseEvent = Nothing
            oDocket = Nothing
            Processes.Clear()
            Processes = Nothing
            oEvent = Nothing
        End If

    End Sub

    Public Sub SetToolPermissions()
        ' Add needs a writable control and a collection; Delete also needs at least one action;
        ' Edit ignores ReadOnly because the dialog opens read-only.
        Add.Enabled = Not Me.ReadOnly AndAlso CaseProcessActions IsNot Nothing
        Delete.Enabled = Not Me.ReadOnly AndAlso CaseProcessActions IsNot Nothing AndAlso CaseProcessActions.Count > 0
        Edit.Enabled = CaseProcessActions IsNot Nothing AndAlso CaseProcessActions.Count > 0
    End Sub

#End Region


#Region "User Control Interface"

    ''' <summary>
    ''' Nothing clears the grid; a cCase assigns its actions, and the setter then rebuilds the rows;
    ''' any other item type is ignored.
    ''' </summary>
    Public Overrides Sub RefreshControl(ByVal pCase As FENRIZABaseClassItem)
        If pCase Is Nothing Then
            ClearData()
        Else
            If TypeOf pCase Is cCase Then CaseProcessActions = CType(pCase, cCase).CaseProcessActions
        End If
    End Sub

    Public Sub ClearData()
        ' Runs the property setter, whose SetupDisplay clears the rows and stops at the missing
        ' collection.
        CaseProcessActions = Nothing
    End Sub

    Public Sub SetGridPerGenerlHeaderFormat(ByVal format As String)

    End Sub
#End Region

    Private Sub fgProcessAction_AfterResizeColumn(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgProcessAction.AfterResizeColumn
        ' The new width is stored, and SetupDisplay applies it on the next load.
        PersistUI.SaveCaseInformationGridColumnWidth(fgProcessAction, e.Col, Nothing)
    End Sub

    Private Sub fgProcessAction_AfterDragColumn(sender As Object, e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles fgProcessAction.AfterDragColumn
        ' The new column order is stored after a column is dragged.
        PersistUI.SaveCaseInformationColumnOrder(fgProcessAction)
    End Sub
End Class
