' A user control for picking codefendant parties for a parent case, which also lists the cases
' already linked to that parent as codefendant cases. Setting ParentCase closes the cases opened
' for the old parent, empties the codefendant grid and fills the existing-cases grid again. Each
' existing case is opened through CourtGlobal.Globals.OpenGlobalCase and kept in its row's
' UserData until ClearOpenCases closes it. Codefendant rows carry a cParty in UserData, and
' counting, removal, duplicate checks and array export all test for that type. Requests for a new
' codefendant case are passed to listeners through AddNewRequested.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class ucCodefendantSelection
    Inherits FENRIZA.DradaNo.FENRIZAUserControl
    Public Event AddNewRequested As EventHandler

#Region "Page Level Variables"
    Protected _ParentCase As Business.cCase
    Protected _ShowExisting As Boolean = True
#End Region

#Region "Public Properties"
    Public Property ParentCase() As Business.cCase
        Get
            Return _ParentCase
        End Get
        Set(ByVal Value As Business.cCase)
            ' The flag is true only when a parent was already set. The old parent's opened cases
            ' are closed before the swap, and the grid is reset only in that case; the first
            ' assignment relies on Load to fill the grid.
            Dim bCodefendantsCleared As Boolean = (Not _ParentCase Is Nothing)
            If bCodefendantsCleared Then Me.ClearOpenCases()
            _ParentCase = Value
            If bCodefendantsCleared Then
                ' Clearing content removes cell text but leaves UserData, so the loop detaches
                ' each cParty; otherwise the rows would still count as codefendants.
                fgCodefendants.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
                For Each fgRow As C1.Win.C1FlexGrid.Row In fgCodefendants.Rows
                    If TypeOf fgRow.UserData Is Business.cParty Then fgRow.UserData = Nothing
                Next
                If ShowExisting Then PopulateExistingCaseNumbersAndNames()
            End If
            SetToolPermissions()
        End Set
    End Property

    <Description("Shows/Hides Add Codefendant Panel"), Category("FENRIZA"), DefaultValue(True)>
    Public Property AddCodefendantVisible() As Boolean
        Get
            Return newcodefendant.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' SetToolPermissions runs on load, on parent change and on read-only change, and it
            ' recomputes this Enabled state, overwriting what was set here.
            newcodefendant.Enabled = value
            ugbNewCodefendants.Visible = False
        End Set
    End Property

    <Description("Shows/Hides the View Case Button"), Category("FENRIZA"), DefaultValue(False)>
    Public Property ViewCaseVisible() As Boolean
        Get
            Return viewcase.Enabled
        End Get
        Set(ByVal value As Boolean)
            viewcase.Enabled = value
        End Set
    End Property

    <Description("Turn off/on Showing Existing Cases"), Category("FENRIZA"), DefaultValue(True)>
    Public Property ShowExisting() As Boolean
        Get
            Return _ShowExisting
        End Get
        Set(ByVal value As Boolean)
            _ShowExisting = value
            ' The guard skips the work while the child group box does not yet exist; Load applies
            ' the stored flag later.
            If Not ugbExisting Is Nothing Then
                ugbExisting.Visible = value
                PopulateExistingCaseNumbersAndNames()
            End If
        End Set
    End Property
#End Region

#Region "Page Events"
    Private Sub ucCodefendantSelection_ReadOnlyChanged(sender As Object, e As System.EventArgs) Handles Me.ReadOnlyChanged
        SetToolPermissions()
    End Sub
    Private Sub ucCodefendantSelection_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _ParentCase = Nothing
    End Sub
    Private Sub ucCodefendantSelection_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        ' Opened cases are closed here, while the grid is still alive; ClearOpenCases returns
        ' without closing anything once the grid is disposing.
        ClearOpenCases()
    End Sub
    Private Sub ucCodefendantSelection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Adds one blank row where the next codefendant is entered through the lookup in
        ' StartEdit.
        fgCodefendants.Rows.Count = fgCodefendants.Rows.Count + 1
        fgExistingCases.Styles("Normal").BackColor = CourtConstants.Colors.WindowBackground
        fgExistingCases.Cols(2).StyleNew.BackColor = CourtConstants.Colors.WindowBackground
        fgExistingCases.Cols(3).StyleNew.BackColor = CourtConstants.Colors.WindowBackground
        ' Column 2 holds the fixed "Codefendant" label written by StartEdit and stays hidden.
        fgCodefendants.Cols(2).AllowEditing = False
        fgCodefendants.Cols(2).Visible = False
        fgCodefendants.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.Always
        ugbExisting.Visible = _ShowExisting
        If ShowExisting Then PopulateExistingCaseNumbersAndNames()
        SetToolPermissions()
    End Sub
#End Region

#Region "Existing Grid Buttons"
    Private Sub btnViewCase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewCase.Click
        ' Row 0 is the header row, so only a selected data row can open a case.
        If fgExistingCases.Row > 0 Then
            Dim cOpenCase As Business.cCase = CType(fgExistingCases.Rows(fgExistingCases.Row).UserData, Business.cCase)
            If Not cOpenCase Is Nothing Then
                If Not CourtGlobal.HandleToMainForm Is Nothing Then
                    CourtGlobal.HandleToMainForm.OpenSingleCase(cOpenCase.CaseID)
                End If
            End If
        End If
    End Sub
    Private Sub btnNewCodefendantCase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewCodefendantCase.Click
        RaiseEvent AddNewRequested(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "Existing Case Grid Events"
#End Region

#Region "Codefendant Grid Events"
    Private Sub fgCodefendants_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCodefendants.CellButtonClick
        ' Only rows holding a party are removed, so the blank entry row survives a button click in
        ' column 3.
        If e.Col = 3 AndAlso TypeOf (fgCodefendants.Rows(e.Row).UserData) Is Business.cParty Then
            fgCodefendants.Rows.Remove(e.Row)
            e.Cancel = True
        End If
    End Sub
    Private Sub fgCodefendants_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCodefendants.KeyDown
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.DeleteRow, CourtGlobal.CourtKeys.DeleteRowForce
                If TypeOf (fgCodefendants.Rows(fgCodefendants.Row).UserData) Is Business.cParty Then
                    fgCodefendants.Rows.Remove(fgCodefendants.Row)
                End If
            Case CourtGlobal.CourtKeys.DoLookup
                ' Starting an edit on column 1 raises StartEdit, which opens the party search.
                fgCodefendants.StartEditing(fgCodefendants.Row, 1)
        End Select
    End Sub
    Private Sub fgCodefendants_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCodefendants.StartEdit
        ' Only column 1 of data rows opens the search. After a successful pick, e.Cancel is also
        ' set so the grid does not open its own editor over the values written here.
        If e.Row <= 0 Or e.Col <> 1 Then
            e.Cancel = True
            Exit Sub
        End If
        Dim findParty As New frmSearchParty()
        findParty.PartyTypeCode = "DEF"
        If findParty.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' GetPartyIDRowIndex returns 0 when the party is not found, and row 0 is the header,
            ' so any value above 0 means the party is already listed.
            If GetPartyIDRowIndex(findParty.Party.ID) > 0 Then
                MsgBox("The Party " & findParty.Party.DisplayName & " already exists in the codefendant list!", MsgBoxStyle.Exclamation, "Party already in list!")
                e.Cancel = True
                Exit Sub
            End If
            If Not ParentCase Is Nothing Then
                If ParentCase.CaseParties.ContainsPartyID(findParty.Party.ID) Then
                    MsgBox("The Party " & findParty.Party.DisplayName & " already exists in the Primary Case Party List!", MsgBoxStyle.Exclamation, "Party already in Parent Case!")
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            fgCodefendants.Rows(e.Row).UserData = findParty.Party
            fgCodefendants.Rows(e.Row).Item(1) = findParty.Party.DisplayName
            fgCodefendants.Rows(e.Row).Item(2) = "Codefendant"
            Dim liCodefendantCount As Integer = ActiveCodefendantRowCount()
            ' Keeps one spare blank row. Rows.Count includes the header. Example: header plus one
            ' blank row gives Count 2; after that row is filled, the party count is 1 and 2 - 2 =
            ' 0 <= 1, so Count becomes 3 with a new blank row.
            If (fgCodefendants.Rows.Count - 2) <= liCodefendantCount Then fgCodefendants.Rows.Count = fgCodefendants.Rows.Count + 1
            e.Cancel = True
            Dim btnRemove As New Button
            btnRemove.Text = "Remove"
            fgCodefendants.Cols(2).Editor = btnRemove
        End If
    End Sub
#End Region

#Region "Public Functions"
    Public Sub ClearOpenCases()
        If fgExistingCases.Disposing() OrElse fgExistingCases.IsDisposed() Then Exit Sub
        For Each Row As C1.Win.C1FlexGrid.Row In fgExistingCases.Rows
            If Not Row.UserData Is Nothing AndAlso TypeOf Row.UserData Is Business.cCase Then
                ' Each cCase here was opened by PopulateExistingCaseNumbersAndNames. Setting
                ' UserData to Nothing afterwards keeps a later call from closing the same case
                ' again.
                CourtGlobal.Globals.CloseGlobalCase(CType(fgExistingCases.Rows(Row.Index).UserData, Court.Business.cCase), False)
                fgExistingCases.Rows(Row.Index).UserData = Nothing
            End If
        Next
    End Sub
    Public Sub PopulateExistingCaseNumbersAndNames()
        If ParentCase Is Nothing Then Exit Sub
        ClearOpenCases()
        ' Opened cases are closed first; then UserData is cleared and the grid is cut back to just
        ' the header row.
        fgExistingCases.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        fgExistingCases.Rows.Count = 1
        Dim dtCodefendantCases As DataTable = ParentCase.GetIDsofCaseCodefendantCases()
        For Each drCodefendantCase As DataRow In dtCodefendantCases.Rows
            ' Each CaseID returned for the parent is opened as a global case. The case stays open
            ' until ClearOpenCases runs.
            Dim cOpenCase As Business.cCase = CourtGlobal.Globals.OpenGlobalCase(CInt(drCodefendantCase.Item("CaseID")))
            Dim Row As C1.Win.C1FlexGrid.Row = fgExistingCases.Rows.Add
            Row.UserData = cOpenCase
            Row.Item(1) = (cOpenCase).CaseNumber
            ' A case without a case number yet is shown as "(New Case)".
            If (cOpenCase).CaseNumber = String.Empty Then Row.Item(1) = "(New Case)"
            ' The defendant at position 1 is tried first and position 2 second; if neither exists,
            ' a placeholder name is shown.
            Dim cCodefendant As Business.cCaseParty = (cOpenCase).CaseParties.GetDefendant(1)
            If cCodefendant Is Nothing Then cCodefendant = (cOpenCase).CaseParties.GetDefendant(2)
            If Not cCodefendant Is Nothing Then
                Row.Item(2) = cCodefendant.DisplayName()
            Else
                Row.Item(2) = "(No Defendant Found)"
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only rows whose UserData is a cParty are counted, so the blank entry row and detached rows
    ''' are left out.
    ''' </summary>
    Public Function ActiveCodefendantRowCount() As Integer
        Dim liAddedParties As Integer = 0
        For Each fgRow As C1.Win.C1FlexGrid.Row In fgCodefendants.Rows
            If TypeOf fgRow.UserData Is Business.cParty Then liAddedParties += 1
        Next
        Return liAddedParties
    End Function

    Public Function GetArrayOfParties() As Business.cParty()
        ' VB array bounds are upper indexes, so count - 1 gives exactly count elements. With 2
        ' parties the array has 2 entries.
        Dim rceReturn(ActiveCodefendantRowCount() - 1) As Business.cParty
        ' The index moves forward only on party rows, so the array fills in grid order with no
        ' gaps. With no parties the upper bound is -1, giving an empty array.
        Dim liParties As Integer = 0
        For Each fgRow As C1.Win.C1FlexGrid.Row In fgCodefendants.Rows
            If TypeOf fgRow.UserData Is Business.cParty Then
                rceReturn(liParties) = CType(fgRow.UserData, Business.cParty)
                liParties += 1
            End If
        Next
        GetArrayOfParties = rceReturn
    End Function

    ''' <summary>
    ''' Callers get the grid control itself, so changes they make go straight to the rows this
    ''' control reads.
    ''' </summary>
    Public ReadOnly Property CodefendantGrid() As C1.Win.C1FlexGrid.C1FlexGrid
        Get
            Return fgCodefendants
        End Get
    End Property


    ''' <summary>
    ''' Returns the first matching row index, or 0 when no party row has that ID.
    ''' </summary>
    Public Function GetPartyIDRowIndex(ByVal piPartyID As Integer) As Integer
        For Each Row As C1.Win.C1FlexGrid.Row In fgCodefendants.Rows
            If TypeOf Row.UserData Is Business.cParty AndAlso piPartyID = CType(Row.UserData, Business.cParty).ID Then
                Return Row.Index
            End If
        Next
        Return 0
    End Function
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        ' Items are matched by lowercase name, either as the literal or as the control's own name.
        ' The branches mirror btnViewCase_Click and btnNewCodefendantCase_Click.
        Select Case e.ClickedItem.Name.ToLower
            Case "viewcase", viewcase.Name.ToLower
                If fgExistingCases.Row > 0 Then
                    Dim cOpenCase As Business.cCase = CType(fgExistingCases.Rows(fgExistingCases.Row).UserData, Business.cCase)
                    If Not cOpenCase Is Nothing Then
                        If Not CourtGlobal.HandleToMainForm Is Nothing Then
                            CourtGlobal.HandleToMainForm.OpenSingleCase(cOpenCase.CaseID)
                        End If
                    End If
                End If
            Case "newcodefendant", newcodefendant.Name.ToLower
                RaiseEvent AddNewRequested(Me, EventArgs.Empty)
        End Select
    End Sub
    Public Sub SetToolPermissions()
        ' AndAlso short-circuits, so _ParentCase and CourtType are checked for Nothing before
        ' their CanAdd is read. Adding is enabled only when the control is not read-only and both
        ' the case and its court type allow it.
        newcodefendant.Enabled = (Not Me.ReadOnly AndAlso Not _ParentCase Is Nothing AndAlso _ParentCase.CanAdd AndAlso Not _ParentCase.CourtType Is Nothing AndAlso _ParentCase.CourtType.CanAdd)
    End Sub
#End Region


End Class
