' Shows a grid of charges pooled from a set of cases and lets the user edit the prosecutor-phase
' details of the selected charge. Assigning Cases flattens every case's charges into one list, and
' LoadGrid then refills the grid with one row per displayed charge, keeping the charge object in
' the row's UserData. Moving the grid selection sets CurrentCharge, which saves the charge it
' leaves and rebinds the detail controls to the new one. PropertyChanged events from that charge
' refresh its grid row and copy chosen field values to any other highlighted rows. Statutes are
' picked through a lookup dialog, both for the current charge and for new charges added with
' btnAdd, and dates through a calendar dialog that then invokes the constructor's callback.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business

Public Class ucProsecutorPhase
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Two-way date adapters for the file-date and final-decision-date text boxes, created once in
    ''' the constructor and rebound to each newly selected charge in CreateBindings.
    ''' </summary>
    Dim ProsecutorFileDateConverter As FENRIZA_Date_String_Converter = Nothing
    Dim ProsecutorFinalDecisionDateConverter As FENRIZA_Date_String_Converter = Nothing

    Public Delegate Sub ChargeAddedEventHandler()
    ''' <summary>
    ''' Callback supplied by the host, invoked at the end of every date button click, including when
    ''' the dialog is cancelled or no charge is selected.
    ''' </summary>
    Dim _updateTab As Action

    ''' <summary>
    ''' Grid column indexes used both to fill rows in RefreshRow and to decide which cells may be
    ''' edited in BeforeEdit and AfterEdit.
    ''' </summary>
    Private Enum eCol As Integer
        ID = 0
        ChargeCount = 1
        CaseNumber = 2
        SummaryText = 3
        FinalAction = 4
        BondAmount = 5
        AmendedBondAmount = 6
        ChargePoints = 7
    End Enum

    ''' <summary>
    ''' The grid is styled and the converters are created here, so both exist before any Cases or
    ''' ChargeFilter assignment loads rows or creates bindings.
    ''' </summary>
    Public Sub New(ByVal UpdateTab As Action)
        MyBase.New()
        InitializeComponent()
        _updateTab = UpdateTab
        CourtGlobals.SetGridColorsICP(Me.ChargesGrid)
        CreateConverters()
    End Sub

    Private WithEvents _charge As Business.cCaseCharge = Nothing
    Public Event ChargeAdded As ChargeAddedEventHandler
    ''' <summary>
    ''' Default filter handed to ucMuniSentencing.ShouldDisplayCharge; changing it through
    ''' ChargeFilter reloads the grid at once.
    ''' </summary>
    Private _chargeFilter As ChargeFilterEnum = ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED
    Dim _cases As List(Of cCase)
    Dim _NewChargeStatute As cStatute

    Private Sub CreateConverters()

        ProsecutorFileDateConverter = New FENRIZA_Date_String_Converter(Me.txtProsecutorFileDate,
                                                                    "MM/dd/yyyy")
        ProsecutorFinalDecisionDateConverter = New FENRIZA_Date_String_Converter(Me.txtProsecutorFinalDecisionDate,
                                                                             "MM/dd/yyyy")

    End Sub

    Public Property ChargeFilter() As ChargeFilterEnum
        Get
            Return _chargeFilter
        End Get
        Set(ByVal value As ChargeFilterEnum)
            _chargeFilter = value
            SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' Setting Cases rebuilds CaseCharges as one flat list of every case's charges, in case order,
    ''' which in turn reloads the grid; Nothing empties the list and leaves the grid empty.
    ''' </summary>
    Public Property Cases() As List(Of cCase)
        Get
            Return _cases
        End Get
        Set(ByVal value As List(Of cCase))
            _cases = value
            If _cases IsNot Nothing Then
                Me.CaseCharges = _cases.SelectMany(Function(x) x.CaseCharges).ToList
            Else
                Me.CaseCharges = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' Replacing the list first clears the grid, and ClearGrid sets CurrentCharge to Nothing, so
    ''' the charge being edited is saved before the old rows go away.
    ''' </summary>
    Private Property CaseCharges() As List(Of cCaseCharge)
        Get
            Return _caseCharges
        End Get
        Set(ByVal value As List(Of cCaseCharge))
            If _caseCharges IsNot Nothing Then
                ClearCharges()
            End If
            _caseCharges = Nothing
            _caseCharges = value

            SetupDisplay()
        End Set
    End Property
    Private _caseCharges As List(Of cCaseCharge)

    ''' <summary>
    ''' Finds the row whose UserData is this exact charge object, skipping fixed rows; when none
    ''' matches, the grid cursor is cleared with -1 instead.
    ''' </summary>
    Public Sub SetCurrentCharge(ByVal charge As cCaseCharge)
        If Bugoff() = True Then Exit Sub
        For Each row As Row In ChargesGrid.Rows
            If row.Index >= ChargesGrid.Rows.Fixed AndAlso row.UserData Is charge Then
                ChargesGrid.Row = row.Index
                Exit Sub
            End If
        Next
        ChargesGrid.Row = -1
    End Sub
    ''' <summary>
    ''' Every assignment saves the outgoing charge, even when the same charge is assigned again.
    ''' Bindings and the ChargeCode text are rebuilt only when the charge actually changes.
    ''' </summary>
    Private Property CurrentCharge() As cCaseCharge
        Get
            Return _charge
        End Get
        Set(ByVal value As cCaseCharge)
            If _charge IsNot Nothing Then
                _charge.Save()
            End If
            If _charge IsNot value Then
                _charge = value
                CreateBindings(_charge)
                SetupCharge()
            End If
        End Set
    End Property

    Private Property NewChargeStatute() As cStatute
        Get
            Return _NewChargeStatute
        End Get
        Set(ByVal value As cStatute)
            _NewChargeStatute = value
        End Set
    End Property

#Region "Setting up the display"

    Private Sub SetupDisplay()
        LoadGrid()
    End Sub

#End Region

#Region "Populating the Grid"
    ''' <summary>
    ''' Clears UserData on the old rows before truncating to the fixed rows so no stale charge
    ''' references survive. Charges are sorted in place by case number, then prosecutor sequence,
    ''' before rows are added.
    ''' </summary>
    Private Sub LoadGrid()
        If Bugoff() = True Then Exit Sub
        Dim row As Row
        For Each row In ChargesGrid.Rows
            row.UserData = Nothing
        Next
        ChargesGrid.Rows.Count = ChargesGrid.Rows.Fixed
        Dim Charges As New GenericSorter(Of cCaseCharge)
        Charges.SortString = "CaseNumber, ProsecutorSequenceNumber ASC"
        Dim NewRow As Row = Nothing
        If Me.CaseCharges IsNot Nothing Then
            Me.CaseCharges.Sort(Charges)
            For Each case_Charge In Me.CaseCharges
                ' Only charges that pass the current ChargeFilter get a row, so CaseCharges can
                ' hold more charges than the grid shows.
                If ucMuniSentencing.ShouldDisplayCharge(Me.ChargeFilter, case_Charge) = True Then
                    NewRow = Me.ChargesGrid.Rows.Add
                    NewRow.UserData = case_Charge
                    RefreshRow(NewRow.Index)
                End If
            Next
        End If

        ' Puts the cursor on the first data row when any exist, which lets selection handling pick
        ' a CurrentCharge; otherwise the cursor is cleared.
        If ChargesGrid.Rows.Count > ChargesGrid.Rows.Fixed Then
            ChargesGrid.Row = ChargesGrid.Rows.Fixed
        Else
            ChargesGrid.Row = -1
        End If
        ' Sizes the panel to the rows at 30 pixels each plus 3, and 15 more when a horizontal
        ' scrollbar shows; for example, one fixed row and three charges give 30*4+3 = 123, or 138
        ' with the scrollbar.
        ChargesPanel.Height = (30 * ChargesGrid.Rows.Count) + 3 + If(ChargesGrid.ScrollBarsVisible = ScrollBars.Both OrElse ChargesGrid.ScrollBarsVisible = ScrollBars.Horizontal, 15, 0)
        ChargesGrid.Update()
    End Sub
#End Region

    ''' <summary>
    ''' Bugoff returns True while the grid is disposing or already disposed, and every grid-touching
    ''' method checks it first.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return (Me.ChargesGrid.Disposing OrElse Me.ChargesGrid.IsDisposed)
    End Function

    ''' <summary>
    ''' True for fixed header rows and for any index past the last row, including -1.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return index < ChargesGrid.Rows.Fixed OrElse index >= ChargesGrid.Rows.Count
    End Function

    ''' <summary>
    ''' Index-based overload, used while rows are being added; it refreshes without forcing a
    ''' repaint.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If Bugoff() = True OrElse IndexOutOfRange(index) = True Then Exit Sub
        Me.RefreshRow(ChargesGrid.Rows(index), False)
    End Sub

    ''' <summary>
    ''' Copies the charge's display fields into the eight columns and invalidates the whole row.
    ''' With updateGrid the grid repaints at once instead of waiting for the next paint.
    ''' </summary>
    Private Sub RefreshRow(ByVal row As Row, Optional ByVal updateGrid As Boolean = False)
        Dim charge As cCaseCharge = Nothing
        If row IsNot Nothing Then
            charge = TryCast(row.UserData, cCaseCharge)
            If charge IsNot Nothing Then
                row.Item(eCol.ID) = charge.CaseChargeID
                row.Item(eCol.ChargeCount) = charge.ChargeCount
                row.Item(eCol.CaseNumber) = charge.CaseNumber
                row.Item(eCol.SummaryText) = charge.SummaryText
                row.Item(eCol.FinalAction) = charge.ProsecutorFinalAction
                row.Item(eCol.BondAmount) = charge.SetBondAmount
                row.Item(eCol.AmendedBondAmount) = charge.AmendedBondAmount
                row.Item(eCol.ChargePoints) = charge.ChargePoints

            End If
        End If
        charge = Nothing
        ChargesGrid.Invalidate(row.Index, 0, row.Index, ChargesGrid.Cols.Count - 1)
        If updateGrid = True Then
            ChargesGrid.Update()
        End If
    End Sub

    ''' <summary>
    ''' Lets the host refresh the row of a charge it changed elsewhere; the call does nothing if
    ''' that charge has no row.
    ''' </summary>
    Public Sub UpdateGrid(ByVal cc As cCaseCharge)
        Me.RefreshRow(cc)
    End Sub


    ''' <summary>
    ''' Looks the charge up by reference, so a charge hidden by the filter has no row and is
    ''' skipped.
    ''' </summary>
    Private Sub RefreshRow(ByVal charge As cCaseCharge)
        If Bugoff() = True Then Exit Sub
        If charge Is Nothing Then Exit Sub
        Dim row As Row = FindRow(charge)
        If row IsNot Nothing Then
            RefreshRow(row)
        End If
    End Sub

    ''' <summary>
    ''' Compares UserData by reference across all rows and returns the first match, or Nothing.
    ''' </summary>
    Private Function FindRow(ByVal charge As cCaseCharge) As Row
        Dim rtnVal As Row = Nothing
        For Each r As Row In ChargesGrid.Rows
            If r.UserData Is charge Then
                rtnVal = r
                Exit For
            End If
        Next
        Return rtnVal
    End Function

    Private Sub ClearCharges()
        ClearGrid()
    End Sub

    ''' <summary>
    ''' Clearing CurrentCharge first saves the charge being edited and removes its bindings before
    ''' the rows are dropped.
    ''' </summary>
    Private Sub ClearGrid()
        If Bugoff() = True Then Exit Sub
        CurrentCharge = Nothing
        Dim r As Row
        For Each r In ChargesGrid.Rows
            r.UserData = Nothing
        Next
        ChargesGrid.Rows.Count = ChargesGrid.Rows.Fixed
        ChargesGrid.Row = -1
    End Sub

    Private Sub SetupCharge()
        If CurrentCharge IsNot Nothing Then
            Me.ChargeCode.Text = CurrentCharge.ProsecutorStatuteCode
        Else
            Me.ChargeCode.Text = "No Charge Selected"
        End If
    End Sub

    ''' <summary>
    ''' Removes all detail-control bindings and clears the button-group selections so no control
    ''' stays tied to the previous charge.
    ''' </summary>
    Private Sub ClearBindings()
        Me.ChargeCode.DataBindings.Clear()
        Me.ProsecutorFileDateConverter.DataBindings.Clear()
        Me.ProsecutorFinalDecisionDateConverter.DataBindings.Clear()
        Me.ProsecutorChargeStatus.DataBindings.Clear()
        Me.txtProsecutorStatuteDescription.DataBindings.Clear()
        Me.ProsecutorChargeDegree.DataBindings.Clear()
        Me.ProsecutorChargeLevel.DataBindings.Clear()
        Me.ProsecutorGeneralOffenseCharacter.DataBindings.Clear()
        Me.ProsecutorOffenseActivity.DataBindings.Clear()
        Me.ProsecutorFinalAction.DataBindings.Clear()
        ProsecutorChargeStatus.UnselectAllButtons()
        ProsecutorChargeDegree.UnselectAllButtons()
        ProsecutorChargeLevel.UnselectAllButtons()
        ProsecutorGeneralOffenseCharacter.UnselectAllButtons()
        ProsecutorOffenseActivity.UnselectAllButtons()
        ProsecutorFinalAction.UnselectAllButtons()
    End Sub

    Private Property ProsecutorStatue() As cStatute
        Get
            If CurrentCharge IsNot Nothing Then
                Return CurrentCharge.ProsecutorStatute
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As cStatute)

        End Set
    End Property
    ''' <summary>
    ''' Binds ChargeCode's text to the statute's UserDefinedCode, showing "No Charge Selected" when
    ''' that value is null. It is called again when ProsecutorStatuteID changes, so the label
    ''' follows the new statute object.
    ''' </summary>
    Private Sub BindProsecutorStatute()
        If ProsecutorStatue IsNot Nothing Then
            Me.ChargeCode.DataBindings.Clear()
            Dim binding As Binding = Nothing
            binding = New System.Windows.Forms.Binding("Text",
                                                       ProsecutorStatue,
                                                       "UserDefinedCode",
                                                       True,
                                                       DataSourceUpdateMode.OnPropertyChanged,
                                                       "No Charge Selected")
            ChargeCode.DataBindings.Add(binding)
            binding.ReadValue()
        End If
    End Sub
    ''' <summary>
    ''' Always clears the old bindings first; for Nothing it stops there, leaving the controls
    ''' unbound. The two dates bind through the converters' DateValue as MM/dd/yyyy, and the
    ''' description binds only on validation, not on each keystroke.
    ''' </summary>
    Private Sub CreateBindings(ByVal charge As cCaseCharge)
        ClearBindings()
        If charge Is Nothing Then Exit Sub
        Dim binding As Binding = Nothing
        BindProsecutorStatute()

        binding = New Binding("DateValue",
                              charge, "ProsecutorFileDate",
                              True,
                              DataSourceUpdateMode.OnPropertyChanged,
                              "", "MM/dd/yyyy")
        ProsecutorFileDateConverter.DataBindings.Add(binding)
        binding.ReadValue()

        binding = New Binding("DateValue",
                              charge, "ProsecutorFinalDecisionDate",
                              True,
                              DataSourceUpdateMode.OnPropertyChanged,
                              "", "MM/dd/yyyy")
        ProsecutorFinalDecisionDateConverter.DataBindings.Add(binding)
        binding.ReadValue()

        binding = New Binding(propertyName:="Text",
                              dataSource:=charge,
                              dataMember:="ProsecutorStatuteDescription",
                              formattingEnabled:=False,
                              dataSourceUpdateMode:=DataSourceUpdateMode.OnValidation,
                              nullValue:="")
        txtProsecutorStatuteDescription.DataBindings.Add(binding)
        binding.ReadValue()

        ' The button-group controls take the charge as BaseItem rather than a Binding.
        Me.ProsecutorChargeStatus.BaseItem = charge
        Me.ProsecutorChargeDegree.BaseItem = charge
        Me.ProsecutorChargeLevel.BaseItem = charge
        Me.ProsecutorGeneralOffenseCharacter.BaseItem = charge
        Me.ProsecutorOffenseActivity.BaseItem = charge
        Me.ProsecutorFinalAction.BaseItem = charge


        binding = Nothing
    End Sub

    Private Sub ClearControl()
        Me.ChargeCode.Text = "No Charge Selected"
        Me.txtProsecutorStatuteDescription.Text = ""
    End Sub

    ''' <summary>
    ''' Appends a row, repainted immediately, for any charge in CaseCharges that has no row yet,
    ''' ignoring ChargeFilter and the sort order.
    ''' </summary>
    Private Sub EnsureAllChargesInGrid()
        If Bugoff() = True Then Exit Sub
        Dim Found As Boolean = False
        For Each ch As cCaseCharge In CaseCharges
            Found = False
            For Each r As Row In ChargesGrid.Rows
                If TryCast(r.UserData, cCaseCharge) Is ch Then
                    Found = True
                    Exit For
                End If
            Next
            If Found = False Then
                Dim row As Row = ChargesGrid.Rows.Add
                row.UserData = ch
                RefreshRow(row, True)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes edited bond amounts and points back to CurrentCharge, which is taken to be the charge
    ''' of the edited row because editing follows selection.
    ''' </summary>
    Private Sub ChargesGrid_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles ChargesGrid.AfterEdit
        If Bugoff() = True OrElse IndexOutOfRange(e.Row) = True Then Exit Sub
        If CurrentCharge Is Nothing Then Exit Sub
        Select Case e.Col
            Case eCol.BondAmount
                CurrentCharge.SetBondAmount = FENRIZALib.Conversion.CDecFromObj(Me.ChargesGrid.Rows(e.Row).Item(e.Col))
            Case eCol.AmendedBondAmount
                CurrentCharge.AmendedBondAmount = FENRIZALib.Conversion.CDecFromObj(Me.ChargesGrid.Rows(e.Row).Item(e.Col))
            Case eCol.ChargePoints
                ' Points starts at 0, so text that fails to parse, such as "abc", stores 0. A
                ' negative entry such as "-2" puts the charge's current points back into the cell
                ' instead.
                Dim Points As Integer = 0
                Integer.TryParse(FENRIZALib.Conversion.CStrFromObj(Me.ChargesGrid.Rows(e.Row).Item(e.Col)), Points)
                If Points >= 0 Then
                    CurrentCharge.ChargePoints = Points
                Else
                    Me.ChargesGrid.Rows(e.Row).Item(e.Col) = CurrentCharge.ChargePoints
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Only the two bond columns and the points column are editable; every other column, and any
    ''' header row, is cancelled.
    ''' </summary>
    Private Sub ChargesGrid_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles ChargesGrid.BeforeEdit

        If Bugoff() = True OrElse IndexOutOfRange(e.Row) = True Then e.Cancel = True
        Select Case e.Col
            Case eCol.BondAmount, eCol.AmendedBondAmount, eCol.ChargePoints
            Case Else
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' A cleared selection (r1 = -1) saves and unbinds the current charge and resets the labels;
    ''' the range check then ends the handler because -1 is out of range. A row without a charge
    ''' leaves CurrentCharge unchanged.
    ''' </summary>
    Private Sub ChargesGrid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles ChargesGrid.AfterSelChange
        If Bugoff() = True Then Exit Sub
        If e.NewRange.r1 = -1 Then
            CurrentCharge = Nothing
            ClearControl()
        End If
        If IndexOutOfRange(e.NewRange.r1) = True Then Exit Sub
        Dim row As Row = ChargesGrid.Rows(e.NewRange.r1)
        Dim charge As cCaseCharge = TryCast(row.UserData, cCaseCharge)
        If charge IsNot Nothing Then
            CurrentCharge = charge
        End If
        charge = Nothing
        row = Nothing
    End Sub

    ''' <summary>
    ''' When the prosecutor status becomes "A" or "R", the statute lookup opens so a statute can be
    ''' chosen straight away.
    ''' </summary>
    Private Sub _charge_ChargeStatusChanged_Prosecutor(ByVal sender As Object, ByVal e As System.EventArgs) Handles _charge.ChargeStatusChanged_Prosecutor
        Select Case CurrentCharge.ProsecutorChargeStatus
            Case "A", "R"
                EditCharge()
        End Select
    End Sub

    Public Event ProsecutorFinalActionChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Only _charge is declared WithEvents, so this runs for the selected charge alone; copying
    ''' values into other charges does not raise it again here.
    ''' </summary>
    Private Sub _charge_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _charge.PropertyChanged

        Select Case e.PropertyName
            Case "ChargeCount", "CaseNumber"
                'fields that require a flex refresh
                RefreshRow(TryCast(sender, cCaseCharge))
            Case "InitialStatuteID", "CourtStatuteID", "StatuteID", "SetBondAmount", "AmendedBondAmount", "ChargePoints"
                RefreshRow(TryCast(sender, cCaseCharge))
            Case "ProsecutorStatuteID"
                BindProsecutorStatute()
                RefreshRow(TryCast(sender, cCaseCharge))
            ' The row is refreshed before the event is raised, so listeners see the updated grid.
            Case "ProsecutorFinalAction"
                RefreshRow(TryCast(sender, cCaseCharge))
                RaiseEvent ProsecutorFinalActionChanged(sender, e)
            Case Else

        End Select

        ' Collects the other highlighted rows' charges, excluding the one that raised the event,
        ' so multi-row selection acts as a bulk edit.
        If TypeOf (sender) Is cCaseCharge Then
            'if one fo the fields we are displaying in the grid changed, copy the value to the other highlighted
            'charges

            Dim _GridCharges As New List(Of cCaseCharge)

            Dim ch As cCaseCharge = Nothing

            For Each r As Row In ChargesGrid.Rows
                If r.Selected Then
                    ch = TryCast(r.UserData, cCaseCharge)
                    If ch IsNot Nothing AndAlso ch IsNot sender Then
                        _GridCharges.Add(ch)
                    End If
                End If

            Next

            If _GridCharges.Count > 0 Then
                Select Case e.PropertyName
                    Case "ProsecutorFileDate", "ProsecutorFinalDecisionDate", "ProsecutorFinalAction", "ProsecutorStatuteDescription",
                        "SetBondAmount", "AmendedBondAmount", "ChargePoints"

                        Dim cc As cCaseCharge
                        For Each cc In _GridCharges

                            ' FieldByName copies the value by property name, so one loop serves
                            ' all seven fields listed here.
                            cc.FieldByName(e.PropertyName) = CType(sender, cCaseCharge).FieldByName(e.PropertyName)
                            RefreshRow(cc)
                        Next
                    Case "ProsecutorChargeStatus"
                        'if the case is about to be docketed, change will be reported in cCaseCharge
                        'and in that instance, we don't want to spawn a blizzard of "do you want to change all charges..."
                        'but if the charge is just being changed, we want a message like yes/no. So I need to do a different event
                        editingChargeStatus = True
                        Dim cc As cCaseCharge
                        For Each cc In _GridCharges
                            cc.ProsecutorChargeStatus = CurrentCharge.ProsecutorChargeStatus
                            RefreshRow(cc)
                        Next

                    Case "ProsecutorStatuteID", "ProsecutorChargeLevel", "ProsecutorChargeDegree", "ProsecutorOffenseActivity",
                        "ProsecutorGeneralOffenseCharacter"

                        If editingChargeStatus = False Then
                            Dim cc As cCaseCharge
                            For Each cc In _GridCharges

                                cc.FieldByName(e.PropertyName) = CType(sender, cCaseCharge).FieldByName(e.PropertyName)
                                RefreshRow(cc)
                            Next
                        End If
                    Case "FinishedEditingChargeStatusFields"
                        editingChargeStatus = False
                    Case Else

                End Select
            End If
        End If
    End Sub
    Private editingChargeStatus As Boolean = False

    Private Sub ChargeCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChargeCode.Click
        EditCharge()
    End Sub

    ''' <summary>
    ''' On a positive statute ID the current charge takes the new statute; that change also raises
    ''' PropertyChanged, which rebinds ChargeCode.
    ''' </summary>
    Private Sub EditCharge()
        If CurrentCharge Is Nothing Then Exit Sub
        Dim result As Integer = Me.DisplayStatuteSelection(Me.chkOverride.Checked)
        If result > 0 Then
            CurrentCharge.ProsecutorStatuteID = result
            Me.RefreshRow(CurrentCharge)
        End If
        Me.ChargeCode.Selected = False
    End Sub

    ''' <summary>
    ''' Returns the chosen statute ID, or 0 when the dialog is cancelled or when there is neither a
    ''' current charge with a parent case nor a court type. An explicit courtTypeID takes priority
    ''' over the charge's case for the filter value.
    ''' </summary>
    Private Function DisplayStatuteSelection(Optional ByVal overrideFilterStatutes As Boolean = False,
                                             Optional ByVal courtTypeID As Integer = 0) As Integer
        Dim rtnVal As Integer = 0
        If (CurrentCharge Is Nothing OrElse CurrentCharge.ParentCase Is Nothing) AndAlso courtTypeID = 0 Then
            Return rtnVal
        End If
        Try
            ' The wait cursor is shown while the lookup loads; HandleFormShown turns it off once
            ' the dialog appears, and the Finally block makes sure it is reset in every case.
            Application.UseWaitCursor = True
            Application.DoEvents()

            Dim Filter As New FENRIZA.SharedRemoting.FENRIZAFilterValue
            With Filter
                .ComparisonType = FENRIZALib.ComparisonTypes.Equal
                .Field = "DefaultCourtTypeID"
                If courtTypeID > 0 Then
                    .Value = courtTypeID.ToString
                Else
                    .Value = CurrentCharge.ParentCase.CourtTypeID.ToString
                End If
            End With

            Using Lookup As DradaNo.frmLookup = FENRIZA.DradaNo.StaticInfo.delInitLookupForm.Invoke("tblCaseCharge", "CourtStatuteID")
                AddHandler Lookup.Shown, AddressOf HandleFormShown
                ' The court-type filter applies only when that court type has FilterStatutes set
                ' and the override box is unchecked; otherwise every statute is listed.
                If CurrentCharge IsNot Nothing AndAlso CurrentCharge.ParentCase IsNot Nothing AndAlso
                    CurrentCharge.ParentCase.CourtType.FilterStatutes AndAlso Not overrideFilterStatutes Then

                    Lookup.FENRIZAFilter = Filter

                ElseIf courtTypeID > 0 AndAlso CourtGlobals.Globals.CourtTypes(courtTypeID).FilterStatutes AndAlso Not overrideFilterStatutes Then

                    Lookup.FENRIZAFilter = Filter

                End If

                If Lookup.ShowDialog = DialogResult.OK Then
                    rtnVal = CInt(Lookup.SelectedValue)
                End If

                RemoveHandler Lookup.Shown, AddressOf HandleFormShown
            End Using


            Filter = Nothing
        Finally
            Application.UseWaitCursor = False
        End Try

        Return rtnVal
    End Function

    Public Sub HandleFormShown(ByVal sender As Object, ByVal e As EventArgs)
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' The target collection is the current charge's parent collection; with no current charge,
    ''' exactly one loaded case is required, and zero or several cases show a message and stop.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim ccs As cCaseCharges = Nothing
        Dim CourtTypeID As Integer = 0
        If CurrentCharge Is Nothing Then
            If Cases IsNot Nothing Then
                If Cases.Count <> 1 Then
                    MessageBox.Show("Please select only one case!",
                                                "Cannot Determine Case selection",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    ccs = Cases.Item(0).CaseCharges
                    CourtTypeID = Cases.Item(0).CourtTypeID
                End If
            Else
                MessageBox.Show("Please select a case!",
                                                "No Case Selection",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            ccs = CurrentCharge.ParentCaseCharges
            CourtTypeID = CurrentCharge.ParentCase.CourtTypeID
        End If

        Dim NewCharge As cCaseCharge = Nothing
        Dim NewStatueID As Integer = Me.DisplayStatuteSelection(Me.chkOverrideNewCharge.Checked, CourtTypeID)
        If NewStatueID > 0 AndAlso ccs IsNot Nothing Then
            NewCharge = ccs.CreateNew
            ccs = Nothing
            NewCharge.ProsecutorStatuteID = NewStatueID
            ' The new charge's prosecutor status comes from the first ProsecutorChargeStatus
            ' lookup whose key is "defaultfornew", compared case-insensitively; without one the
            ' status is left unset.
            For Each lk As cLookup In CourtGlobals.Globals.Lookups.GetLookups("ProsecutorChargeStatus", "", "")
                If lk.LookupKey.ToLower = "defaultfornew" Then
                    NewCharge.ProsecutorChargeStatus = lk.Code
                    Exit For
                End If
            Next

            Me.CaseCharges.Add(NewCharge)
            RaiseEvent ChargeAdded()
        End If
        btnAdd.Selected = False

        ' Reloads the grid so the new charge sorts into place, then moves the cursor to its row; a
        ' charge hidden by the filter has no row and is not selected.
        If NewCharge IsNot Nothing Then
            SetupDisplay()
            Dim row As Row = FindRow(NewCharge)
            If row IsNot Nothing Then
                Dim selected As Integer = row.Index
                If Not IndexOutOfRange(selected) Then
                    ChargesGrid.Row = selected
                End If
            End If
            row = Nothing
        End If
        NewCharge = Nothing

    End Sub

    ''' <summary>
    ''' One handler serves both date buttons, told apart by the button name; the name without its
    ''' first three characters becomes the calendar label, so "btnProsecutorFileDate" shows
    ''' "ProsecutorFileDate".
    ''' </summary>
    Private Sub HandleDateChosen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProsecutorFileDate.Click,
    btnProsecutorFinalDecisionDate.Click
        Dim btn As FENRIZA.Court.CourtControls.Touch.GlassButton = TryCast(sender, FENRIZA.Court.CourtControls.Touch.GlassButton)
        If btn IsNot Nothing AndAlso CurrentCharge IsNot Nothing Then
            Dim SelectedDate As Date = Date.MinValue
            Dim Label As String = btn.Name.Substring(3)
            Dim IsFiling As Boolean = False
            If btn.Name = "btnProsecutorFileDate" Then
                SelectedDate = CurrentCharge.ProsecutorFileDate
                IsFiling = True
            Else
                SelectedDate = CurrentCharge.ProsecutorFinalDecisionDate
            End If

            ' The literal #12:00:00 AM# is 1/1/0001 at midnight, the default Date value, so a
            ' charge with no date opens the calendar on today.
            If SelectedDate = #12:00:00 AM# Then
                SelectedDate = Date.Now()
            End If

            Using Calendar As New frmShowCalendar(SelectedDate, Label)
                Calendar.StartPosition = FormStartPosition.CenterScreen
                Calendar.BackColor = System.Drawing.Color.Gainsboro

                If Calendar.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If IsFiling Then
                        CurrentCharge.ProsecutorFileDate = Calendar.SelectedDate
                    Else
                        CurrentCharge.ProsecutorFinalDecisionDate = Calendar.SelectedDate
                    End If
                End If

            End Using
        End If
        _updateTab.Invoke()
    End Sub
End Class
