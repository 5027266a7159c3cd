' Shows one case fee's waive records in an upper grid (fgCFW) and the disbursement split of the
' selected waive in a lower grid (fgDISB), and turns grid edits into changes on the waive objects.
' Setting CaseFee rebuilds the upper grid; moving the upper grid's row sets CurrentCaseFeeWaive,
' which saves the previously selected committed waive and reloads the lower grid. Each grid row
' keeps its business object in UserData, and edit handlers map a row back through it. The
' _loadingCFW flag blocks edit and checkbox handlers while the lower grid is being reloaded.
' Commit, cancel and readiness checks are passed on to the case fee.
Imports System.ComponentModel
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class ucCaseFeeWaive

    ''' <summary>
    ''' Member values are used directly as column indexes into fgDISB, so declaration order must
    ''' match the grid's column layout.
    ''' </summary>
    Private Enum eColDISB
        DisburseDescription
        DisburseAmount
        AmountPaid
        AmountWaived
        AmountOutstanding
        Priority
        WaiveAmount_Article5
        Balance
    End Enum

    ''' <summary>
    ''' Member values are used directly as column indexes into fgCFW, so declaration order must
    ''' match the grid's column layout.
    ''' </summary>
    Private Enum eColCFW
        WaiveReason
        WaiveAmount_Article5
        WaiveDate
        WaiveBy
        UnWaiveDate
        UnWaiveBy
    End Enum

    ''' <summary>
    ''' Globals must be set before SetWaiveReasons, which reads its waive reasons, and CaseFee is
    ''' assigned last because its setter fills grids created by InitializeComponent.
    ''' </summary>
    Public Sub New(pcasefee As cCaseFee, Optional icpGlobal As cGlobal = Nothing)
        MyBase.New(pcasefee)
        Me.InitializeComponent()
        ' Globals and Database are Shared, so whichever branch runs replaces them for every
        ' instance of this control, not just this one.
        If IsNothing(icpGlobal) Then
            Globals = CourtGlobal.Globals
            Database = CourtGlobal.Database
        Else
            Globals = icpGlobal
            Database = icpGlobal.Database
        End If
        Call SetWaiveReasons()
        Me.CaseFee = pcasefee
    End Sub

#Region " Properties "

    ''' <summary>
    ''' WithEvents lets the control receive events from the case fee it displays.
    ''' </summary>
    Private WithEvents _caseFee As cCaseFee = Nothing            'Owner
    ''' <summary>
    ''' WithEvents makes the ChildChanged and PropertyChanged handlers below follow whichever waive
    ''' is current; reassigning the field moves the subscription.
    ''' </summary>
    Private WithEvents _currentCaseFeeWaive As cCaseFeeWaive = Nothing   'NOT Owner; just auto event handling

    Private Shared Globals As cGlobal = Nothing
    Private Shared Database As FENRIZADataBase = Nothing

    Private _selectPreview As Boolean = False
    Private _waiveInterest As Boolean = True
    ''' <summary>
    ''' True while CurrentCaseFeeWaive is switching, so both grids' BeforeEdit cancel edits and the
    ''' checkbox handler does not write back into the waive.
    ''' </summary>
    Private _loadingCFW As Boolean = False
    ''' <summary>
    ''' Reason text captured in fgCFW_BeforeEdit so fgCFW_AfterEdit can restore it when a new reason
    ''' is rejected.
    ''' </summary>
    Private _previousWaiveReasonCFW As String = String.Empty

    Public Property SelectPreview() As Boolean
        Get
            Return _selectPreview
        End Get
        Set(value As Boolean)
            _selectPreview = value
            ' Turning the flag on only reselects when a case fee is present; turning it off
            ' changes no selection until the next SetupDisplay.
            If _selectPreview AndAlso Not IsNothing(Me.CaseFee) Then
                Call SelectPreviewRow()
            End If
        End Set
    End Property

    Public Property CaseFee() As cCaseFee
        Get
            Return _caseFee
        End Get
        Set(Value As cCaseFee)
            ' A different reference always redraws; assigning the same non-null fee again does
            ' nothing, while Nothing over Nothing still redraws so the "no case fee" text appears.
            If Value IsNot _caseFee Then
                _caseFee = Value
                Call SetupDisplay()
            Else
                If IsNothing(_caseFee) Then
                    Call SetupDisplay()
                End If
            End If
        End Set
    End Property

    Public Property CurrentCaseFeeWaive() As cCaseFeeWaive
        Get
            Return _currentCaseFeeWaive
        End Get
        Set(value As cCaseFeeWaive)
            ' The outgoing waive is saved only when it already has a database ID; unsaved new
            ' waives stay pending until CommitChanges. This runs even when the same waive is
            ' assigned again.
            If Not IsNothing(_currentCaseFeeWaive) AndAlso _currentCaseFeeWaive.ID > 0 Then
                _currentCaseFeeWaive.Save()
            End If
            If Not (value Is _currentCaseFeeWaive) Then
                _currentCaseFeeWaive = value
                Try
                    ' Set before touching the checkbox so its CheckedChanged handler does not copy
                    ' the loaded value back into the waive.
                    _loadingCFW = True
                    If Not IsNothing(_currentCaseFeeWaive) Then
                        Me.chkWaiveInterest.Checked = _currentCaseFeeWaive.WaiveInterest
                    End If
                    Call ClearfgDISB()
                    Call LoadfgDISB(_currentCaseFeeWaive)
                    If IsNothing(_currentCaseFeeWaive) Then
                        fgDISB.AllowEditing = False
                    Else
                        ' Disbursement amounts can be edited only for a waive not yet saved (ID of
                        ' 0 or less); committed waives are read-only here.
                        fgDISB.AllowEditing = _currentCaseFeeWaive.ID <= 0
                    End If
                Catch ex As Exception
                    Call CourtGlobal.ShowError(ex, "")
                Finally
                    _loadingCFW = False
                End Try
            End If
        End Set
    End Property

#End Region

    Public Sub SetupDisplay()
        If Not IsNothing(Me.CaseFee) Then
            ' Example: a fee outstanding of 1234.5 is shown as "$1,234.50 Outstanding" with the
            ' "N" format in a US culture.
            Me.lblCaseFeeInfo.Text = String.Format("{0}  {1}  (${2} Outstanding)", CaseFee.Fee.FeeCode, CaseFee.Fee.FeeShortDescription, Format(Me.CaseFee.EffectiveAmountOutstanding, "N"))
        Else
            Me.lblCaseFeeInfo.Text = "NO CASE FEE SELECTED"
        End If

        Call ClearfgCFW()
        Call ClearfgDISB()
        Call LoadfgCFW()
        ' Clearing the row first guarantees the following assignment is a real row change, so
        ' AfterRowColChange fires and sets CurrentCaseFeeWaive even when the same index is
        ' reselected.
        fgCFW.Row = -1

        If Not SelectPreview Then
            If fgCFW.Rows.Count > fgCFW.Rows.Fixed Then
                fgCFW.Row = fgCFW.Rows.Fixed
            End If
        Else
            Call SelectPreviewRow()
        End If
    End Sub

    ''' <summary>
    ''' Selects the first waive flagged WaivePreview; when none is flagged it falls back to the
    ''' first data row, and with no data rows nothing is selected.
    ''' </summary>
    Private Sub SelectPreviewRow()
        ' Reset so a match on the already selected row still counts as a change and raises
        ' AfterRowColChange.
        fgCFW.Row = -1
        Dim caseFeeWaive As cCaseFeeWaive = Nothing

        For Each rowitem As Row In fgCFW.Rows
            caseFeeWaive = TryCast(rowitem.UserData, cCaseFeeWaive)
            If Not IsNothing(caseFeeWaive) Then
                If caseFeeWaive.WaivePreview Then
                    fgCFW.Row = rowitem.Index
                    Exit For
                End If
            End If
        Next
        caseFeeWaive = Nothing

        If fgCFW.Row = -1 AndAlso fgCFW.Rows.Count > fgCFW.Rows.Fixed Then
            fgCFW.Row = fgCFW.Rows.Fixed
        End If
    End Sub

    Public Sub CancelChanges()
        If Not IsNothing(CaseFee) Then
            ' Discards waives added but not yet committed; with no case fee there is nothing to
            ' cancel.
            CaseFee.CancelNewWaives()
        End If
    End Sub

    ''' <summary>
    ''' Returns whatever the case fee reports about its new waives; with no case fee it returns an
    ''' empty builder, which callers can read as no issues.
    ''' </summary>
    Public Function IsReadyToCommitChanges() As StringBuilder
        If Not IsNothing(CaseFee) Then
            Return CaseFee.IsReadyToCommitNewWaives()
        Else
            Return New StringBuilder
        End If
    End Function

    ''' <summary>
    ''' With donotclose the grids are rebuilt from the case fee after the commit, so saved waives
    ''' show their new state while the control stays open.
    ''' </summary>
    Public Sub CommitChanges(Optional donotclose As Boolean = False)
        If Not IsNothing(CaseFee) Then
            Call CaseFee.CommitNewWaives()
        End If
        If donotclose Then
            Call SetupDisplay()
        End If
    End Sub

    ''' <summary>
    ''' True once the grid is disposed or disposing; every grid routine checks this before touching
    ''' fgCFW.
    ''' </summary>
    Private Function BugoffCFW() As Boolean
        Return fgCFW.IsDisposed OrElse fgCFW.Disposing
    End Function

    Private Function BugoffDISB() As Boolean
        Return fgDISB.IsDisposed OrElse fgDISB.Disposing
    End Function

    ''' <summary>
    ''' Valid data rows start after the fixed header rows, so header indexes and -1 both return
    ''' False.
    ''' </summary>
    Private Function IndexInRangeCFW(index As Integer) As Boolean
        Return (index >= fgCFW.Rows.Fixed AndAlso index < fgCFW.Rows.Count)
    End Function

    Private Function IndexInRangeDISB(index As Integer) As Boolean
        Return (index >= fgDISB.Rows.Fixed AndAlso index < fgDISB.Rows.Count)
    End Function

    ''' <summary>
    ''' Detaches the waive objects from rows before truncating to the header rows, leaving an empty
    ''' grid with headers intact.
    ''' </summary>
    Private Sub ClearfgCFW()
        If Not BugoffCFW() Then
            For Each rowitem As Row In fgCFW.Rows
                rowitem.UserData = Nothing
            Next

            System.Threading.Thread.Sleep(100)
            fgCFW.Rows.Count = fgCFW.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Same as ClearfgCFW for the disbursement grid: drop row objects, then keep only header rows.
    ''' </summary>
    Private Sub ClearfgDISB()
        If Not BugoffDISB() Then
            For Each rowitem As Row In fgDISB.Rows
                rowitem.UserData = Nothing
            Next
            fgDISB.Rows.Count = fgDISB.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Adds one row per waive in the case fee's collection order and fills it straight away; with
    ''' no case fee the grid stays empty.
    ''' </summary>
    Private Sub LoadfgCFW()
        If Not BugoffCFW() Then
            Dim row As Row = Nothing
            If Not IsNothing(CaseFee) Then
                For Each caseFeeWaive As cCaseFeeWaive In CaseFee.CaseFeeWaives
                    row = fgCFW.Rows.Add
                    row.UserData = caseFeeWaive
                    RefreshRowCFW(row.Index)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the row holding this exact object by reference and refreshes it; an object not in the
    ''' grid changes nothing.
    ''' </summary>
    Private Sub RefreshRowCFW(caseFeeWaive As cCaseFeeWaive)
        For Each Row As Row In fgCFW.Rows
            If Row.UserData Is caseFeeWaive Then
                RefreshRowCFW(Row.Index)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds every display cell of one waive row from its object; out-of-range indexes and
    ''' disposed grids are ignored.
    ''' </summary>
    Private Sub RefreshRowCFW(index As Integer)
        If Not BugoffCFW() AndAlso IndexInRangeCFW(index) Then
            Dim row As Row = fgCFW.Rows(index)
            Dim caseFeeWaive As cCaseFeeWaive = TryCast(fgCFW.Rows(index).UserData, cCaseFeeWaive)
            ' A reason ID of 0 or one missing from the global list shows as blank rather than
            ' failing.
            If caseFeeWaive.WaiveReasonID > 0 AndAlso Not IsNothing(Globals.WaiveReasons(caseFeeWaive.WaiveReasonID)) Then
                row(eColCFW.WaiveReason) = Globals.WaiveReasons(caseFeeWaive.WaiveReasonID).Description
            Else
                row(eColCFW.WaiveReason) = String.Empty
            End If

            row(eColCFW.WaiveAmount_Article5) = caseFeeWaive.WaiveAmount_Article5
            ' The default Date value counts as unset and is shown as an empty cell.
            If caseFeeWaive.WaiveDate = #12:00:00 AM# Then
                row(eColCFW.WaiveDate) = Nothing
            Else
                row(eColCFW.WaiveDate) = caseFeeWaive.WaiveDate
            End If

            ' Each set party ID loads a cParty from the database just to show its login, so a row
            ' can cost up to two loads; the party is disposed right after.
            If caseFeeWaive.WaiveByPartyID > 0 Then
                Dim waiveBy As New cParty(Database, Globals)
                waiveBy.Load(caseFeeWaive.WaiveByPartyID)
                row(eColCFW.WaiveBy) = waiveBy.UserLogin
                waiveBy.Dispose()
            Else
                row(eColCFW.WaiveBy) = String.Empty
            End If

            If caseFeeWaive.UnWaiveDate = #12:00:00 AM# Then
                row(eColCFW.UnWaiveDate) = Nothing
            Else
                row(eColCFW.UnWaiveDate) = caseFeeWaive.UnWaiveDate
            End If

            If caseFeeWaive.UnWaiveByPartyID > 0 Then
                Dim unWaiveBy As New cParty(Database, Globals)
                unWaiveBy.Load(caseFeeWaive.UnWaiveByPartyID)
                row(eColCFW.UnWaiveBy) = unWaiveBy.UserLogin
                unWaiveBy.Dispose()
            Else
                row(eColCFW.UnWaiveBy) = String.Empty
            End If
            caseFeeWaive = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Adds one row per disbursement line of the waive, skipping lines whose disbursement is not
    ''' among the case fee's own; Nothing leaves the grid empty.
    ''' </summary>
    Private Sub LoadfgDISB(casefeewaive As cCaseFeeWaive)
        If Not BugoffDISB() AndAlso Not IsNothing(casefeewaive) Then
            Dim row As Row = Nothing
            For Each caseFeeWaiveDisb As cCaseFeeWaiveDisbursement In casefeewaive.CaseFeeWaiveDisbursements
                With caseFeeWaiveDisb
                    If Not IsNothing(CaseFee.CaseFeeDisbursements.GetByCaseFeeDisbursementID(.CaseFeeDisbursementID)) Then
                        row = fgDISB.Rows.Add
                        row.UserData = caseFeeWaiveDisb
                        RefreshRowDISB(row.Index)
                    End If
                End With
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills one disbursement row by combining the case fee's disbursement figures with the waive
    ''' line's own Article5 amount.
    ''' </summary>
    Private Sub RefreshRowDISB(index As Integer)
        If Not BugoffDISB() AndAlso IndexInRangeDISB(index) AndAlso Not IsNothing(CaseFee) Then
            Dim row As Row = fgDISB.Rows(index), thisCaseFeeDisbursement As cCaseFeeDisbursement = Nothing
            Dim thisCaseFeeWaiveDisb As cCaseFeeWaiveDisbursement = TryCast(row.UserData, cCaseFeeWaiveDisbursement)
            If Not IsNothing(thisCaseFeeWaiveDisb) Then
                thisCaseFeeDisbursement = CaseFee.CaseFeeDisbursements.GetByCaseFeeDisbursementID(thisCaseFeeWaiveDisb.CaseFeeDisbursementID)
                row(eColDISB.DisburseDescription) = thisCaseFeeDisbursement.GLDescription
                row(eColDISB.DisburseAmount) = thisCaseFeeDisbursement.DisburseAmount
                row(eColDISB.AmountPaid) = thisCaseFeeDisbursement.AmountPaid
                row(eColDISB.AmountWaived) = thisCaseFeeDisbursement.WaivedAmount
                row(eColDISB.AmountWaived) = thisCaseFeeDisbursement.WaiveAmount_Article5
                row(eColDISB.AmountOutstanding) = thisCaseFeeDisbursement.AmountOutstanding
                row(eColDISB.Priority) = thisCaseFeeDisbursement.DisbursementPriority
                row(eColDISB.WaiveAmount_Article5) = thisCaseFeeWaiveDisb.AmountWaived_Article5
                ' Only an unsaved waive line's AmountWaived is taken off. Example: outstanding
                ' 50.00 with an unsaved line waiving 20.00 shows a balance of 30.00; once the line
                ' has an ID the balance shows the full 50.00.
                row(eColDISB.Balance) = thisCaseFeeDisbursement.AmountOutstanding - CDecFromObj(IIf(thisCaseFeeWaiveDisb.CaseFeeWaiveDisbursementID > 0, 0, thisCaseFeeWaiveDisb.AmountWaived))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the row holding this exact line by reference; lines not shown are ignored.
    ''' </summary>
    Private Sub RefreshRowDISB(caseFeeWaiveDisb As cCaseFeeWaiveDisbursement)
        If Not BugoffDISB() Then
            For Each row As Row In fgDISB.Rows
                If row.UserData Is caseFeeWaiveDisb Then
                    RefreshRowDISB(row.Index)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles edits to the Article5 amount of one disbursement line, the only column BeforeEdit
    ''' lets through.
    ''' </summary>
    Private Sub fgDISB_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgDISB.AfterEdit
        If Not _loadingCFW AndAlso Not BugoffDISB() AndAlso Me.IndexInRangeDISB(e.Row) Then
            Dim caseFeeWaiveDisb As cCaseFeeWaiveDisbursement = TryCast(fgDISB.Rows(e.Row).UserData, cCaseFeeWaiveDisbursement)
            If Not IsNothing(caseFeeWaiveDisb) Then
                Select Case e.Col
                    Case eColDISB.WaiveAmount_Article5
                        Dim newAmount As Decimal = 0D
                        ' Text that does not parse leaves the waive line's value unchanged.
                        If Not Decimal.TryParse(StringFromObject(fgDISB.Rows(e.Row).Item(e.Col)), newAmount) Then
                            MessageBox.Show("Please enter a valid decimal amount.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                        ' Example: "-12.345" becomes 12.345, then 12.35 with away-from-zero
                        ' rounding; if the disbursement has only 10.00 outstanding the amount is
                        ' cut to 10.00.
                        newAmount = Math.Abs(newAmount)
                        newAmount = Math.Round(newAmount, 2, MidpointRounding.AwayFromZero)
                        If newAmount > Me.CaseFee.CaseFeeDisbursements(caseFeeWaiveDisb.CaseFeeDisbursementID).AmountOutstanding Then
                            newAmount = Me.CaseFee.CaseFeeDisbursements(caseFeeWaiveDisb.CaseFeeDisbursementID).AmountOutstanding
                        End If
                        caseFeeWaiveDisb.AmountWaived_Article5 = newAmount
                        ' The change event is raised by hand with the line as sender after the
                        ' direct assignment, so code watching the line hears about the new amount.
                        caseFeeWaiveDisb.RaiseThePropertyChangedEvent(caseFeeWaiveDisb, New PropertyChangedEventArgs("AmountWaived_Article5"))

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits are cancelled during a waive switch; otherwise only the Article5 amount column is
    ''' editable.
    ''' </summary>
    Private Sub fgDISB_BeforeEdit(sender As Object, e As RowColEventArgs) Handles fgDISB.BeforeEdit
        If _loadingCFW Then
            e.Cancel = True
        Else
            If Not BugoffDISB() Then
                Select Case e.Col
                    Case eColDISB.WaiveAmount_Article5

                    Case Else
                        e.Cancel = True
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dates and reason are editable; the amount only when no waive is current or the current one
    ''' is unsaved; every other column is locked.
    ''' </summary>
    Private Sub fgCFW_BeforeEdit(sender As Object, e As RowColEventArgs) Handles fgCFW.BeforeEdit
        If _loadingCFW Then
            e.Cancel = True
        Else
            If Not BugoffCFW() Then
                If IndexInRangeCFW(e.Row) Then
                    Select Case e.Col
                        Case eColCFW.WaiveDate, eColCFW.UnWaiveDate

                        Case eColCFW.WaiveReason
                            ' The current reason text is stored so a rejected change can be rolled
                            ' back after the edit.
                            _previousWaiveReasonCFW = String.Empty
                            If Not String.IsNullOrWhiteSpace(fgCFW.Rows(e.Row).Item(e.Col).ToString()) Then
                                _previousWaiveReasonCFW = fgCFW.Rows(e.Row).Item(e.Col).ToString()
                            End If
                        Case eColCFW.WaiveAmount_Article5
                            If Not IsNothing(Me.CurrentCaseFeeWaive) AndAlso Me.CurrentCaseFeeWaive.ID > 0 Then
                                e.Cancel = True
                            End If
                        Case Else
                            e.Cancel = True
                    End Select
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies an edited upper-grid cell into the current waive, which AfterRowColChange set from
    ''' the selected row.
    ''' </summary>
    Private Sub fgCFW_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgCFW.AfterEdit
        If Not _loadingCFW AndAlso Not BugoffCFW() AndAlso IndexInRangeCFW(e.Row) AndAlso Not IsNothing(Me.CurrentCaseFeeWaive) Then
            Select Case e.Col
                Case eColCFW.WaiveDate
                    Me.CurrentCaseFeeWaive.WaiveDate = CDateFromObj(fgCFW.Rows(e.Row).Item(e.Col))
                Case eColCFW.UnWaiveDate
                    Me.CurrentCaseFeeWaive.UnWaiveDate = CDateFromObj(fgCFW.Rows(e.Row).Item(e.Col))
                Case eColCFW.WaiveReason
                    Dim prevWaiveFeeType As Boolean = False, checkPrevWaiveFeeType As Boolean = False
                    Dim currentWaiveReason As cCaseFeeWaive = TryCast(Me.fgCFW.Rows(e.Row).UserData, cCaseFeeWaive)
                    ' Once a waive has an unwaive date its reason is fixed: the old text is put
                    ' back and the row redrawn.
                    If Not currentWaiveReason.UnWaiveDate = #12:00:00 AM# Then
                        fgCFW.Rows(e.Row).Item(e.Col) = _previousWaiveReasonCFW
                        Call RefreshRowCFW(e.Row)
                        Exit Sub
                    End If

                    ' The previous reason's WaiveFee flag is compared only when the cell had a
                    ' reason before and the row's waive ID is above -1.
                    If Not String.IsNullOrWhiteSpace(_previousWaiveReasonCFW) AndAlso TryCast(Me.fgCFW.Rows(e.Row).UserData, cCaseFeeWaive).CaseFeeWaiveID > -1 Then
                        prevWaiveFeeType = Globals.WaiveReasons.GetByDescription(StringFromObject(_previousWaiveReasonCFW)).WaiveFee
                        checkPrevWaiveFeeType = True
                    End If

                    If Not IsNothing(Globals.WaiveReasons.GetByDescription(StringFromObject(fgCFW.Rows(e.Row).Item(e.Col)))) Then
                        ' A new reason is refused when its WaiveFee flag differs from the previous
                        ' reason's; picking the same reason or one with a matching flag is
                        ' accepted.
                        If checkPrevWaiveFeeType AndAlso Globals.WaiveReasons.GetByDescription(StringFromObject(fgCFW.Rows(e.Row).Item(e.Col))).Description <> _previousWaiveReasonCFW AndAlso Globals.WaiveReasons.GetByDescription(StringFromObject(fgCFW.Rows(e.Row).Item(e.Col))).WaiveFee <> prevWaiveFeeType Then
                            MessageBox.Show("Unable to change waive reason due to non-matching waive fee type. Unwaive or delete current waive reason and enter a new line with correct waive reason.", "Waive Reason Not Accepted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            fgCFW.Rows(e.Row).Item(e.Col) = _previousWaiveReasonCFW
                            Call RefreshRowCFW(e.Row)
                        Else
                            Me.CurrentCaseFeeWaive.WaiveReasonID = Globals.WaiveReasons.GetByDescription(StringFromObject(fgCFW.Rows(e.Row).Item(e.Col))).WaiveReasonID
                        End If
                    Else
                        ' Text that matches no known reason clears the waive's reason ID to 0.
                        Me.CurrentCaseFeeWaive.WaiveReasonID = 0
                    End If
                Case eColCFW.WaiveAmount_Article5
                    Dim waiveamt As Decimal = 0D
                    ' The typed amount is validated and capped first, and the capped value is
                    ' written back so the cell shows what is actually used.
                    waiveamt = Me.EditWaiveAmount(StringFromObject(fgCFW.Rows(e.Row).Item(e.Col)))
                    fgCFW.Rows(e.Row).Item(e.Col) = waiveamt

                    'PRO RATA (Only in payment method 1)

                    If Globals.Settings.PaymentMethod = 1 Then
                        Dim CaseFees As New List(Of cCaseFee)
                        CaseFees.Add(Me.CaseFee)
                        Using master As New cMasterFinancial(Globals)

                            ' The capped amount is run through a pro rata allocation over this one
                            ' case fee, honouring the waive's interest setting, and the resulting
                            ' fee thumbnail for this case fee then splits the waive across
                            ' disbursements.
                            Using monies As New ProRataCollection(master, CaseFees, Globals, waiveamt, Me.CurrentCaseFeeWaive.WaiveInterest)

                                monies.ApplyPayments(Globals, False)

                                For Each fee As cFeeThumbnail In (From x In master Where x.CaseID = CaseFee.CaseID).FirstOrDefault.Fees

                                    If fee.CaseFeeID = Me.CaseFee.CaseFeeID Then
                                        Me.CurrentCaseFeeWaive.SetWaiveAmounts_Article5(Me.CaseFee.CaseFeeDisbursements, fee)
                                    End If

                                Next fee
                                ' Leaving the Select here skips the flat split below, so in
                                ' payment method 1 only the pro rata split is applied.
                                Exit Select
                            End Using
                        End Using
                    End If
                    ' Outside payment method 1 the amount is split across the case fee's
                    ' disbursements directly.
                    Me.CurrentCaseFeeWaive.SetWaiveAmounts_Article5(Me.CaseFee.CaseFeeDisbursements, waiveamt)

            End Select
            ' The amount splits the waive into new disbursement lines, so the lower grid is loaded again.
            If e.Col = eColCFW.WaiveAmount_Article5 Then
                Call ClearfgDISB()
                Call LoadfgDISB(Me.CurrentCaseFeeWaive)
            End If
            MyBase.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Parses, makes positive, rounds to cents and caps the amount; unparsable text shows a message
    ''' and returns 0. Example: with 100.00 outstanding and interest of 30.00 accrued and 10.00
    ''' paid, a waive without interest caps "-123.456" at 100 - 20 = 80.00, while a waive with
    ''' interest caps it at 100.00.
    ''' </summary>
    Private Function EditWaiveAmount(ByVal proposedwaiveamount As String) As Decimal
        Dim keep As Decimal = 0D
        Dim wavam As Decimal = 0D
        If Not Decimal.TryParse(proposedwaiveamount, wavam) Then
            MessageBox.Show("Please enter a valid decimal amount.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return keep
        End If
        wavam = Math.Abs(wavam)
        wavam = Math.Round(wavam, 2, MidpointRounding.AwayFromZero)
        If Not Me.CurrentCaseFeeWaive.WaiveInterest Then
            If wavam > Me.CaseFee.EffectiveAmountOutstanding - (Me.CaseFee.InterestAccrued - Me.CaseFee.InterestPaid) Then
                wavam = Me.CaseFee.EffectiveAmountOutstanding - (Me.CaseFee.InterestAccrued - Me.CaseFee.InterestPaid)
            End If
        Else
            If wavam > Me.CaseFee.EffectiveAmountOutstanding Then
                wavam = Me.CaseFee.EffectiveAmountOutstanding
            End If
        End If
        keep = wavam
        Return keep
    End Function

    ''' <summary>
    ''' Toggling interest resets the proposed amount to the full outstanding capped by the new
    ''' setting; only the grid cell is updated here, not the waive's split.
    ''' </summary>
    Private Sub chkWaiveInterest_CheckedChanged(sender As Object, e As EventArgs) Handles chkWaiveInterest.CheckedChanged
        If Not _loadingCFW Then
            If Not IsNothing(Me.CurrentCaseFeeWaive) Then
                Me.CurrentCaseFeeWaive.WaiveInterest = Me.chkWaiveInterest.Checked
                Dim value As Decimal = 0D
                value = EditWaiveAmount(CaseFee.EffectiveAmountOutstanding.ToString)
                fgCFW.Rows(fgCFW.Row)(eColCFW.WaiveAmount_Article5) = value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moving the upper grid's row sets the current waive, which saves the previous committed one
    ''' and reloads the lower grid; a header or no row clears it.
    ''' </summary>
    Private Sub fgCFW_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fgCFW.AfterRowColChange
        If Not _loadingCFW AndAlso Not BugoffCFW() Then
            If Not IndexInRangeCFW(e.NewRange.r1) Then
                Me.CurrentCaseFeeWaive = Nothing
            Else

                Me.CurrentCaseFeeWaive = TryCast(fgCFW.Rows(e.NewRange.r1).UserData, cCaseFeeWaive)

                ' Reset then select the first disbursement row so the lower grid's selection is
                ' always a real change.
                fgDISB.Row = -1
                If fgDISB.Rows.Count > fgDISB.Rows.Fixed Then
                    fgDISB.Row = fgDISB.Rows.Fixed
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Buttons are dispatched by item name; all actions require a case fee, and unknown names do
    ''' nothing.
    ''' </summary>
    Private Sub utmMain_ToolClick(sender As Object, e As ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        If Not (CaseFee Is Nothing) Then
            Select Case e.ClickedItem.Name
                Case "btnAdd"
                    Call AddWaiveRecord()
                Case "btnDelete"
                    Call DeleteWaiveRecord()
                Case "btnUndo"
                    Call UndoWaiveRecord()
            End Select

        Else
            MessageBox.Show("No case fee has been selected!", "Case Fee Waives", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' A waive with an ID of 0 or less has not been committed yet.
    ''' </summary>
    Private Function ExistsUncomittedWaive() As Boolean
        For Each caseFeeWaive As cCaseFeeWaive In Me.CaseFee.CaseFeeWaives
            If caseFeeWaive.CaseFeeWaiveID <= 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub AddWaiveRecord()
        ' Only one uncommitted waive is allowed at a time, so all new waives for a fee go through
        ' a single pending record.
        If ExistsUncomittedWaive() Then
            MessageBox.Show("Please complete the existing uncomitted waive before starting another!", "Unable To Add Another Waive", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim row As Row = fgCFW.Rows.Add
        ' The current interest checkbox value is handed to the new waive so it starts with the
        ' same interest setting.
        Dim waive As cCaseFeeWaive = Me.CaseFee.AddWaiveRecord(True, Me.chkWaiveInterest.Checked)
        row.UserData = waive
        Call RefreshRowCFW(row.Index)

        row = Nothing

        ' Reset then select the new last row so AfterRowColChange makes it the current waive.
        fgCFW.Row = -1
        fgCFW.Row = fgCFW.Rows.Count - 1
    End Sub

    Private Sub DeleteWaiveRecord()
        If Me.WaiveSelected(True) Then
            If MessageBox.Show("Are you sure you wish to delete this waive record?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Removal only happens on Yes, but the grids are rebuilt either way.
                CaseFee.UndoWaiveRecord(Me.CurrentCaseFeeWaive, True)
            End If
            fgCFW.Row = 1
            Call SetupDisplay()
        End If
    End Sub

    Private Sub UndoWaiveRecord()
        If Me.WaiveSelected(True) Then
            ' Same case fee call as delete but with False as the second argument, and with no
            ' confirmation or redraw here.
            CaseFee.UndoWaiveRecord(Me.CurrentCaseFeeWaive, False)
        End If
    End Sub

    ''' <summary>
    ''' Reports whether a waive is current, optionally telling the user to pick one.
    ''' </summary>
    Private Function WaiveSelected(Optional showmessage As Boolean = True) As Boolean
        If IsNothing(Me.CurrentCaseFeeWaive) Then
            If showmessage Then
                MessageBox.Show("Please select a waive record.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub ucCaseFeeWaive_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Builds the reason drop-down from active reasons only, joined by "|"; for example active
    ''' reasons "A" and "B" give "A|B". Inactive reasons can still display in existing rows through
    ''' RefreshRowCFW.
    ''' </summary>
    Private Sub SetWaiveReasons()
        Dim sb As New StringBuilder
        For Each mywaivereason As cWaiveReason In Globals.WaiveReasons
            If mywaivereason.Active Then
                sb.AppendFormat("{0}{1}", IIf(sb.Length > 0, "|", ""), mywaivereason.Description)
            End If
        Next
        fgCFW.Cols(eColCFW.WaiveReason).ComboList = sb.ToString()
    End Sub

    ''' <summary>
    ''' When a disbursement line of the current waive changes, only its matching lower-grid row is
    ''' redrawn.
    ''' </summary>
    Private Sub _currentCaseFeeWaive_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _currentCaseFeeWaive.ChildChanged
        If TypeOf e.Item Is cCaseFeeWaiveDisbursement Then
            Dim caseFeeWaiveDisb As cCaseFeeWaiveDisbursement = CType(e.Item, cCaseFeeWaiveDisbursement)
            If Not IsNothing(caseFeeWaiveDisb) Then
                Call RefreshRowDISB(caseFeeWaiveDisb)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For any of the listed properties only the amount cell of the selected row is rewritten from
    ''' the waive; the date and party cells are not redrawn here.
    ''' </summary>
    Private Sub _currentCaseFeeWaive_PropertyChanged(sender As Object, e As PropertyChangedEventArgs) Handles _currentCaseFeeWaive.PropertyChanged
        Select Case e.PropertyName
            Case "WaiveAmount_Article5", "WaiveDate", "WaiveByPartyID", "UnWaiveDate", "UnWaiveByPartyID"
                If Not BugoffCFW() AndAlso IndexInRangeCFW(fgCFW.Row) Then
                    fgCFW.Rows(fgCFW.Row)(eColCFW.WaiveAmount_Article5) = Me.CurrentCaseFeeWaive.WaiveAmount_Article5
                End If
        End Select
    End Sub

End Class
