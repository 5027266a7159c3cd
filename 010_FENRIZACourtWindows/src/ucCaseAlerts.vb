' A user control that lists one case's alerts in a flex grid, one row per alert, with the alert
' object kept in the row's UserData. Grid edits, clicks and toolbar actions are written back to
' those alerts. Setting CaseObject, loading the control, and the case's child-added and
' child-removed events all rebuild the rows, while child-changed events refresh only the matching
' row. A single date editor serves every date column: StartEdit fills it from the alert and
' AfterEdit reads it back and saves. The deactivation cell shows either a date or a delete image,
' and the image marks an open alert.
Imports FENRIZA.Court.Business
Public Class ucCaseAlerts

    ''' <summary>
    ''' Values are used as indexes into fgAlerts.Cols and compared with e.Col, so their order must
    ''' match the grid's column order.
    ''' </summary>
    Private Enum fgCol
        AlertType = 0
        ActivationDate = 1
        FollowUpDate = 2
        DeactivationDate = 3
        CreatedBy = 4
        ClosedBy = 5
    End Enum

    ''' <summary>
    ''' Raised from StartEdit once the shared date editor has been filled for an activation,
    ''' follow-up or closed deactivation date.
    ''' </summary>
    Public Event EditingDate(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property CaseObject As cCase
        Get
            Return _case
        End Get
        Set(value As cCase)
            ' Because _case is declared WithEvents, this assignment also moves the ChildAdded,
            ' ChildChanged and ChildRemoved handlers to the new case before the rows are rebuilt.
            _case = value
            LoadCaseAlerts()
        End Set
    End Property

    Private WithEvents _case As cCase = Nothing
    ''' <summary>
    ''' One editor instance shared by all date columns; its KeyDown handler is attached in
    ''' CreateStyles and detached, with the editor disposed, when the control is disposed.
    ''' </summary>
    Private EditorCourtDateBox As New FENRIZA.GalsaLix.CourtDateBox

    ''' <summary>
    ''' Sets _case without rebuilding rows; the grid is filled when the Load event fires.
    ''' </summary>
    Public Sub New(ByVal pcase As cCase)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _case = pcase

        ' Add any initialization after the InitializeComponent() call.
        CreateStyles()

    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CreateStyles()

    End Sub

    ''' <summary>
    ''' Builds the column styles and sizes the control to the grid; both constructors call it right
    ''' after InitializeComponent, before any rows exist.
    ''' </summary>
    Private Sub CreateStyles()
        Dim iWidth As Integer
        Dim col As C1.Win.C1FlexGrid.Column
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        Dim types As String, typs As IEnumerable(Of String)
        Dim lookups As cLookups
        '
        CourtGlobal.SetGridColors(fgAlerts, "tblCaseAlert")

        'Adjust for border
        iWidth = 2
        ' Width is 2 plus every visible column, e.g. visible columns of 100 and 80 give a control
        ' width of 182.
        For Each col In fgAlerts.Cols
            If col.Visible Then iWidth += col.Width
        Next
        Me.Size = New Size(iWidth, Me.Size.Height)

        'Get our lookup items in a string
        lookups = CourtGlobal.Globals.Lookups
        ' Only active lookups whose group matches "casealerttypes" ignoring case are offered.
        typs = (From x In lookups
                Where String.Compare(x.LookupGroup, "casealerttypes", True) = 0 AndAlso x.Active
                Select x.Description)
        ' The descriptions are sorted and joined with "|" into the combo list format, e.g.
        ' "Court|Warrant"; AfterEdit later maps the chosen description back to a code.
        types = Join((From x In typs Order By x Select x).ToList.ToArray, "|")

        cs = Nothing
        'Alert types
        cs = fgAlerts.Styles.Add("AlertType", "Normal")
        cs.DataType = GetType(String)
        cs.ComboList = types
        fgAlerts.Cols(fgCol.AlertType).Style = cs

        'Date columns
        cs = fgAlerts.Styles.Add("DateEdit", "Normal")
        cs.DataType = GetType(Date)
        cs.Editor = EditorCourtDateBox
        fgAlerts.Cols(fgCol.ActivationDate).Style = cs
        fgAlerts.Cols(fgCol.FollowUpDate).Style = cs

        cs = fgAlerts.Styles.Add("XStyle", "Normal")
        cs.BackgroundImage = My.Resources.Delete_16

        ' Add event handlers:
        ' Need to handle the TAB key ourselves.
        AddHandler EditorCourtDateBox.KeyDown, AddressOf HandleKeyDown

    End Sub

    ''' <summary>
    ''' The editor receives Tab itself, so the keystroke is sent again to move focus on from the
    ''' editor.
    ''' </summary>
    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        If e.KeyData = Keys.Tab Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub LoadCaseAlerts()

        ' Leaves the grid untouched once it is gone or being torn down.
        If BugOff() Then Exit Sub

        ' Only the row position is kept, so after the rebuild the same position is selected even
        ' if a different alert now sits there.
        Dim iSaveIndex = fgAlerts.Row
        ClearFG()

        If _case IsNot Nothing Then
            Dim row As C1.Win.C1FlexGrid.Row = Nothing
            ' Sorting on DeactivationDate first puts alerts whose deactivation date is still
            ' Date.MinValue, the open ones, before closed ones.
            For Each alert As cCaseAlert In (From x In _case.CaseAlerts
                                             Order By x.DeactivationDate, x.ActivationDate).ToList
                row = fgAlerts.Rows.Add()
                row.UserData = alert
                RefreshRow(row.Index)
            Next
        End If
        'If we have rows, restore the previous selection
        If iSaveIndex >= fgAlerts.Rows.Fixed AndAlso iSaveIndex < fgAlerts.Rows.Count Then
            fgAlerts.Row = iSaveIndex
        Else
            If fgAlerts.Rows.Count > fgAlerts.Rows.Fixed Then
                fgAlerts.Row = fgAlerts.Rows.Fixed
            Else
                fgAlerts.Row = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a case to be set. The new alert is saved once as created and again after its type and
    ''' active flag are set from the dialog.
    ''' </summary>
    Private Sub AddCaseAlert()

        Using dlg As New frmAddCaseAlert()

            If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                'Add alert
                Dim alert = _case.CaseAlerts.CreateNew()
                alert.Save()
                alert.CaseAlertType = dlg.SelectedItem.Code
                alert.Active = True
                alert.Save()

                LoadCaseAlerts()

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Needs the DeleteCaseAlert right. Yes closes the selected alert with the database time and
    ''' current user, No deletes it, and Cancel changes nothing.
    ''' </summary>
    Private Sub DeleteAlert()

        Dim dr As DialogResult
        Dim alert As cCaseAlert
        'Make changes to current row
        If CourtGlobal.CurrentUser.Rights.CanAccess("DeleteCaseAlert") Then
            If fgAlerts.IsDisposed OrElse fgAlerts.Disposing() Then Exit Sub
            ' Rejects header rows and rows that carry no alert.
            If fgAlerts.Row < fgAlerts.Rows.Fixed OrElse Not TypeOf (fgAlerts.Rows(fgAlerts.Row).UserData) Is cCaseAlert Then
                MessageBox.Show("Please select an alert!", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            alert = TryCast(fgAlerts.Rows(fgAlerts.Row).UserData, cCaseAlert)
            'Ask if they just want to deactivate instead
            dr = MessageBox.Show("Do you wish to deactivate the alert instead?", "Delete Alert", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            Select Case dr
                Case System.Windows.Forms.DialogResult.Yes
                    'Deactivate alert
                    alert.DeactivationDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
                    alert.DeactivateByUserID = CurrentUser.PartyID
                    alert.Active = False
                    alert.Save()
                    LoadCaseAlerts()

                Case System.Windows.Forms.DialogResult.No
                    'Delete alert
                    alert.Delete(True)
                    LoadCaseAlerts()

            End Select

        Else
            MessageBox.Show("Insufficient rights to perform the desired action.", "Rights", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Clearing the WithEvents field also detaches the case event handlers, so case changes no
    ''' longer reach this control.
    ''' </summary>
    Public Sub DisposeControl()
        _case = Nothing
    End Sub

    Private Function BugOff() As Boolean
        'Keep from reporting an error involving dropped fg
        Return fgAlerts Is Nothing OrElse fgAlerts.IsDisposed OrElse fgAlerts.Disposing
    End Function


    ''' <summary>
    ''' True for header rows, rows past the end, or a missing grid; with one fixed row and a count
    ''' of 4, only 1 to 3 pass.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return BugOff() OrElse index < fgAlerts.Rows.Fixed OrElse index >= fgAlerts.Rows.Count
    End Function

    ''' <summary>
    ''' Drops the alert references from all rows before cutting the grid back to its header rows.
    ''' </summary>
    Private Sub ClearFG()

        If BugOff() Then Exit Sub

        For i = 0 To fgAlerts.Rows.Count - 1
            fgAlerts.Rows(i).UserData = Nothing
        Next
        fgAlerts.Rows.Count = fgAlerts.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Fills one row's cells from its alert, showing Date.MinValue dates and unknown codes or users
    ''' as blanks.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)

        If IndexOutOfRange(index) Then Exit Sub

        Dim row As C1.Win.C1FlexGrid.Row = fgAlerts.Rows(index)
        If row Is Nothing Then Exit Sub

        Dim alert As cCaseAlert = TryCast(row.UserData, cCaseAlert)
        If alert Is Nothing Then Exit Sub

        ' An alert type code with no lookup in this group shows as an empty description.
        Dim lookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(alert.CaseAlertType, "CaseAlertTypes")
        If lookup IsNot Nothing Then
            row.Item(fgCol.AlertType) = lookup.Description
        Else
            row.Item(fgCol.AlertType) = ""
        End If

        If alert.ActivationDate > Date.MinValue Then
            row.Item(fgCol.ActivationDate) = alert.ActivationDate
        Else
            row.Item(fgCol.ActivationDate) = Nothing
        End If

        ' The deactivation column holds either the deactivation date or the Delete image. The image
        ' marks an alert that is still open, and a click on that cell closes it.
        If alert.DeactivationDate > Date.MinValue Then
            'Clear image
            fgAlerts.SetCellImage(row.Index, fgCol.DeactivationDate, Nothing)
            ' A closed alert's cell uses the date style, so its date can be edited through the
            ' shared editor.
            fgAlerts.SetCellStyle(row.Index, fgCol.DeactivationDate, "DateEdit")
            row.Item(fgCol.DeactivationDate) = alert.DeactivationDate
        Else
            ' An open alert's cell shows the delete image; MouseClick closes the alert and
            ' StartEdit refuses editing here.
            fgAlerts.SetCellStyle(row.Index, fgCol.DeactivationDate, "XStyle")
            fgAlerts.SetCellImage(row.Index, fgCol.DeactivationDate, My.Resources.Delete_16)
        End If

        If alert.FollowUpDate > Date.MinValue Then
            row.Item(fgCol.FollowUpDate) = alert.FollowUpDate
        Else
            row.Item(fgCol.FollowUpDate) = Nothing
        End If

        ' Users are matched by PartyID, and the login is shown; no match gives a blank cell.
        Dim user = CourtGlobal.Globals.PartyUsers.Where(Function(x) x.PartyID = alert.CreateByUserID).FirstOrDefault
        If user IsNot Nothing Then
            row.Item(fgCol.CreatedBy) = user.UserLogin
        Else
            row.Item(fgCol.CreatedBy) = ""
        End If


        user = CourtGlobal.Globals.PartyUsers.Where(Function(x) x.PartyID = alert.DeactivateByUserID).FirstOrDefault
        If user IsNot Nothing Then
            row.Item(fgCol.ClosedBy) = user.UserLogin
        Else
            row.Item(fgCol.ClosedBy) = ""
        End If

    End Sub

    ''' <summary>
    ''' Copies the edited cell back into the alert and saves it; an edit in any column ends in a
    ''' save.
    ''' </summary>
    Private Sub fgAlerts_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgAlerts.AfterEdit

        If IndexOutOfRange(e.Row) Then Exit Sub

        Dim row As C1.Win.C1FlexGrid.Row = fgAlerts.Rows(e.Row)
        If row Is Nothing Then Exit Sub

        Dim alert As cCaseAlert = TryCast(row.UserData, cCaseAlert)
        If alert Is Nothing Then Exit Sub

        Select Case e.Col
            Case fgCol.AlertType
                Dim description As String = CStrFromObj(row.Item(fgCol.AlertType))
                ' Matches the exact description within the alert type group; if nothing matches,
                ' the alert keeps its old type.
                Dim lookup = CourtGlobal.Globals.Lookups.Where(Function(x) x.LookupGroup.ToLower = "casealerttypes" AndAlso x.Description = description).FirstOrDefault
                If lookup IsNot Nothing Then
                    alert.CaseAlertType = lookup.Code
                End If

            Case fgCol.ActivationDate
                ' Dates come from the shared editor rather than the cell, since StartEdit loaded
                ' the editor for this edit.
                alert.ActivationDate = CDateFromObj(EditorCourtDateBox.Value)

            Case fgCol.DeactivationDate
                If fgAlerts.GetCellImage(e.Row, e.Col) Is My.Resources.Delete_16 Then
                    alert.DeactivationDate = CourtGlobal.Globals.Database.GetCurrentDateTime
                Else
                    alert.DeactivationDate = EditorCourtDateBox.Value
                End If

            Case fgCol.FollowUpDate
                alert.FollowUpDate = CDateFromObj(EditorCourtDateBox.Value)

        End Select

        alert.Save()

    End Sub

    Private Sub fgAlerts_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgAlerts.MouseClick

        ' Uses the grid's current row and column, which the click has just set, rather than the
        ' mouse position.
        If BugOff() Then Exit Sub

        ' A single click on the deactivation date of an open alert closes it at once, with no
        ' confirmation.
        ' Alerts that already have a deactivation date ignore the click.
        If fgAlerts.Col = fgCol.DeactivationDate AndAlso Not IndexOutOfRange(fgAlerts.Row) Then
            Dim alert As cCaseAlert = TryCast(fgAlerts.Rows(fgAlerts.Row).UserData, cCaseAlert)

            If alert IsNot Nothing AndAlso alert.DeactivationDate = Date.MinValue Then
                alert.DeactivationDate = CourtGlobal.Globals.Database.GetCurrentDateTime
                alert.DeactivateByUserID = CurrentUser.PartyID
                alert.Active = False
                alert.Save()
                ' Only this row is redrawn, so the closed alert keeps its position until the next
                ' full reload re-sorts it.
                RefreshRow(fgAlerts.Row)

            End If

        End If

    End Sub

    Private Sub fgAlerts_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgAlerts.StartEdit

        If IndexOutOfRange(e.Row) Then Exit Sub

        Dim alert As cCaseAlert = TryCast(fgAlerts.Rows(e.Row).UserData, cCaseAlert)
        If alert Is Nothing Then Exit Sub

        ' The alert type column falls through with no action, so its combo edit goes ahead
        ' unchanged.
        Select Case e.Col
            Case fgCol.AlertType
            Case fgCol.ActivationDate
                fgAlerts.Cols(fgCol.ActivationDate).Editor = EditorCourtDateBox
                EditorCourtDateBox.Value = alert.ActivationDate
                RaiseEvent EditingDate(Me, EventArgs.Empty)

            Case fgCol.DeactivationDate
                ' Only closed alerts can have their deactivation date edited; open ones are closed
                ' by clicking instead.
                If alert.DeactivationDate > Date.MinValue Then
                    fgAlerts.Cols(fgCol.DeactivationDate).Editor = EditorCourtDateBox
                    EditorCourtDateBox.Value = alert.DeactivationDate
                    RaiseEvent EditingDate(Me, EventArgs.Empty)
                Else
                    'Disallow edit
                    e.Cancel = True
                End If

            Case fgCol.FollowUpDate
                fgAlerts.Cols(fgCol.FollowUpDate).Editor = EditorCourtDateBox
                EditorCourtDateBox.Value = alert.FollowUpDate
                RaiseEvent EditingDate(Me, EventArgs.Empty)

        End Select

    End Sub

    Private Sub ucCaseAlerts_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If EditorCourtDateBox IsNot Nothing Then
            ' Remove event handlers:
            RemoveHandler EditorCourtDateBox.KeyDown, AddressOf HandleKeyDown

            EditorCourtDateBox.Dispose()
            EditorCourtDateBox = Nothing
        End If

    End Sub

    Private Sub ucCaseAlerts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Rows are first filled here, since neither constructor loads them.
        LoadCaseAlerts()

    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        ' Tool keys map to the add and delete actions; other tools are ignored.
        Select Case e.Tool.Key
            Case "AddAlert"
                AddCaseAlert()

            Case "DeleteAlert"
                DeleteAlert()

        End Select

    End Sub

    ''' <summary>
    ''' Scans every row, header rows included, for the alert with this ID; returns -1 if none is
    ''' found or the grid is gone, and callers treat -1 as out of range.
    ''' </summary>
    Private Function FindRowIndex(ByVal caseAlertID As Integer) As Integer

        If BugOff() Then Return -1

        Dim alert As cCaseAlert = Nothing

        For i = 0 To fgAlerts.Rows.Count - 1
            alert = TryCast(fgAlerts.Rows(i).UserData, cCaseAlert)
            If alert IsNot Nothing AndAlso alert.ID = caseAlertID Then Return i
        Next

        Return -1

    End Function


#Region "        CHANGE HANDLERS"

    ''' <summary>
    ''' A new alert can change the sort order, so the whole grid is rebuilt.
    ''' </summary>
    Private Sub _case_ChildAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles _case.ChildAdded

        If TypeOf e.ItemAdded Is cCaseAlert Then
            LoadCaseAlerts()
        End If

    End Sub

    Private Sub _case_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _case.ChildChanged

        If Not TypeOf e.Item Is cCaseAlert Then Exit Sub

        ' Only these three properties refresh the row; changes to others, such as FollowUpDate or
        ' the user IDs, leave the grid as it is until the next reload.
        Select Case e.PropertyName
            Case "CaseAlertType", "ActivationDate", "DeactivationDate"
                Dim iRowIndex = FindRowIndex(e.Item.ID)
                If IndexOutOfRange(iRowIndex) = False Then RefreshRow(iRowIndex)

            Case Else
                'Do nothing for all other properties
        End Select

    End Sub

    Private Sub _case_ChildRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles _case.ChildRemoved

        ' Rebuilding drops the removed alert's row and its reference.
        If TypeOf e.ItemRemoved Is cCaseAlert Then
            LoadCaseAlerts()
        End If

    End Sub

#End Region

End Class
