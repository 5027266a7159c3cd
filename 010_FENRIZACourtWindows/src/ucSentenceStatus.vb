''' <summary>
''' A user control that lists the sentence-status records of one status type for a case charge in
''' the grid fg, and lets the user attach each record to a case and a count through combo editors.
''' Beside it, fgOther shows the records that the parent charge returns from RelatedSentenceStatuses
''' for the same type code. Setting SentenceStatuses moves the event handlers to the new parent
''' charge and reloads both grids; after that, change, save and remove events on that charge refresh
''' or rebuild fg. Each case the control touches is opened once, cached in _globalcases by CaseID,
''' and closed in DisposeMyStuff. The _loading flag is raised whenever code fills a combo or sets
''' its value, so that only choices made by the user are written back to the selected record.
''' </summary>
Public Class ucSentenceStatus
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region " Declarations "

    ''' <summary>
    ''' Column indexes of fg, so the grid's columns must follow this order. RefreshRowOther also
    ''' uses the SentenceStatusType and SentenceStatus indexes for fgOther, so both grids share this
    ''' layout.
    ''' </summary>
    Private Enum ecol
        CaseNumber = 0
        Count = 1
        CaseID = 2
        TargetCaseChargeID = 3
        SentenceStatusType = 4
        SentenceStatus = 5
    End Enum
    Private _showbuttons As Boolean = False
    Private _sentenceStatusType As Business.cLookup = Nothing
    Private _caseChargeSentenceStatuses As Business.cCaseChargeSentenceStatuses = Nothing
    Private _SelectedSentenceStatus As Business.cCaseChargeSentenceStatus
    ''' <summary>
    ''' Cases opened through CourtGlobal.Globals.OpenGlobalCase, keyed by CaseID. Every entry stays
    ''' open until DisposeMyStuff closes it.
    ''' </summary>
    Private _globalcases As New SortedList(Of Integer, Business.cCase)
    ''' <summary>
    ''' While True, the SelectedValueChanged handlers of cboCount and cboSentenceStatus do nothing,
    ''' so values the code sets are not copied back into the selected record.
    ''' </summary>
    Private _loading As Boolean = False

#End Region

#Region " Constructor "

    Public Sub New(ByVal pcol As Business.cCaseChargeSentenceStatuses, ByVal lookupType As Business.cLookup)
        MyBase.New(pcol)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadStatusDropDown()
        SetCellStyles()
        pnlButtons.Visible = False
        ' The type must be assigned before SentenceStatuses. That setter reloads fg right away,
        ' and LoadFG filters rows by SentenceStatusType.Code.
        Me.SentenceStatusType = lookupType
        Me.SentenceStatuses = pcol

    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The constructor hides pnlButtons, so the buttons appear only after a caller sets this to
    ''' True.
    ''' </summary>
    Public Property ShowButtons() As Boolean
        Get
            Return _showbuttons
        End Get
        Set(ByVal value As Boolean)
            _showbuttons = value
            pnlButtons.Visible = value
        End Set
    End Property
    Public Property SentenceStatusType() As Business.cLookup
        Get
            Return _sentenceStatusType
        End Get
        Set(ByVal value As Business.cLookup)
            _sentenceStatusType = value
        End Set
    End Property
    Public Property SentenceStatuses() As Business.cCaseChargeSentenceStatuses
        Get
            Return _caseChargeSentenceStatuses
        End Get
        Set(ByVal value As Business.cCaseChargeSentenceStatuses)
            ' Handlers are detached from the old collection's parent charge before the field
            ' changes. Otherwise the old charge would keep raising events into this control.
            RemoveHandlers2(_caseChargeSentenceStatuses)
            _caseChargeSentenceStatuses = value
            SetupDisplay()
        End Set
    End Property
    Private Property SelectedSentenceStatus() As Business.cCaseChargeSentenceStatus
        Get
            Return _SelectedSentenceStatus
        End Get
        Set(ByVal value As Business.cCaseChargeSentenceStatus)
            _SelectedSentenceStatus = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' The Count column gets cboCount through a named style, while the SentenceStatus column is
    ''' given cboSentenceStatus as its editor directly. The "SelectCN" style greys out the
    ''' placeholder text that RefreshRowFG writes into an empty case-number cell.
    ''' </summary>
    Private Sub SetCellStyles()
        Dim Style As C1.Win.C1FlexGrid.CellStyle

        Style = fg.Styles.Add("Count", "Normal")
        Style.Editor = cboCount
        fg.Cols(ecol.Count).Style = Style

        Style = fg.Styles.Add("Status", "Normal")
        Style.Editor = cboSentenceStatus
        fg.Cols(ecol.SentenceStatus).Editor = cboSentenceStatus

        Style = fg.Styles.Add("SelectCN", "Normal")
        Style.Font = New Font("Tahoma", 8.0!, FontStyle.Regular)
        Style.ForeColor = Color.Silver
        Style.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Fills cboSentenceStatus from the SentenceStatus lookup group, sorted by Code, with a blank
    ''' first item. Each item shows the lookup description and holds its code as the value;
    ''' cboSentenceStatus_SelectedValueChanged converts that value to an integer.
    ''' </summary>
    Private Sub LoadStatusDropDown()
        Dim lts As Business.cLookups = CourtGlobal.Globals.Lookups.GetLookups("SentenceStatus", String.Empty, String.Empty)
        lts.Sort("Code")
        Dim ltcol As New List(Of Business.cComboItem)
        ltcol.Add(New Business.cComboItem(String.Empty, ""))
        For Each lt As Business.cLookup In lts
            ltcol.Add(New Business.cComboItem(lt.Description, lt.Code))
        Next lt
        ' The combo items are copied before this point, so the lookup collection can be disposed.
        lts.Dispose()
        lts = Nothing

        With cboSentenceStatus
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = ltcol
        End With

    End Sub

    ''' <summary>
    ''' Handlers are wired before the grids load, and fg is loaded before fgOther.
    ''' </summary>
    Private Sub SetupDisplay()
        AddHandlers()
        LoadFG()
        LoadfgOther()
    End Sub

    ''' <summary>
    ''' Removing first keeps a repeated SetupDisplay on the same collection from attaching each
    ''' handler twice. A handler attached twice would run twice per event.
    ''' </summary>
    Private Sub AddHandlers()
        RemoveHandlers2(SentenceStatuses)
        AddHandlers(SentenceStatuses)
    End Sub

    Private Sub AddHandlers(ByVal pss As Business.cCaseChargeSentenceStatuses)
        ' Without a parent charge, no events are subscribed, and fg changes only when
        ' SentenceStatuses is set again or LoadFG is called.
        If pss Is Nothing OrElse pss.ParentCaseCharge Is Nothing Then Exit Sub
        AddHandler pss.ParentCaseCharge.ChildChanged, AddressOf HandleChildChanged
        AddHandler pss.ParentCaseCharge.NewChildSaved, AddressOf HandleChildAdded
        AddHandler pss.ParentCaseCharge.ChildRemoved, AddressOf HandleChildRemoved
    End Sub

    Private Sub RemoveHandlers2(ByVal pss As Business.cCaseChargeSentenceStatuses)
        If pss Is Nothing OrElse pss.ParentCaseCharge Is Nothing Then Exit Sub
        RemoveHandler pss.ParentCaseCharge.ChildChanged, AddressOf HandleChildChanged
        RemoveHandler pss.ParentCaseCharge.NewChildSaved, AddressOf HandleChildAdded
        RemoveHandler pss.ParentCaseCharge.ChildRemoved, AddressOf HandleChildRemoved
    End Sub

    ''' <summary>
    ''' Delete is enabled for any selected record. OpenCase is enabled only when that record already
    ''' has a positive CaseID.
    ''' </summary>
    Private Sub EnableDisableButtons(ByVal ss As Business.cCaseChargeSentenceStatus)
        If ss Is Nothing Then
            utmMain.Tools("Delete").SharedProps.Enabled = False
            utmMain.Tools("OpenCase").SharedProps.Enabled = False
        Else
            utmMain.Tools("OpenCase").SharedProps.Enabled = SelectedSentenceStatus.CaseID > 0
            utmMain.Tools("Delete").SharedProps.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' An edit refreshes only the row whose record has the same ID. Saves and removals rebuild fg,
    ''' because they change the number of rows.
    ''' </summary>
    Private Sub HandleChildChanged(ByVal sender As Object, ByVal e As SharedRemoting.BaseItemChangedEventArgs)
        If TypeOf e.Item Is Business.cCaseChargeSentenceStatus Then
            RefreshRowFG(e.Item.ID)
        End If
    End Sub

    Private Sub HandleChildAdded(ByVal sender As Object, ByVal e As SharedRemoting.ItemAddedEventArgs)
        ' Events can arrive while the control is being torn down, so nothing happens once fg is
        ' gone or disposing.
        If BugOff() Then Exit Sub
        If TypeOf e.ItemAdded Is Business.cCaseChargeSentenceStatus Then
            LoadFG()
        End If
    End Sub

    Private Sub HandleChildRemoved(ByVal sender As Object, ByVal e As SharedRemoting.ItemRemovedEventArgs)
        If BugOff() Then Exit Sub
        If TypeOf e.ItemRemoved Is Business.cCaseChargeSentenceStatus Then
            LoadFG()
        End If
    End Sub

    ''' <summary>
    ''' Takes the record from the new row's UserData, rebuilds the count combo for it, and shows its
    ''' status in cboSentenceStatus. _loading is set while the status value is assigned, so the
    ''' change handler does not write the same value back. The Finally clears the flag even if the
    ''' assignment throws.
    ''' </summary>
    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        If IndexOutOfRange(e.NewRange.r1) Then
            SelectedSentenceStatus = Nothing
        Else
            SelectedSentenceStatus = TryCast(fg.Rows(e.NewRange.r1).UserData, Business.cCaseChargeSentenceStatus)

            LoadCountDropDown(SelectedSentenceStatus)

            If SelectedSentenceStatus IsNot Nothing Then
                Try
                    _loading = True
                    cboSentenceStatus.SelectedValue = SelectedSentenceStatus.SentenceStatus
                Finally
                    _loading = False
                End Try
            End If

        End If

        EnableDisableButtons(SelectedSentenceStatus)

    End Sub

    ''' <summary>
    ''' The CaseNumber cell is never edited in place: it opens the case search dialog and cancels
    ''' the edit. A count can be edited only after a case is chosen. The type column is read-only.
    ''' SentenceStatus is edited through its combo.
    ''' </summary>
    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        If IndexOutOfRange(e.Row) OrElse SelectedSentenceStatus Is Nothing Then Exit Sub

        Select Case e.Col

        Case ecol.CaseNumber
            SearchForCase(SelectedSentenceStatus)
            e.Cancel = True

        Case ecol.Count
            If SelectedSentenceStatus.CaseID <= 0 Then
                MessageBox.Show("Please choose a case first!", "No Case Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            End If

        Case ecol.SentenceStatusType
            e.Cancel = True

        End Select

    End Sub

    ''' <summary>
    ''' On OK, choosing a different case resets TargetCaseChargeID and ChargeCount to 0, because
    ''' they pointed at a charge of the old case. For example, a record on case 10 keeps its count
    ''' if case 10 is picked again, but loses it if case 12 is picked. The chosen case is then
    ''' cached for LoadCountDropDown.
    ''' </summary>
    Private Sub SearchForCase(ByVal pss As Business.cCaseChargeSentenceStatus)
        Using f As New frmSearchCase(Nothing)
            If f.ShowDialog = DialogResult.OK Then
                If pss.CaseID <> f.CaseFile.CaseID Then
                    pss.TargetCaseChargeID = 0
                    pss.ChargeCount = 0
                End If
                pss.CaseID = f.CaseFile.CaseID
                pss.CaseNumber = f.CaseFile.CaseNumber
                If Not _globalcases.ContainsKey(pss.CaseID) Then
                    _globalcases.Add(pss.CaseID, CourtGlobal.Globals.OpenGlobalCase(pss.CaseID))
                End If
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Builds one combo item per charge of the record's case, ordered by ProsecutorSequenceNumber.
    ''' Each item shows "sequence - statute code" and holds the CaseChargeID as its value, after a
    ''' blank item with value 0. Along the way, a record whose CaseChargeID is 0 takes the ID of the
    ''' charge whose sequence equals its ChargeCount. For example, ChargeCount 2 matches the charge
    ''' with sequence 2.
    ''' </summary>
    Private Sub LoadCountDropDown(ByVal pss As Business.cCaseChargeSentenceStatus)
        If pss Is Nothing Then Exit Sub
        Try
            _loading = True

            Dim ccol As New List(Of Business.cComboItem)
            ccol.Add(New Business.cComboItem(String.Empty, 0))
            Dim aCase As Business.cCase = Nothing

            ' Only a case that actually opens is cached. If OpenGlobalCase returns Nothing, the
            ' Else branch below builds the list instead.
            If Not _globalcases.ContainsKey(pss.CaseID) Then
                aCase = CourtGlobal.Globals.OpenGlobalCase(pss.CaseID)
                If aCase IsNot Nothing Then
                    _globalcases.Add(aCase.CaseID, aCase)
                End If
            End If

            If _globalcases.ContainsKey(pss.CaseID) Then
                _globalcases(pss.CaseID).CaseCharges.Sort("ProsecutorSequenceNumber ASC")
                Dim ccCountNumber As Integer = 0
                Dim cc As Business.cCaseCharge = Nothing
                For ccCountNumber = 0 To _globalcases(pss.CaseID).CaseCharges.Count - 1
                    cc = _globalcases(pss.CaseID).CaseCharges.ElementAt(ccCountNumber)

                    If pss.CaseChargeID = 0 AndAlso cc.ProsecutorSequenceNumber = pss.ChargeCount Then
                        pss.CaseChargeID = cc.CaseChargeID
                    End If

                    If cc.CurrentPhaseStatute IsNot Nothing Then
                        ccol.Add(New Business.cComboItem( _
                                cc.ProsecutorSequenceNumber.ToString & " - " & cc.CurrentPhaseStatute.UserDefinedCode, _
                                cc.CaseChargeID))
                    Else
                        ccol.Add(New Business.cComboItem( _
                                cc.ProsecutorSequenceNumber.ToString & " - " & "UNDEFINED", _
                                cc.CaseChargeID))
                    End If

                Next ccCountNumber

            Else
                ' When the case cannot be opened, the combo offers only the stored count, using
                ' TargetCaseChargeID as its value, and only when that count is positive.
                If SelectedSentenceStatus.ChargeCount > 0 Then
                    ccol.Add(New Business.cComboItem(SelectedSentenceStatus.ChargeCount.ToString, SelectedSentenceStatus.TargetCaseChargeID))
                End If
            End If

            With cboCount
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = ccol
                ' Assigned while _loading is still True, so cboCount_SelectedValueChanged does not
                ' overwrite TargetCaseChargeID with the value just shown.
                .SelectedValue = pss.TargetCaseChargeID
            End With

        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' True once fg is missing, disposed or disposing. Grid code checks this first because grid
    ''' events can still fire during disposal.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return (fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing)
    End Function

    ''' <summary>
    ''' Header rows count as out of range. With one fixed row and four rows in total, only indexes 1
    ''' to 3 are valid.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return BugOff() OrElse index < fg.Rows.Fixed OrElse index >= fg.Rows.Count
    End Function

    ''' <summary>
    ''' UserData is cleared before the rows are cut back to the fixed header rows.
    ''' </summary>
    Private Sub ClearFG()
        If BugOff() Then Exit Sub
        For Each row As C1.Win.C1FlexGrid.Row In fg.Rows
            row.UserData = Nothing
        Next row
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Rebuilds fg from SentenceStatuses, in ascending ID order, keeping only records whose
    ''' SentenceStatusType equals the control's type code. The row that was current beforehand is
    ''' selected again if it still exists.
    ''' </summary>
    Public Sub LoadFG()
        If BugOff() Then Exit Sub
        Dim r As Integer = fg.Row
        ClearFG()
        If SentenceStatuses Is Nothing Then Exit Sub

        SentenceStatuses.Sort("CaseChargeSentenceStatusID ASC")
        Dim row As C1.Win.C1FlexGrid.Row = Nothing
        For Each ss As Business.cCaseChargeSentenceStatus In SentenceStatuses
            If ss.SentenceStatusType = SentenceStatusType.Code Then
                row = fg.Rows.Add
                row.UserData = ss
                RefreshRowFG(row)
            End If
        Next ss

        ' Going to -1 first turns the reselection below into a real row change. That makes
        ' AfterRowColChange pick up the record object in the rebuilt row.
        fg.Row = -1
        If Not IndexOutOfRange(r) Then fg.Row = r

    End Sub

    ''' <summary>
    ''' Writes one record into its row. The Count cell reads "sequence - StatuteShortDescription"
    ''' when the cached case holds the target charge, or "sequence - UNDEFINED" when that charge has
    ''' no current statute. Otherwise it shows the raw ChargeCount, for example 3.
    ''' </summary>
    Private Sub RefreshRowFG(ByVal row As C1.Win.C1FlexGrid.Row)
        If BugOff() OrElse row Is Nothing OrElse row.UserData Is Nothing Then Exit Sub
        Dim ss As Business.cCaseChargeSentenceStatus = TryCast(row.UserData, Business.cCaseChargeSentenceStatus)

        Dim lt As Business.cLookup
        If ss IsNot Nothing Then
            If ss.CaseNumber.Trim.Length > 0 Then
                row(ecol.CaseNumber) = ss.CaseNumber
                fg.SetCellStyle(row.Index, ecol.CaseNumber, "Normal")
            Else
                row(ecol.CaseNumber) = "Select Casenumber"
                fg.SetCellStyle(row.Index, ecol.CaseNumber, "SelectCN")
            End If
            row(ecol.CaseID) = ss.CaseID

            ' A charge name can be shown only when both a case and a target charge are set.
            ' Without them, only the stored number is shown.
            If ss.CaseID > 0 AndAlso ss.TargetCaseChargeID > 0 Then
                If Not _globalcases.ContainsKey(ss.CaseID) Then
                    Dim aCase As Business.cCase = CourtGlobal.Globals.OpenGlobalCase(ss.CaseID)
                    If aCase IsNot Nothing Then
                        _globalcases.Add(aCase.CaseID, aCase)
                    End If
                End If
                If _globalcases.ContainsKey(ss.CaseID) Then
                    If _globalcases(ss.CaseID).CaseCharges.Contains(ss.TargetCaseChargeID) Then
                        If _globalcases(ss.CaseID).CaseCharges(ss.TargetCaseChargeID).CurrentPhaseStatute IsNot Nothing Then
                            row(ecol.Count) = _globalcases(ss.CaseID).CaseCharges(ss.TargetCaseChargeID).ProsecutorSequenceNumber.ToString & " - " & _globalcases(ss.CaseID).CaseCharges(ss.TargetCaseChargeID).CurrentPhaseStatute.StatuteShortDescription
                        Else
                            row(ecol.Count) = _globalcases(ss.CaseID).CaseCharges(ss.TargetCaseChargeID).ProsecutorSequenceNumber.ToString & " - " & "UNDEFINED"
                        End If
                    Else
                        row(ecol.Count) = ss.ChargeCount
                    End If
                Else
                    row(ecol.Count) = ss.ChargeCount
                End If
            Else
                row(ecol.Count) = ss.ChargeCount
            End If
            row(ecol.TargetCaseChargeID) = ss.TargetCaseChargeID

            ' The type column shows the lookup description, or the raw code when no lookup
            ' matches.
            lt = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(ss.SentenceStatusType, "SentenceStatusType")

            If lt IsNot Nothing Then
                row(ecol.SentenceStatusType) = lt.Description
            Else
                row(ecol.SentenceStatusType) = ss.SentenceStatusType
            End If

            ' A positive status whose lookup is missing leaves the cell as it was. A status of
            ' zero or below clears the cell.
            If ss.SentenceStatus > 0 Then
                Dim slt As Business.cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(ss.SentenceStatus.ToString, "SentenceStatus")
                If slt IsNot Nothing Then
                    row(ecol.SentenceStatus) = slt.Description
                End If
            Else
                row(ecol.SentenceStatus) = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans every row, including header rows. The UserData type check skips rows that hold no
    ''' record.
    ''' </summary>
    Private Sub RefreshRowFG(ByVal id As Integer)
        If BugOff() Then Exit Sub
        For ctr As Integer = 0 To fg.Rows.Count - 1
            If TypeOf fg.Rows(ctr).UserData Is Business.cCaseChargeSentenceStatus AndAlso CType(fg.Rows(ctr).UserData, Business.cCaseChargeSentenceStatus).ID = id Then
                RefreshRowFG(fg.Rows(ctr))
            End If
        Next ctr
    End Sub

    ''' <summary>
    ''' The fgOther counterpart of BugOff.
    ''' </summary>
    Private Function BuggOffOther() As Boolean
        Return (fgOther Is Nothing OrElse fgOther.IsDisposed OrElse fgOther.Disposing)
    End Function

    Private Sub ClearfgOther()
        If BuggOffOther() Then Exit Sub
        For ctr As Integer = 0 To fgOther.Rows.Count - 1
            fgOther.Rows(ctr).UserData = Nothing
        Next ctr
        fgOther.Rows.Count = fgOther.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Rows come from the parent charge's RelatedSentenceStatuses for the current type code. The
    ''' grid stays empty if the type, the collection or the parent charge is missing. The child
    ''' event handlers do not reload this grid; only SetupDisplay does.
    ''' </summary>
    Private Sub LoadfgOther()
        If BuggOffOther() Then Exit Sub
        ClearfgOther()

        Dim row As C1.Win.C1FlexGrid.Row = Nothing
        If Me.SentenceStatusType IsNot Nothing AndAlso _
            Me.SentenceStatuses IsNot Nothing Then

            If Me.SentenceStatuses.ParentCaseCharge IsNot Nothing Then
                Dim ssCol As Business.cCaseChargeSentenceStatuses = Me.SentenceStatuses.ParentCaseCharge.RelatedSentenceStatuses(Me.SentenceStatusType.Code)

                For ctr As Integer = 0 To ssCol.Count - 1
                    row = fgOther.Rows.Add
                    row.UserData = ssCol.ElementAt(ctr)
                    RefreshRowOther(row)
                Next ctr
            End If
        End If

        row = Nothing
    End Sub

    Private Sub RefreshRowOther(ByVal row As C1.Win.C1FlexGrid.Row)
        If BuggOffOther() Then Exit Sub
        Dim css As Business.cCaseChargeSentenceStatus = TryCast(row.UserData, Business.cCaseChargeSentenceStatus)

        If css IsNot Nothing Then
            ' The case number and the "sequence - description" text are read from the database by
            ' the record's CaseChargeID, which costs two scalar queries per row.
            row(0) = FENRIZALib.Conversion.CStrFromObj(CourtGlobal.Database.ExecuteScalar("SELECT ISNULL(CaseNumber,'') FROM tblCase c WITH (NOLOCK) INNER JOIN tblCaseCharge cc WITH (NOLOCK) ON c.CaseID = cc.CaseID WHERE cc.CaseChargeID = " & CStr(css.CaseChargeID)))
            row(1) = FENRIZALib.Conversion.CStrFromObj(CourtGlobal.Database.ExecuteScalar("SELECT CONVERT(varchar(20),ISNULL(ProsecutorSequenceNumber,'')) + ' - ' +  ISNULL(StatuteDescription,'UNDEFINED') FROM view_CaseCharge WITH (NOLOCK) WHERE CaseChargeID = " & CStr(css.CaseChargeID)))
            ' Unlike fg, the type column here shows the raw type code rather than its lookup
            ' description.
            row(ecol.SentenceStatusType) = css.SentenceStatusType
            Dim slt As Business.cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(CStr(css.SentenceStatus), "SentenceStatus")
            If slt IsNot Nothing Then
                row(ecol.SentenceStatus) = slt.Description
            Else
                row(ecol.SentenceStatus) = ""
            End If

        End If
        css = Nothing

    End Sub

    ''' <summary>
    ''' A double-click on a data cell in column 0 turns the case number shown there back into a
    ''' CaseID and opens that case. Header rows, other columns and IDs of zero or below are ignored.
    ''' </summary>
    Private Sub fgOther_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgOther.MouseDoubleClick
        Dim ghti As C1.Win.C1FlexGrid.HitTestInfo = fgOther.HitTest(New Point(e.X, e.Y))

        If ghti.Column = 0 AndAlso ghti.Row >= fgOther.Rows.Fixed AndAlso ghti.Row < fgOther.Rows.Count Then
            Dim id As Integer = Business.cCase.CaseIDByCaseNumber(FENRIZALib.Conversion.CStrFromObj(fgOther.Rows(ghti.Row)(0)).Trim)
            If id > 0 Then
                OpenCase(id)
            End If
        End If

    End Sub

    Private Sub ucSentenceStatus_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        DisposeMyStuff()
    End Sub

    ''' <summary>
    ''' Saves the current collection before detaching its handlers, then closes each cached case,
    ''' walking the keys from last to first. A second call skips both blocks, because by then both
    ''' fields are Nothing.
    ''' </summary>
    Public Sub DisposeMyStuff()
        If _caseChargeSentenceStatuses IsNot Nothing Then
            SentenceStatuses.Save()
            RemoveHandlers2(_caseChargeSentenceStatuses)
        End If
        _caseChargeSentenceStatuses = Nothing
        RemoveHandlers2(SentenceStatuses)
        _sentenceStatusType = Nothing

        If _globalcases IsNot Nothing Then
            Dim caseid As Integer = 0
            For ctr As Integer = _globalcases.Keys.Count - 1 To 0 Step -1
                caseid = _globalcases.Keys(ctr)
                CourtGlobal.Globals.CloseGlobalCase(_globalcases(caseid), False)
            Next ctr
            _globalcases.Clear()
        End If
        _globalcases = Nothing

    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        ' Tool keys are compared in lower case. "addfromhere" creates a record already tied to the
        ' parent charge's case. "opencase" falls back to looking up the typed case number when the
        ' record has no CaseID.
        Select Case e.Tool.Key.ToLower
            Case "add"
                AddSentenceStatus()
            Case "delete"
                DeleteSelectedSentenceStatus()
            Case "addfromhere"
                AddSentenceStatus(SentenceStatuses.ParentCaseCharge.CaseID)
            Case "opencase"
                If SelectedSentenceStatus.CaseID > 0 Then
                    OpenCase(SelectedSentenceStatus.CaseID)
                Else
                    Dim caseid As Integer = Business.cCase.CaseIDByCaseNumber(SelectedSentenceStatus.CaseNumber)
                    If caseid <= 0 Then
                        MessageBox.Show("Could not find a case with casenumber = " & SelectedSentenceStatus.CaseNumber, "Invalid Casenumber", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        OpenCase(caseid)
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Creates a record of the control's type from the collection and saves it. The type code is
    ''' read before the collection is checked, so SentenceStatusType must be set. With no case
    ''' given, editing starts in column 0, and fg_StartEdit turns that into the case search dialog.
    ''' </summary>
    Private Sub AddSentenceStatus(Optional ByVal caseid As Integer = 0)
        Dim sst As String = Me.SentenceStatusType.Code
        If SentenceStatuses IsNot Nothing Then
            Dim ss As Business.cCaseChargeSentenceStatus = SentenceStatuses.CreateNew
            ss.CaseID = caseid
            If caseid > 0 Then ss.CaseNumber = Business.cCase.CaseNumberFromCaseID(caseid)
            ss.SentenceStatusType = sst

            ss.Save()
            ' The last row is selected right after the save, which expects fg to hold the new
            ' record's row by this point.
            fg.Row = fg.Rows.Count - 1

            If caseid = 0 Then
                fg.Col = 0
                fg.StartEditing()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Nothing here updates fg. Its rows are rebuilt only through HandleChildRemoved.
    ''' </summary>
    Private Sub DeleteSelectedSentenceStatus()
        If SelectedSentenceStatus Is Nothing Then Exit Sub

        If MessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            SelectedSentenceStatus.Delete(True)
        End If

    End Sub

    Private Sub OpenCase(ByVal caseid As Integer)
        If caseid > 0 Then CourtGlobal.HandleToMainForm.OpenSingleCase(caseid)
    End Sub

    ''' <summary>
    ''' Stores the chosen CaseChargeID as the target. When the cached case contains that charge, its
    ''' ProsecutorSequenceNumber is copied into ChargeCount, so the grid and the stored count stay
    ''' in step.
    ''' </summary>
    Private Sub cboCount_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCount.SelectedValueChanged
        If _loading OrElse SelectedSentenceStatus Is Nothing Then Exit Sub
        SelectedSentenceStatus.TargetCaseChargeID = FENRIZALib.Conversion.CIntFromObj(cboCount.SelectedValue)
        If _globalcases.ContainsKey(SelectedSentenceStatus.CaseID) AndAlso _
            _globalcases(SelectedSentenceStatus.CaseID).CaseCharges.Contains(SelectedSentenceStatus.TargetCaseChargeID) Then
            SelectedSentenceStatus.ChargeCount = _globalcases(SelectedSentenceStatus.CaseID).CaseCharges(SelectedSentenceStatus.TargetCaseChargeID).ProsecutorSequenceNumber
        End If
    End Sub

    ''' <summary>
    ''' The combo value is the lookup code, stored on the record as an integer.
    ''' </summary>
    Private Sub cboSentenceStatus_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSentenceStatus.SelectedValueChanged
        If _loading OrElse SelectedSentenceStatus Is Nothing Then Exit Sub
        SelectedSentenceStatus.SentenceStatus = FENRIZALib.Conversion.CIntFromObj(cboSentenceStatus.SelectedValue)
    End Sub

#End Region


End Class
