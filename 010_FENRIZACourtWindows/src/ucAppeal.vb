' Shows a case's appeals in a flex grid, newest first, and for the selected appeal shows its
' linked cases, its appellants and appellees with their attorneys, and its disposition and
' disposition date. SetupDisplay rebuilds the grid from the case's appeal collection. Selecting a
' row saves the appeal behind the row being left, then reopens the linked cases and refills the
' three list views and the disposition controls. Grid edits, the disposition combo and the date
' box write straight into the appeal held in the selected row's UserData. SaveControl and
' ClearControl persist the collection. Linked cases are opened through CourtGlobal.Globals and
' closed again whenever the linked-case list is cleared, including on dispose, while _loading and
' mbLoading keep the handlers quiet during the control's own changes.
Imports FENRIZA.Court.Business
Imports FENRIZA.Database
Imports C1.Win.C1FlexGrid

''' <summary>
''' The base class receives the case's appeal collection at construction, and its ParentKeyDown
''' event is relayed to the record sub-control.
''' </summary>
Public Class ucAppeal
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region " Variable Declarations "
    ''' <summary>
    ''' The case whose appeals are shown; ClearControl sets it to Nothing, after which SetupDisplay
    ''' only clears.
    ''' </summary>
    Private _Case As cCase = Nothing
    ''' <summary>
    ''' Filled by LoadOtherCases with cases obtained from OpenGlobalCase; ClearOtherCases and
    ''' RemoveCase pass each removed entry to CloseGlobalCase to balance that open.
    ''' </summary>
    Private _OtherCases As cCases = Nothing
    ''' <summary>
    ''' Cache for the Appeals property, reset to Nothing whenever _Case changes so the next read
    ''' takes the new case's collection.
    ''' </summary>
    Private _Appeals As cAppeals = Nothing
    ''' <summary>
    ''' True during SetupDisplay and ClearControl so that fgAppeal_AfterRowColChange ignores the row
    ''' changes they cause.
    ''' </summary>
    Private _loading As Boolean = False
    ''' <summary>
    ''' Created on the first use of the Record tool and reused afterwards; until then key presses
    ''' and appeal changes are not forwarded.
    ''' </summary>
    Private _ucAppealRecord As ucAppealRecord = Nothing
    ''' <summary>
    ''' Set once Load has bound cboDisposition's data source; SetDispInfo sets the combo only after
    ''' this.
    ''' </summary>
    Private mbFormLoaded As Boolean = False
    ''' <summary>
    ''' While true, the disposition combo and date handlers do not write into the appeal, so values
    ''' shown by code are not stored back.
    ''' </summary>
    Private mbLoading As Boolean = False
    ''' <summary>
    ''' The appeal party under the last right-click, kept so the context menu handlers can act on it
    ''' after the menu closes.
    ''' </summary>
    Private _clickedAppealParty As cAppealParty = Nothing
#End Region

#Region " Control Events "

    ''' <summary>
    ''' pCase.Appeals is read for the base constructor, so pCase must not be Nothing; the grid
    ''' itself is filled later, from Load through SetupDisplay.
    ''' </summary>
    Public Sub New(ByVal pCase As cCase)
        MyBase.New(pCase.Appeals)
        InitializeComponent()
        _Case = pCase
    End Sub
    ''' <summary>
    ''' Closing the linked cases here matches each OpenGlobalCase made for the linked-case list with
    ''' a CloseGlobalCase.
    ''' </summary>
    Private Sub ucAppeal_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ClearOtherCases()
    End Sub

    ''' <summary>
    ''' Key presses from the parent reach the record sub-control only once it has been created.
    ''' </summary>
    Public Sub PassAlongKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.ParentKeyDown
        If (_ucAppealRecord IsNot Nothing) Then _ucAppealRecord.SendKeyDown(sender, e)
    End Sub
#End Region


#Region " Properties "

    Private Property ClickedAppealParty As cAppealParty
        Get
            Return _clickedAppealParty
        End Get
        Set(value As cAppealParty)
            _clickedAppealParty = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the case's appeal collection on first use and returns Nothing while there is no case.
    ''' </summary>
    Private ReadOnly Property Appeals As cAppeals
        Get
            If _Appeals Is Nothing AndAlso _Case IsNot Nothing Then
                _Appeals = _Case.Appeals
            End If
            Return _Appeals
        End Get
    End Property
    ''' <summary>
    ''' Assigning a different case drops the cached appeals and rebuilds the display; assigning the
    ''' same instance does nothing.
    ''' </summary>
    Public Property CaseObject As cCase
        Get
            Return _Case
        End Get
        Set(ByVal value As cCase)
            If value IsNot _Case Then
                _Case = value
                _Appeals = Nothing
                SetupDisplay()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Created on first read, so callers never get Nothing.
    ''' </summary>
    Public ReadOnly Property OtherCases() As cCases
        Get
            If _OtherCases Is Nothing Then
                _OtherCases = New cCases(CourtGlobal.Database, CourtGlobal.Globals)
            End If
            Return _OtherCases
        End Get
    End Property

    ''' <summary>
    ''' The appeal in the selected row's UserData; it is Nothing while the grid is disposing, holds
    ''' only fixed rows, or has Row set to -1 as SetupDisplay, AddAppeal and DeleteAppeal do.
    ''' </summary>
    Private ReadOnly Property CurrentAppeal() As cAppeal
        Get
            If Not fgAppeal.IsDisposed AndAlso Not fgAppeal.Disposing AndAlso fgAppeal.Rows.Count > fgAppeal.Rows.Fixed AndAlso fgAppeal.Row >= fgAppeal.Rows.Fixed AndAlso fgAppeal.Row <= fgAppeal.Rows.Count Then
                Return fgAppeal.Rows(fgAppeal.Row).UserData
            End If
            Return Nothing
        End Get
    End Property
#End Region

#Region " cAppeal "

    Private Sub SetDispInfo(ByVal pAppeal As cAppeal)
        If pAppeal IsNot Nothing Then
            ' The combo is only set after Load has bound its DataSource.
            ' Showing the appeal's disposition writes nothing back to it (mbLoading holds the handler).
            If mbFormLoaded Then
                mbLoading = True
                cboDisposition.SelectedValue = pAppeal.AppealDisposition
                ' A disposition not in the list, or none, shows no item (Mono's combo falls back to its first).
                If Not Equals(cboDisposition.SelectedValue, pAppeal.AppealDisposition) Then cboDisposition.SelectedIndex = -1
                mbLoading = False
            End If
            ' Date.MinValue means "no date" here and in fenrizaDispDate_Validating; going through
            ' the short date string drops any time of day before the value is shown.
            If pAppeal.AppealDispositionDate <> Date.MinValue Then
                fenrizaDispDate.Value = CDate(pAppeal.AppealDispositionDate.ToShortDateString)
            Else
                fenrizaDispDate.TextBox.Text = String.Empty
            End If
        Else
            If mbFormLoaded Then
                ' With no appeal selected, the combo (once bound) and the date box are both
                ' blanked.
                cboDisposition.SelectedValue = String.Empty
            End If
            fenrizaDispDate.TextBox.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Each linked case other than the control's own case is opened and added to OtherCases. A case
    ''' already present was just opened a second time, so it is closed at once to keep one open per
    ''' entry. A CaseID that cannot be opened is reported and skipped. With pClear the current
    ''' entries are closed first; AddCase and RemoveCase pass False and only add what is missing.
    ''' </summary>
    Private Sub LoadOtherCases(ByVal pAppeal As cAppeal, ByVal pClear As Boolean)
        If pClear Then ClearOtherCases()
        Dim lCase As cCase = Nothing
        For Each lAppealCase As cAppealCase In pAppeal.AppealCases
            ' _Case must be set here; the own case is left out so the linked list shows only other
            ' cases.
            If lAppealCase.CaseID <> _Case.CaseID Then
                lCase = CourtGlobal.Globals.OpenGlobalCase(lAppealCase.CaseID)
                If lCase IsNot Nothing Then
                    If Not OtherCases.Contains(lCase.CaseID) Then
                        OtherCases.Add(lCase)
                    Else
                        CourtGlobal.Globals.CloseGlobalCase(lCase)
                    End If
                Else
                    MessageBox.Show(String.Format("CaseID {0} no longer exists in the database.", lAppealCase.CaseID), "Missing Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Next
        lCase = Nothing
    End Sub

    ''' <summary>
    ''' LoadOtherCases must run before this, since the case list is built from OtherCases as it
    ''' stands.
    ''' </summary>
    Private Sub LoadLists(ByVal pAppeal As cAppeal)
        ClearLists()
        LoadListCases(False)
        LoadPartyLists(pAppeal, False)
    End Sub

    ''' <summary>
    ''' Each item's Name is the CaseID as text; RemoveCase parses it back, and AddCase and
    ''' RemoveCase use it as the key to reselect an item after a rebuild.
    ''' </summary>
    Private Sub LoadListCases(ByVal pbClear As Boolean)
        If (pbClear) Then listCases.Items.Clear()
        listCases.SuspendLayout()
        For Each lCase As cCase In OtherCases
            listCases.Items.Add(lCase.CaseNumber).Name = lCase.CaseID.ToString
        Next
        listCases.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Top-level appeal parties go into the appellant or appellee list by ePartyType, each followed
    ''' by an indented line for every appeal party whose ParentAppealPartyID equals its
    ''' AppealPartyID. Item Name is the AppealPartyID and Tag is the cAppealParty, which the context
    ''' menu reads. Entries with PartyID 0 or less are skipped.
    ''' </summary>
    Private Sub LoadPartyLists(ByVal pAppeal As cAppeal, ByVal pbClearLists As Boolean)
        If pbClearLists Then
            listAppellants.Items.Clear()
            listAppellees.Items.Clear()
        End If
        listAppellants.SuspendLayout()
        listAppellees.SuspendLayout()

        Dim lParty As cParty = Nothing
        Dim lListView As ListView = Nothing
        Dim litem As ListViewItem
        For Each lAppealParty As cAppealParty In pAppeal.AppealPartys
            If lAppealParty.PartyID > 0 Then
                lParty = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                ' After Load, a PartyID of 0 or less is taken to mean the party record is gone,
                ' which leads to the Missing Party message below.
                lParty.Load(lAppealParty.PartyID)

                ' Entries that have a parent are attorneys; they are not listed at this level but
                ' under their parent by the inner loop.
                If lAppealParty.ParentAppealPartyID <= 0 Then

                    ' Only add the current appealParty to listView if it is not an attorney
                    If (lParty.PartyID > 0) Then
                        Dim lstrDisplayName As String = lParty.DisplayName
                        ' Every type other than Appellant goes to the appellee list, and the
                        ' Counter flag labels the opposite role, so a countering appellant shows
                        ' as "Name (Counter Appellee)".
                        If lAppealParty.ePartyType = cAppealParty.enumAppealPartyType.Appellant Then
                            lListView = listAppellants
                            If lAppealParty.Counter Then
                                lstrDisplayName = String.Format("{0} (Counter Appellee)", lstrDisplayName)
                            End If
                        Else
                            lListView = listAppellees
                            If lAppealParty.Counter Then
                                lstrDisplayName = String.Format("{0} (Counter Appellant)", lstrDisplayName)
                            End If
                        End If
                        litem = lListView.Items.Add(lstrDisplayName)
                        litem.Name = lAppealParty.AppealPartyID.ToString
                        litem.Tag = lAppealParty

                        ' Check for cCaseParty's child attorney's and add them to listview (only are direct children are attorney's, not the grandchildren)
                        For iCount As Integer = 0 To pAppeal.AppealPartys.Count - 1 Step 1

                            Dim selectedAppealParty As cAppealParty = pAppeal.AppealPartys.Items(iCount)

                            If selectedAppealParty.ParentAppealPartyID = lAppealParty.AppealPartyID Then
                                ' The leading spaces indent the attorney under the party just
                                ' added; the name comes from the appeal party's own Party rather
                                ' than a freshly loaded cParty.
                                litem = lListView.Items.Add($"       Attorney: {selectedAppealParty.Party.DisplayName_FirstInitialLastName}")
                                litem.Name = selectedAppealParty.AppealPartyID.ToString
                                litem.Tag = pAppeal.AppealPartys.Items(iCount)
                            End If
                        Next iCount
                    Else
                        MessageBox.Show(String.Format("PartyID {0} no longer exists in the database.", lAppealParty.PartyID), "Missing Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If


                End If
                lParty = Nothing
            End If
        Next
        listAppellants.ResumeLayout()
        listAppellees.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Only the list views are emptied; the linked cases stay open until ClearOtherCases runs.
    ''' </summary>
    Private Sub ClearLists()
        listAppellants.Items.Clear()
        listAppellees.Items.Clear()
        listCases.Items.Clear()
    End Sub

    ''' <summary>
    ''' With no case it falls back to ClearControl, which also saves and drops the appeals.
    ''' Otherwise it clears the grid, linked cases, lists and disposition, shows the record panel
    ''' only if the record control exists, and reloads the grid.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            _loading = True
            If _Case Is Nothing Then
                ClearControl()
                Exit Sub
            End If
            ClearFgAppeal()
            ClearOtherCases()
            ClearLists()
            cboDisposition.SelectedIndex = -1
            fenrizaDispDate.TextBox.Text = String.Empty
            If _ucAppealRecord IsNot Nothing Then
                pnlucAppealRecord.Visible = True
                pnlBlank.Visible = False
                pnlucAppealRecord.BringToFront()
            Else
                pnlucAppealRecord.Visible = False
                pnlBlank.Visible = True
                pnlBlank.BringToFront()
            End If

            If Appeals IsNot Nothing Then
                LoadfgAppeal()

                ' Row is reset while _loading still blocks the handler, and _loading is cleared
                ' before the first data row is chosen, so that change from -1 fires
                ' AfterRowColChange and fills the lists and disposition for the first appeal.
                fgAppeal.Row = -1
                _loading = False
                If fgAppeal.Rows.Count > fgAppeal.Rows.Fixed Then
                    fgAppeal.Row = fgAppeal.Rows.Fixed
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            ' Finally also runs on the Exit Sub from the no-case branch, so the flag is never left
            ' set.
            _loading = False
        End Try
    End Sub

    Public Sub ClearControl()
        Try
            _loading = True
            ' The field is used rather than the property, so no collection is fetched only to be
            ' saved; pending appeal changes are written before the collection is dropped.
            If _Appeals IsNot Nothing Then _Appeals.Save()
            If Not fgAppeal.IsDisposed AndAlso Not fgAppeal.Disposing Then ClearFgAppeal()
            _Case = Nothing
            If _ucAppealRecord IsNot Nothing Then _ucAppealRecord.ClearControl()
            _Appeals = Nothing
            ClearOtherCases()
            ClearLists()
            cboDisposition.SelectedIndex = -1
            fenrizaDispDate.TextBox.Text = String.Empty
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Walks backwards so RemoveAt does not shift the entries still to be visited, and hands each
    ''' case to CloseGlobalCase to balance its open in LoadOtherCases.
    ''' </summary>
    Private Sub ClearOtherCases()
        If _OtherCases IsNot Nothing Then
            Dim lCase As cCase
            For iCase As Integer = _OtherCases.Count - 1 To 0 Step -1
                lCase = _OtherCases.Items(iCase)
                If _OtherCases.Items(iCase) IsNot Nothing Then
                    _OtherCases.RemoveAt(iCase)
                End If
                CourtGlobal.Globals.CloseGlobalCase(lCase)
                lCase = Nothing
            Next iCase
        End If
    End Sub

    ''' <summary>
    ''' The base result is returned through the function name; the appeals are saved after the base
    ''' save, reading them from the case if not yet cached.
    ''' </summary>
    Protected Overrides Function SaveControl() As Integer
        SaveControl = MyBase.SaveControl()
        If Appeals IsNot Nothing Then
            Appeals.Save()
        End If
    End Function
    ''' <summary>
    ''' Only a cCase is taken; any other item is ignored. Unlike CaseObject, the display is rebuilt
    ''' even when the same case is passed again.
    ''' </summary>
    Public Overrides Sub RefreshControl(ByVal pCase As SharedRemoting.FENRIZABaseClassItem)
        If TypeOf pCase Is cCase Then
            _Appeals = Nothing
            _Case = pCase
            SetupDisplay()
        End If
    End Sub


#End Region

#Region " Form Control Events "

    ''' <summary>
    ''' Fills the grid's Type drop-down with AppealType descriptions and its Tribunal drop-down with
    ''' AppealTribunals codes as pipe-separated ComboList strings, then binds the disposition combo
    ''' to AppealDisposition descriptions before the first SetupDisplay.
    ''' </summary>
    Private Sub ucAppeal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mbLoading = True
            Dim lappeallookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("AppealType")
            Dim lHigherTribunalLookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("AppealTribunals")
            Dim lDispoLookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("AppealDisposition")

            Dim lstrCombo As New Text.StringBuilder
            For Each lLookup As cLookup In lappeallookups
                ' The separator is added only once the builder has text, so descriptions A and B
                ' give "A|B" with no leading pipe.
                lstrCombo.AppendFormat("{0}{1}", IIf(lstrCombo.Length > 0, "|", ""), lLookup.Description)
            Next
            fgAppeal.Cols(enumfgCols.Type).ComboList = lstrCombo.ToString
            lstrCombo.Length = 0
            For Each lLookup As cLookup In lHigherTribunalLookups
                lstrCombo.AppendFormat("{0}{1}", IIf(lstrCombo.Length > 0, "|", ""), lLookup.Code)
            Next
            fgAppeal.Cols(enumfgCols.Tribunal).ComboList = lstrCombo.ToString

            ' The description serves as both display and value, so AppealDisposition stores
            ' description text and SetDispInfo matches the combo on that text.
            Dim cboItems = New List(Of cComboItem)
            lstrCombo.Length = 0
            For Each lLookup As cLookup In lDispoLookups
                cboItems.Add(New cComboItem(lLookup.Description, lLookup.Description))
            Next
            With cboDisposition
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = cboItems
            End With
            ' Set before SetDispInfo so the combo can be set there; Finally sets it again, so it
            ' is true after Load whether or not a step failed.
            mbFormLoaded = True
            If CurrentAppeal IsNot Nothing Then SetDispInfo(CurrentAppeal)

            CourtGlobal.SetGridColors(fgAppeal)
            SetupDisplay()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            mbFormLoaded = True
            mbLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Stores the chosen value in the selected appeal; with no item chosen (SelectedValue Nothing)
    ''' nothing is written.
    ''' </summary>
    Private Sub cboDisposition_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDisposition.SelectedValueChanged
        If Not mbLoading AndAlso Not cboDisposition.Disposing AndAlso Not cboDisposition.IsDisposed Then
            If CurrentAppeal IsNot Nothing AndAlso cboDisposition.SelectedValue IsNot Nothing Then
                CurrentAppeal.AppealDisposition = cboDisposition.SelectedValue.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the appeal's disposition; the combo's own display is left as it is.
    ''' </summary>
    Private Sub cboDisposition_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDisposition.KeyDown
        If Not mbLoading AndAlso Not cboDisposition.Disposing AndAlso Not cboDisposition.IsDisposed Then
            Select Case e.KeyValue
                Case Keys.Delete
                    If CurrentAppeal IsNot Nothing Then
                        CurrentAppeal.AppealDisposition = String.Empty
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Blank text stores Date.MinValue. Text made only of slashes and spaces, such as "  /  /",
    ''' counts as blank too. Text that does not parse shows a message and empties the box, leaving
    ''' the stored date unchanged. The event is never cancelled, so focus always moves on.
    ''' </summary>
    Private Sub fenrizaDispDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fenrizaDispDate.Validating
        If Not mbLoading AndAlso Not fenrizaDispDate.Disposing AndAlso Not fenrizaDispDate.IsDisposed AndAlso CurrentAppeal IsNot Nothing Then
            If fenrizaDispDate.TextValue.Trim.Length = 0 Then
                CurrentAppeal.AppealDispositionDate = Date.MinValue
            Else
                Dim ldtTestDate As Date = Date.MinValue
                If fenrizaDispDate.TextValue.Replace("/", "").Replace(" ", "").Trim.Length > 0 Then
                    If Not Date.TryParse(fenrizaDispDate.TextValue.Trim, ldtTestDate) Then
                        MessageBox.Show("Please enter a valid date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        fenrizaDispDate.TextBox.Text = ""
                    Else
                        CurrentAppeal.AppealDispositionDate = ldtTestDate
                    End If
                Else
                    CurrentAppeal.AppealDispositionDate = ldtTestDate
                End If
            End If
        End If
    End Sub

#End Region

#Region " fgAppeal "

    ''' <summary>
    ''' Members 0 to 3 match the cell indexes RefreshRow writes by number, and Load and
    ''' fgAppeal_AfterEdit address columns by these names, so a reorder must be matched in
    ''' RefreshRow.
    ''' </summary>
    Public Enum enumfgCols
        [Date]
        Type
        Tribunal
        CaseNumber
    End Enum
    ''' <summary>
    ''' UserData is released on every row, fixed rows included, before the grid is cut back to its
    ''' header rows.
    ''' </summary>
    Private Sub ClearFgAppeal()
        If Not fgAppeal.IsDisposed AndAlso Not fgAppeal.Disposing Then
            For iRow As Integer = 0 To fgAppeal.Rows.Count - 1
                fgAppeal.Rows(iRow).UserData = Nothing
            Next iRow
            fgAppeal.Rows.Count = fgAppeal.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' The collection itself is sorted newest AppealDate first, then one row is added per appeal
    ''' with a nonzero AppealID, holding the appeal in UserData for CurrentAppeal and the handlers.
    ''' </summary>
    Private Sub LoadfgAppeal()
        If Not fgAppeal.IsDisposed AndAlso Not fgAppeal.Disposing Then
            Dim lRow As Row = Nothing

            Appeals.Sort("AppealDate DESC")
            For Each lAppeal As cAppeal In Appeals
                If lAppeal.AppealID <> 0 Then
                    lRow = fgAppeal.Rows.Add
                    lRow.UserData = lAppeal
                    RefreshRow(lRow)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the four display fields into cells 0 to 3 in enumfgCols order; a row without an
    ''' appeal is left untouched.
    ''' </summary>
    Private Sub RefreshRow(ByVal pRow As Row)
        If Not fgAppeal.IsDisposed AndAlso Not fgAppeal.Disposing Then
            Dim lAppeal As cAppeal = pRow.UserData
            If lAppeal IsNot Nothing Then
                pRow(0) = lAppeal.AppealDate
                pRow(1) = lAppeal.AppealType
                pRow(2) = lAppeal.HigherTribunal
                pRow(3) = lAppeal.AppealCaseNumber
                lAppeal = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the edited cell into the matching appeal property; the case number is also copied
    ''' into TheRecord.HTCaseNum so both hold the same value.
    ''' </summary>
    Private Sub fgAppeal_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgAppeal.AfterEdit
        Try
            If fgAppeal.IsDisposed OrElse fgAppeal.Disposing Then Exit Sub
            If CurrentAppeal Is Nothing Then Exit Sub
            Select Case e.Col
                Case enumfgCols.Date
                    Dim lstrDispDate As String = fgAppeal.Rows(e.Row)(e.Col).ToString
                    ' A property passed ByRef is copied back after the call, so AppealDate
                    ' receives the parsed value, or Date.MinValue when TryParse fails.
                    Date.TryParse(lstrDispDate, CurrentAppeal.AppealDate)
                Case enumfgCols.Type
                    CurrentAppeal.AppealType = FENRIZALib.Conversion.StringFromObject((fgAppeal.Rows(e.Row)(e.Col))).Trim
                Case enumfgCols.Tribunal
                    CurrentAppeal.HigherTribunal = FENRIZALib.Conversion.StringFromObject((fgAppeal.Rows(e.Row)(e.Col))).Trim
                Case enumfgCols.CaseNumber
                    CurrentAppeal.AppealCaseNumber = FENRIZALib.Conversion.StringFromObject((fgAppeal.Rows(e.Row)(e.Col))).Trim
                    CurrentAppeal.TheRecord.HTCaseNum = CurrentAppeal.AppealCaseNumber
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Row changes made while _loading are ignored. Landing on a row without an appeal clears the
    ''' lists and shows the blank panel. Otherwise the appeal of the row being left is saved, then
    ''' linked cases (closing the previous set), lists, disposition and, if visible, the record view
    ''' are loaded for the new appeal.
    ''' </summary>
    Private Sub fgAppeal_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgAppeal.AfterRowColChange
        Try
            If fgAppeal.IsDisposed OrElse fgAppeal.Disposing Then Exit Sub
            If _loading Then Exit Sub
            Dim lAppeal As cAppeal = Nothing

            If e.NewRange.r1 > -1 Then
                lAppeal = fgAppeal.Rows(e.NewRange.r1).UserData
            End If
            If lAppeal Is Nothing Then
                ClearLists()
                pnlBlank.Visible = True
                pnlucAppealRecord.Visible = False
                pnlBlank.BringToFront()
                cboDisposition.SelectedValue = ""
                Exit Sub
            End If

            ' The old row is saved only if its index is still inside the grid and above 0, so an
            ' index left over after rows were removed is not read.
            If e.OldRange.r1 > -1 AndAlso e.OldRange.r1 <= fgAppeal.Rows.Count - 1 AndAlso e.OldRange.r1 > 0 Then
                Dim lOldAppeal As cAppeal = fgAppeal.Rows(e.OldRange.r1).UserData
                If lOldAppeal IsNot Nothing Then
                    lOldAppeal.Save()
                End If
            End If

            LoadOtherCases(lAppeal, True)
            LoadLists(lAppeal)
            SetDispInfo(lAppeal)
            If _ucAppealRecord IsNot Nothing AndAlso _ucAppealRecord.Visible Then
                _ucAppealRecord.Appeal = lAppeal
            End If
            lAppeal = Nothing
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Committing the pending cell edit here makes AfterEdit store it in the appeal before the next
    ''' save.
    ''' </summary>
    Private Sub fgAppeal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgAppeal.LostFocus
        If Not fgAppeal.IsDisposed AndAlso Not fgAppeal.Disposing Then fgAppeal.FinishEditing()
    End Sub

#End Region

#Region " Appeal Information "

#Region " utmAppeal "
    ''' <summary>
    ''' Dispatches on the tool key; keys not listed here do nothing.
    ''' </summary>
    Private Sub utmAppeal_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmAppeal.ToolClick
        Try
            Select Case e.Tool.Key
                Case "AddCase"
                    AddCase()
                Case "RemoveCase"
                    RemoveCase()
                Case "EditParties"
                    EditParties()
                Case "Record"
                    ShowOrLoaducRecordAppeal()
                Case "NewAppeal"
                    AddAppeal()
                Case "DeleteAppeal"
                    DeleteAppeal()
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub
#End Region

#Region " Show or Load ucAppealRecord "
    ''' <summary>
    ''' The record view is created for the current appeal on first use, docked, and given its saved
    ''' settings through PersistUI; later calls only retarget it. Layout of both panels is resumed
    ''' in Finally.
    ''' </summary>
    Private Sub ShowOrLoaducRecordAppeal()
        Try
            If CurrentAppeal Is Nothing Then
                MessageBox.Show("Please select an appeal!", "No Appeal Selected", MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            End If
            pnlucAppealRecord.SuspendLayout()
            pnlBlank.SuspendLayout()
            If _ucAppealRecord Is Nothing Then
                _ucAppealRecord = New ucAppealRecord(CurrentAppeal)
                _ucAppealRecord.Dock = DockStyle.Fill
                pnlucAppealRecord.Controls.Add(_ucAppealRecord)
                PersistUI.PersistLoadControlData(_ucAppealRecord)
            Else
                _ucAppealRecord.Appeal = CurrentAppeal
            End If
            pnlBlank.Visible = False
            pnlucAppealRecord.Visible = True
            pnlucAppealRecord.BringToFront()

            _ucAppealRecord.fgEntry.Focus()
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        Finally
            pnlucAppealRecord.ResumeLayout()
            pnlBlank.ResumeLayout()
        End Try
    End Sub
#End Region

#Region " Delete / Add Appeal "
    ''' <summary>
    ''' After confirmation, clears the record view and linked cases, deletes the appeal, saves the
    ''' collection, removes the grid row and selects the first remaining row.
    ''' </summary>
    Private Sub DeleteAppeal()
        Try
            If CurrentAppeal Is Nothing Then
                MessageBox.Show("Please select an appeal!", "No Appeal Selected", MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            End If
            If MessageBox.Show("Are you absolutely sure you wish to delete this appeal? (this cannot be undone)", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
            If _ucAppealRecord IsNot Nothing Then
                _ucAppealRecord.ClearControl()
            End If
            ClearOtherCases()
            ' The ID and row index are captured first because CurrentAppeal returns Nothing once
            ' Row is set to -1.
            Dim lAppealID As Integer = CurrentAppeal.AppealID
            Dim liRow As Integer = fgAppeal.Row
            ' An appeal held in the collection is deleted through its item with False; otherwise
            ' the selected appeal is deleted with True after Row is cleared.
            If Appeals.Contains(lAppealID) Then
                Appeals.Item(lAppealID).Delete(False)
                fgAppeal.Row = -1
            Else
                With CurrentAppeal
                    fgAppeal.Row = -1
                    .Delete(True)
                End With
            End If

            Appeals.Save()
            fgAppeal.Rows.Remove(liRow)
            If fgAppeal.Rows.Count > fgAppeal.Rows.Fixed Then
                fgAppeal.Row = fgAppeal.Rows.Fixed
            Else
                fgAppeal.Row = -1
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The new appeal is saved before its primary AppealCase link is created, then added to the
    ''' collection and inserted as the first data row, matching the newest-first order.
    ''' </summary>
    Private Sub AddAppeal()
        Try
            Dim lAppeal As New cAppeal(CourtGlobal.Database, CourtGlobal.Globals)
            With lAppeal
                .AppealDate = CourtGlobal.Database.GetCurrentDateTime
                .CaseID = CaseObject.CaseID
                .Save()
                With .AppealCases.CreateNew()
                    .CaseID = CaseObject.CaseID
                    ' lAppeal.AppealID is read after lAppeal.Save, so the link uses whatever ID
                    ' that save gave the appeal.
                    .AppealID = lAppeal.AppealID
                    .PrimaryCase = True
                    .Save()
                End With
            End With
            Appeals.Add(lAppeal)
            lAppeal.ParentCollection = Appeals

            Dim lRow As Row = fgAppeal.Rows.Insert(fgAppeal.Rows.Fixed)
            lRow.UserData = lAppeal
            RefreshRow(lRow)
            ' Going through -1 makes the selection event fire even when the first data row was
            ' already selected, so the new appeal's lists load.
            fgAppeal.Row = -1
            fgAppeal.Row = fgAppeal.Rows.Fixed
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub
#End Region

#Region " Add / Remove Case "
    ''' <summary>
    ''' The search allows several cases; each one not yet linked gets a new AppealCase, and all are
    ''' saved together. LoadOtherCases without clearing adds only the new ones. The list is rebuilt
    ''' and the previously selected case, found by its CaseID key, is focused again.
    ''' </summary>
    Private Sub AddCase()
        Try
            If CurrentAppeal Is Nothing Then
                MessageBox.Show("Please select an appeal!", "No Appeal Selected", MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            End If
            Using lfrmSearchCase As New frmSearchCase(Nothing)
                lfrmSearchCase.SearchMode = frmSearchCase.eSearchMode.Standard
                lfrmSearchCase.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Extended
                If lfrmSearchCase.ShowDialog = DialogResult.OK Then
                    For Each liCaseID As Integer In lfrmSearchCase.SelectedCases
                        If Not CurrentAppeal.AppealCases.ContainsCaseID(liCaseID) Then
                            With CurrentAppeal.AppealCases.CreateNew
                                .CaseID = liCaseID
                            End With
                        End If
                    Next

                    CurrentAppeal.AppealCases.Save()
                    LoadOtherCases(CurrentAppeal, False)
                    Dim lstrCurrentCase As String = String.Empty
                    If listCases.SelectedItems.Count > 0 Then
                        lstrCurrentCase = listCases.SelectedItems(0).Name
                    Else
                        lstrCurrentCase = String.Empty
                    End If
                    LoadListCases(True)
                    If listCases.Items.IndexOfKey(lstrCurrentCase) >= 0 Then
                        listCases.FocusedItem = listCases.Items(lstrCurrentCase)
                    End If
                End If
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The selected item's Name is parsed as a CaseID; a value that does not parse stays 0 and
    ''' nothing is changed. The link is deleted, the opened case removed and closed, and the list
    ''' rebuilt with focus on the previous key or else the first item.
    ''' </summary>
    Private Sub RemoveCase()
        Try
            If listCases.SelectedItems.Count = 0 Then
                MessageBox.Show("Please select a case!", "No Case Selected", MessageBoxButtons.OK, MessageBoxIcon.None)
                Exit Sub
            End If
            Dim liCaseID As Integer = 0
            Integer.TryParse(listCases.SelectedItems(0).Name, liCaseID)
            If liCaseID > 0 Then
                CurrentAppeal.AppealCases.GetByCaseID(liCaseID).Delete()
                Dim lCase As cCase = OtherCases.GetByCaseID(liCaseID)
                OtherCases.Remove(liCaseID)
                CourtGlobal.Globals.CloseGlobalCase(lCase)
                lCase = Nothing
                LoadOtherCases(CurrentAppeal, False)
                Dim lstrCurrentCase As String = IIf(listCases.SelectedItems.Count > 0, listCases.SelectedItems(0).Name, String.Empty).ToString
                LoadListCases(True)
                If listCases.Items.IndexOfKey(lstrCurrentCase) >= 0 Then
                    listCases.FocusedItem = listCases.Items(lstrCurrentCase)
                ElseIf listCases.Items.Count > 0 Then
                    listCases.FocusedItem = listCases.Items(0)
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub
#End Region

#Region " Edit Parties "
    ''' <summary>
    ''' After OK only the party lists are rebuilt; linked cases and the grid are left as they are.
    ''' </summary>
    Private Sub EditParties()
        Try
            Using lfrmEditAppealParties As New frmEditAppealParties(CurrentAppeal)
                If lfrmEditAppealParties.ShowDialog = DialogResult.OK Then
                    LoadPartyLists(CurrentAppeal, True)
                End If
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex)
        End Try
    End Sub
#End Region

#Region " Appeal Attorney Context Menu "
    ''' <summary>
    ''' GetItemAt returns Nothing over empty space, which fails the TypeOf test, so only a
    ''' right-click on an item opens the menu.
    ''' </summary>
    Private Sub listAppellants_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listAppellants.MouseClick
        If e.Button = MouseButtons.Right Then
            If TypeOf listAppellants.GetItemAt(e.Location.X, e.Location.Y) Is ListViewItem Then
                DisplayContextMenuStrip(listAppellants.GetItemAt(e.Location.X, e.Location.Y), listAppellants.PointToScreen(e.Location))
            End If
        End If
    End Sub

    Private Sub listAppellees_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles listAppellees.MouseClick
        If e.Button = MouseButtons.Right Then
            If TypeOf listAppellees.GetItemAt(e.Location.X, e.Location.Y) Is ListViewItem Then
                DisplayContextMenuStrip(listAppellees.GetItemAt(e.Location.X, e.Location.Y), listAppellees.PointToScreen(e.Location))
            End If
        End If
    End Sub

    ''' <summary>
    ''' An item with a parent appeal party is an attorney and is offered only Remove; a top-level
    ''' party is offered only Add.
    ''' </summary>
    Private Sub DisplayContextMenuStrip(ByVal plistViewItem As ListViewItem, ByVal location As Point)
        ClickedAppealParty = TryCast(plistViewItem.Tag, cAppealParty)
        If ClickedAppealParty.ParentAppealPartyID > 0 Then
            cmsAttorney.Items.Item("AddAttorney").Visible = False
            cmsAttorney.Items.Item("RemoveAttorney").Visible = True
        Else
            cmsAttorney.Items.Item("AddAttorney").Visible = True
            cmsAttorney.Items.Item("RemoveAttorney").Visible = False
        End If
        cmsAttorney.Show(location.X, location.Y)
    End Sub

    ''' <summary>
    ''' Cancelling the search leaves attorney Nothing and changes nothing. Otherwise a child appeal
    ''' party of the clicked party is saved with the attorney type for that side, added to the
    ''' linked cases, and the lists are reloaded.
    ''' </summary>
    Private Sub AddAttorney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAttorney.Click
        Dim attorney As cParty = Nothing

        ' Get the new Attorney
        Using lFrmSearchParty As New frmSearchParty("", "ATT")
            lFrmSearchParty.AllowPartyCodeSelection = True
            If lFrmSearchParty.ShowDialog = DialogResult.OK Then
                attorney = lFrmSearchParty.Party
            End If
        End Using

        ' Check if user preserved the information
        If (attorney IsNot Nothing) Then
            Dim appealParty As cAppealParty = CurrentAppeal.AppealPartys.CreateNew()
            With appealParty
                .AppealID = CurrentAppeal.AppealID
                .PartyID = attorney.PartyID
                .ParentAppealPartyID = ClickedAppealParty.AppealPartyID

                ' Determine if the clickedAppealParty is an Appeallant or an Appellee and set the Attorney's status accordingly
                If ClickedAppealParty.ePartyType = cAppealParty.enumAppealPartyType.Appellant Then
                    .ePartyType = cAppealParty.enumAppealPartyType.AppellantAttorney
                Else
                    .ePartyType = cAppealParty.enumAppealPartyType.AppelleeAttorney
                End If
                .Save()
            End With

            ' Add the new attorney to the related cases
            CheckToAddAttorneyToRelatedCases(appealParty)

            ' Add the new attorney to GUI
            LoadPartyLists(CurrentAppeal, True)
        End If
    End Sub
    ''' <summary>
    ''' For each case linked to the current appeal, the own case included, the case is opened and
    ''' the attorney is added under the case party whose PartyID matches the attorney's parent,
    ''' unless already there. Cases that cannot be opened are skipped and not recorded, so only
    ''' successful opens are closed.
    ''' </summary>
    Private Sub CheckToAddAttorneyToRelatedCases(attorneyAppealParty As cAppealParty)

        ' Add the attorney to all Related cases
        Dim lOpenedCaseIDs As New List(Of Integer)
        Try

            ' Get the attorney's parent AppealParty
            Dim attorneyAppealParty_FirstParent As cAppealParty = CurrentAppeal.AppealPartys.FirstOrDefault(Function(x) x.AppealPartyID = attorneyAppealParty.ParentAppealPartyID)

            Dim selectedCase As cCase
            Dim caseParty As cCaseParty
            For Each lAppealCase As cAppealCase In CurrentAppeal.AppealCases

                ' Load the selected Case
                selectedCase = CourtGlobal.Globals.OpenGlobalCase(lAppealCase.CaseID)
                If selectedCase Is Nothing Then Continue For
                lOpenedCaseIDs.Add(lAppealCase.CaseID)

                ' Get the selected caseParty
                caseParty = selectedCase.CaseParties.GetByPartyID(attorneyAppealParty_FirstParent.PartyID)

                ' Add the attorney to the case
                If (caseParty IsNot Nothing) AndAlso (caseParty.GetAttorneyByPartyID(attorneyAppealParty.PartyID) Is Nothing) Then

                    ' Add the attorney
                    caseParty.AddAttorney(attorneyAppealParty.PartyID)
                End If
            Next
        Finally
            ' The cases are closed in Finally, one per case opened in the loop, to pair with the
            ' opens in the loop even when adding an attorney throws.
            For Each liCaseID As Integer In lOpenedCaseIDs
                CourtGlobal.Globals.CloseGlobalCase(liCaseID)
            Next
        End Try



    End Sub

    ''' <summary>
    ''' Asks with the attorney's name, deletes the clicked appeal party with Delete(True) and
    ''' rebuilds both party lists.
    ''' </summary>
    Private Sub RemoveAttorney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAttorney.Click
        Dim msg As New System.Text.StringBuilder
        msg.AppendFormat("Are you sure you wish to remove the attorney {0}?", ClickedAppealParty.Party.DisplayName)
        If MessageBox.Show(msg.ToString(), "Confirm Removal", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ClickedAppealParty.Delete(True)


            LoadPartyLists(CurrentAppeal, True)
        End If
    End Sub


#End Region

#End Region


End Class
