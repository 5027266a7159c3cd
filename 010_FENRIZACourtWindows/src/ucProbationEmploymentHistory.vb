' A user control that lists a party's employment and activity records in a flex grid and shows the
' selected record in a detail control beside it. Assigning Employments rebuilds the activity-type
' combo list and reloads the grid, each row carrying its record in UserData. Selecting a row sets
' CurrentEmployment, which feeds the detail control and routes that record's PropertyChanged
' events back here to refresh its row and possibly add a docket entry to the probation case. Only
' the activity type cell can be edited in the grid, and the toolbar adds or deletes records,
' saving the collection each time.
Imports Infragistics.Win.UltraWinToolbars
Imports C1.Win.C1FlexGrid

Public Class ucProbationEmploymentHistory
    ''' <summary>
    ''' The values are used directly as grid column indexes, so the member order must match the
    ''' grid's column layout, with Fixed taking column 0.
    ''' </summary>
    Private Enum ecol
        Fixed
        ActivityType
        StartDate
        EndDate
        NumberDays
        Outcome
        Employer
        Address
        Supervisor
        Contact
        Phone
        Wages
    End Enum

    ''' <summary>
    ''' InitializeComponent has to run before SetStyles and the Employments assignment, because both
    ''' touch fg; assigning Employments also loads the grid.
    ''' </summary>
    Public Sub New(ByVal pemployments As FENRIZA.Court.Business.cPartyEmployments, ByVal pcase As FENRIZA.Court.Business.cCase)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetStyles()
        Me.Employments = pemployments
        Me.ProbationCase = pcase

    End Sub
    ' ** public
    Private WithEvents _ucSingle As ucPartyEmploymentSingle = Nothing
    Private _employments As FENRIZA.Court.Business.cPartyEmployments = Nothing
    Public Property Employments() As FENRIZA.Court.Business.cPartyEmployments
        Get
            Return _employments
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cPartyEmployments)
            ' The outgoing collection is saved only when it is replaced by a different instance.
            ' The first assignment, coming from Nothing, and reassigning the same instance skip
            ' the save but still redraw.
            If _employments IsNot Nothing AndAlso _employments IsNot value Then
                _employments.Save()
            End If
            _employments = value
            SetupDisplay()
        End Set
    End Property
    ''' <summary>
    ''' Declared WithEvents so the PropertyChanged handler follows whichever record is current and
    ''' stops hearing the previous one.
    ''' </summary>
    Private WithEvents _currentEmployment As FENRIZA.Court.Business.cPartyEmployment = Nothing
    Private Property CurrentEmployment() As FENRIZA.Court.Business.cPartyEmployment
        Get
            Return _currentEmployment
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cPartyEmployment)
            _currentEmployment = value
            SetSingleControl()
        End Set
    End Property

    Private _ProbationCase As FENRIZA.Court.Business.cCase = Nothing

    Friend Property ProbationCase() As FENRIZA.Court.Business.cCase
        Get
            Return _ProbationCase
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCase)
            _ProbationCase = value
        End Set
    End Property

    Private Sub _currentEmployment_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _currentEmployment.PropertyChanged
        If Bugoff() Then Exit Sub
        Dim row As Row = Me.GetRow(Me.CurrentEmployment)
        If row IsNot Nothing Then
            Me.RefreshRow(row.Index)
        End If
        If e.PropertyName.Trim.Length > 0 Then
            If Me.ProbationCase IsNot Nothing Then
                Dim code As FENRIZA.Court.Business.cDocketCode = (From x In CourtGlobal.Globals.DocketCodes Where x.DefaultImage.Trim.ToLower = "probationpartyemploymentchanged" AndAlso x.Active Select x).FirstOrDefault
                If code IsNot Nothing Then
                    Me.ProbationCase.CaseDockets.AddDocketCodeWithParseComplete(code, e.PropertyName, Me.ProbationCase, Me.CurrentEmployment)
                End If
            End If
        End If
    End Sub
    ' ** private
    Private Function GetRow(ByVal pemp As FENRIZA.Court.Business.cPartyEmployment) As Row
        ' Rows are matched by ID rather than by reference, so a different instance with the same
        ' ID still finds its row. The result is Nothing when pemp is Nothing or no data row
        ' matches.
        If Me.Bugoff Then Return Nothing
        Dim ret As Row = Nothing
        If pemp IsNot Nothing Then
            Dim p As FENRIZA.Court.Business.cPartyEmployment = Nothing
            For i As Integer = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
                p = TryCast(Me.fg.Rows(i).UserData, FENRIZA.Court.Business.cPartyEmployment)
                If p IsNot Nothing Then
                    If p.ID = pemp.ID Then ret = Me.fg.Rows(i) : Exit For
                End If
            Next
        End If
        Return ret
    End Function
    Private Sub SetupDisplay()
        ' The combo list is built before the rows are loaded.
        Me.CreateComboLists()
        Me.LoadFG()
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub CreateComboLists()
        Dim sb As New System.Text.StringBuilder
        ' The result is a pipe-separated list of descriptions from active ActivityType lookups,
        ' ordered by DisplayOrder. For example, two active entries give "A|B". fg_AfterEdit maps
        ' the chosen description back to a code.
        For Each row As FENRIZA.Court.Business.cLookup In (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ActivityType" AndAlso x.Active Select x).OrderBy(Function(x) x.DisplayOrder).ToList
            sb.AppendFormat("{0}{1}", If(sb.Length > 0, "|", ""), row.Description)
        Next
        Me.fg.Cols(ecol.ActivityType).ComboList = sb.ToString
    End Sub

    Private Sub SetStyles()
        ' One editor instance is shared by both date columns.
        Dim c As New FENRIZA.GalsaLix.CourtDateBox
        c.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.fg.Cols(ecol.StartDate).Editor = c
        Me.fg.Cols(ecol.EndDate).Editor = c
    End Sub
    Private Sub SetSingleControl()
        ' The detail control is created and docked on the first selection. Later selections reuse
        ' it and only swap its Employment.
        If Me._ucSingle Is Nothing Then
            Me._ucSingle = New ucPartyEmploymentSingle(Me.CurrentEmployment)
            Me._ucSingle.Dock = DockStyle.Fill
            Me.pnlSingleControl.Controls.Add(Me._ucSingle)
        Else
            Me._ucSingle.Employment = Me.CurrentEmployment
        End If
    End Sub
    ' ** database logic
#Region "database logic"
    Private Function Bugoff() As Boolean
        ' This returns true while the grid is disposed or being disposed. Every method that
        ' touches fg checks it first, because events can still arrive after the control closes.
        Return (Me.fg.IsDisposed OrElse Me.fg.Disposing)
    End Function
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Only data rows pass this check. With 1 fixed row and 4 rows in total, indexes 1 to 3
        ' pass, while 0, 4 and -1 are rejected.
        Return (Me.Bugoff OrElse index < Me.fg.Rows.Fixed OrElse index >= Me.fg.Rows.Count)
    End Function

    Private Sub ClearFG()
        If Me.Bugoff Then Exit Sub
        ' attempt to clean up - may be unnecessary because of mdi/garbage collection?
        For i As Integer = 0 To Me.fg.Rows.Count - 1
            ' UserData is cleared on every row, fixed rows included, before the data rows are
            ' dropped.
            Me.fg.Rows(i).UserData = Nothing
        Next
        ' Cutting Count back to Fixed removes all data rows but keeps the header rows.
        Me.fg.Rows.Count = Me.fg.Rows.Fixed
    End Sub
    Private Sub LoadFG()
        If Me.Bugoff Then Exit Sub
        Me.ClearFG()
        Dim row As Row = Nothing
        Dim pemp As FENRIZA.Court.Business.cPartyEmployment = Nothing
        If Not Me.Employments Is Nothing Then
            ' Rows are added in the collection's enumeration order.
            For i As Integer = 0 To Me.Employments.Count - 1
                pemp = Me.Employments.ElementAt(i)
                row = Me.fg.Rows.Add()
                row.UserData = pemp
                Me.RefreshRow(row.Index)
            Next
        End If
        ' select the first row if any
        Me.fg.Row = -1
        If Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
            ' Moving from -1 to the first data row makes this a change of selection, so
            ' fg_SelChange sets CurrentEmployment. With no data rows the selection stays at -1 and
            ' CurrentEmployment keeps its old value.
            Me.fg.Row = Me.fg.Rows.Fixed
        End If
    End Sub
    Private Sub RefreshRow(ByVal index As Integer)
        If Me.IndexOutOfRange(index) Then Exit Sub
        Dim row As Row = Nothing
        Dim pemp As FENRIZA.Court.Business.cPartyEmployment = Nothing
        row = Me.fg.Rows(index)
        pemp = TryCast(row.UserData, FENRIZA.Court.Business.cPartyEmployment)
        If pemp IsNot Nothing Then
            If pemp IsNot Nothing Then
                ' lookup values
                Dim lookup As FENRIZA.Court.Business.cLookup = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ActivityType" AndAlso x.Code.ToLower.Trim = pemp.ActivityType.ToLower.Trim).FirstOrDefault
                If lookup IsNot Nothing Then
                    row.Item(ecol.ActivityType) = lookup.Description
                    ' For program activities, the Employer column shows the program type, and the
                    ' day count includes both ends. A start on the 1st and an end on the 10th
                    ' gives DateDiff 9 + 1 = 10.
                    If lookup.LookupKey.ToLower.Trim = "program" Then
                        Dim pt As FENRIZA.Court.Business.cLookup = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ProgramType" AndAlso x.Code.ToLower.Trim = pemp.ProgramType.ToLower.Trim).FirstOrDefault
                        If pt IsNot Nothing Then
                            row.Item(ecol.Employer) = pt.Description
                        End If
                        ' Date.MinValue means the date was never set, so the day count is left
                        ' blank unless both dates are set.
                        If pemp.StartDate > Date.MinValue AndAlso pemp.EndDate > Date.MinValue Then
                            row.Item(ecol.NumberDays) = DateDiff(DateInterval.Day, pemp.StartDate, pemp.EndDate) + 1
                        Else
                            row.Item(ecol.NumberDays) = ""
                            row.Item(ecol.NumberDays) = Nothing
                        End If
                    Else
                        ' For non-program activities, the employer name is shown and the day count
                        ' is empty.
                        row.Item(ecol.Employer) = pemp.Name
                        row.Item(ecol.NumberDays) = Nothing
                    End If
                Else
                    ' An activity code with no lookup blanks the type, employer and day count
                    ' cells.
                    row.Item(ecol.Employer) = ""
                    row.Item(ecol.ActivityType) = ""
                    row.Item(ecol.NumberDays) = ""
                End If
                If pemp.StartDate > Date.MinValue Then
                    row.Item(ecol.StartDate) = pemp.StartDate
                Else
                    row.Item(ecol.StartDate) = Nothing
                End If
                If pemp.EndDate > Date.MinValue Then
                    row.Item(ecol.EndDate) = pemp.EndDate
                Else
                    row.Item(ecol.EndDate) = Nothing
                End If
                ' The outcome lookup uses the ProgramOutcome group for every record, whatever its
                ' activity type.
                lookup = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ProgramOutcome" AndAlso x.Code.ToLower.Trim = pemp.Outcome.ToLower.Trim).FirstOrDefault
                If lookup IsNot Nothing Then
                    row.Item(ecol.Outcome) = lookup.Description
                Else
                    row.Item(ecol.Outcome) = ""
                End If
                lookup = Nothing
                row.Item(ecol.Address) = pemp.AddressFormat
                row.Item(ecol.Supervisor) = pemp.Supervisor
                row.Item(ecol.Contact) = pemp.Contact
                row.Item(ecol.Phone) = pemp.Phone
                row.Item(ecol.Wages) = pemp.Wages
                pemp = Nothing
            End If
        End If
    End Sub
#End Region

    Private Sub fg_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.SelChange
        ' Selections on fixed rows or at -1 are ignored, which leaves CurrentEmployment unchanged.
        If Me.IndexOutOfRange(Me.fg.Row) Then Exit Sub
        Dim pemp As FENRIZA.Court.Business.cPartyEmployment = TryCast(Me.fg.Rows(Me.fg.Row).UserData, FENRIZA.Court.Business.cPartyEmployment)
        If pemp IsNot Nothing Then
            Me.CurrentEmployment = pemp
        End If
    End Sub

    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If Me.IndexOutOfRange(e.Row) Then Exit Sub
        ' The ActivityType case is empty, so that edit is allowed, while every other column's edit
        ' is cancelled.
        Select Case e.Col
            Case ecol.ActivityType
            Case Else
                e.Cancel = True
        End Select
    End Sub

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If Me.IndexOutOfRange(e.Row) Then Exit Sub
        Dim row As Row = Me.fg.Rows(e.Row)
        If row IsNot Nothing Then
            Dim pemp As FENRIZA.Court.Business.cPartyEmployment = TryCast(row.UserData, FENRIZA.Court.Business.cPartyEmployment)
            If pemp IsNot Nothing Then
                Select Case e.Col
                    Case ecol.ActivityType
                        ' The combo stores the description text, so the code is found by exact
                        ' description match, with the first match winning if descriptions repeat.
                        Dim desc As String = FENRIZALib.Conversion.CStrFromObj(Me.fg.Rows(e.Row).Item(e.Col))
                        Dim lookup As FENRIZA.Court.Business.cLookup = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup = "ActivityType" AndAlso x.Description = desc).FirstOrDefault
                        If lookup IsNot Nothing Then
                            pemp.ActivityType = lookup.Code
                            ' The detail control is given the new lookup so it shows the same
                            ' activity type as the grid.
                            Me._ucSingle.ActivityType = lookup
                        Else
                            ' When no lookup matches, the row is redrawn from the record, putting
                            ' back the previous description.
                            Me.RefreshRow(e.Row)
                        End If
                End Select
                ' The record is saved after any accepted edit, including one that was just
                ' reverted.
                pemp.Save()
            End If
        End If
    End Sub

#Region " Toolbar Codes "
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' The tool keys are compared in lowercase.
        Select Case e.Tool.Key.ToLower
            Case "add"
                Me.AddEmployment()
            Case "delete"
                Me.DeleteEmployment()
        End Select
    End Sub
#End Region

    Private Sub AddEmployment()
        If Me.Employments Is Nothing OrElse Me.Bugoff Then Exit Sub
        ' The new record is appended as the last row and the collection is saved before the row is
        ' filled. The selection does not move to it.
        Dim pemp As FENRIZA.Court.Business.cPartyEmployment = Me.Employments.CreateNew
        Dim row As C1.Win.C1FlexGrid.Row = Me.fg.Rows.Add
        row.UserData = pemp
        Me.Employments.Save()
        Me.RefreshRow(row.Index)
    End Sub
    Private Sub DeleteEmployment()
        If Me.Employments Is Nothing OrElse Me.Bugoff OrElse Me.IndexOutOfRange(Me.fg.Row) Then Exit Sub
        ' Answering No leaves both the record and the row untouched.
        If MessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim row As C1.Win.C1FlexGrid.Row = Me.fg.Rows(Me.fg.Row)
        Dim pemp As FENRIZA.Court.Business.cPartyEmployment = TryCast(row.UserData, FENRIZA.Court.Business.cPartyEmployment)
        If pemp IsNot Nothing Then
            ' The record is deleted before its row is removed, and then the collection is saved.
            pemp.Delete(True)
            Me.fg.Rows.Remove(row)
            Me.Employments.Save()
        End If
    End Sub

End Class
