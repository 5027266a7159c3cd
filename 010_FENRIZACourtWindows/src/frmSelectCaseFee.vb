' Implements a modal picker that lists a set of case fees in a grid, lets the user tick fees, edit
' payee parties and some total fees, and add single fees or whole fee groups to a case. Assigning
' CaseFees or Adding rebuilds the grid through SetupDisplay, LoadFG and LoadCaseFeeRow, and each
' row keeps its cCaseFee in UserData for the edit and button handlers. PaymentPlanID sets which
' rows show (fees to add to that plan or fees already on it), but it only takes effect on the next
' rebuild. On OK, ticked IDs are gathered into SelectedCaseFeeIDs, checked when adding, and edited
' totals are saved before the dialog closes.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmSelectCaseFee
    Inherits DradaNo.FENRIZAForm
#Region "Members"
    ''' <summary>
    ''' Source collection for the grid; replaced by UpdateCaseFees after fees are added so new fees
    ''' appear.
    ''' </summary>
    Private _casefees As cCaseFees = Nothing
    ''' <summary>
    ''' Kept across OK clicks and only changed for visible rows, so a tick on a row that is later
    ''' hidden stays in the list.
    ''' </summary>
    Private _selectedCaseFeeIDs As New List(Of Integer)
    ''' <summary>
    ''' Raised while the select-all box rewrites every row's tick, so fg_BeforeEdit refuses edits
    ''' during that update.
    ''' </summary>
    Private _chkChanged As Boolean = False
    Private _paymentplanID As Integer = 0
    ''' <summary>
    ''' True when the form lists fees to add to the plan, False when it lists fees already on it;
    ''' the radio button drives it.
    ''' </summary>
    Private _adding As Boolean = True

    ''' <summary>
    ''' IDs of fees created in this form by AddFee or AddFeeGroup, created on first use; Nothing
    ''' means none were added. Only these rows may have their total fee edited.
    ''' </summary>
    Private _listAddedCaseFeeIDs As List(Of Integer) = Nothing

    Private _ShowCaseNumberField As Boolean
    Private _ShowAddRemoveChecks As Boolean
#End Region

#Region "Enumerations"
    ''' <summary>
    ''' Members serve directly as grid column indices, so their order must match the grid's column
    ''' layout.
    ''' </summary>
    Private Enum eCol
        [Select]
        CaseNumber
        Description
        TotalFee
        AmountOustanding
        DisplayPayeeParty
        CheckPayeeParty
        ''' <summary>
        ''' Hidden key column that lets selection and save passes find each row's fee without
        ''' reading UserData.
        ''' </summary>
        CaseFeeID
        ''' <summary>
        ''' Per-row flag for whether the total fee cell may be edited; set in LoadCaseFeeRow and
        ''' read by fg_BeforeEdit and SaveUpdatedTotalFeeAmounts.
        ''' </summary>
        HasPercentDisbursementsEditable
    End Enum
#End Region

#Region "New"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The payee cells need this style, so it must be registered before any grid load.
        CreateStyles()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByVal pcaseFees As cCaseFees)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        CreateStyles()
        ' Add any initialization after the InitializeComponent() call.
        CaseFees = pcaseFees

    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Read by LoadFG to show the case number column and by LoadCaseFeeRow to fill it.
    ''' </summary>
    Public Property ShowCaseNumberField() As Boolean
        Get
            Return _ShowCaseNumberField
        End Get
        Set(ByVal Value As Boolean)
            _ShowCaseNumberField = Value
        End Set
    End Property

    ''' <summary>
    ''' SetupDisplay reads this to show or hide the add/remove panel.
    ''' </summary>
    Public Property ShowAddRemoveChecks() As Boolean
        Get
            Return _ShowAddRemoveChecks
        End Get
        Set(ByVal Value As Boolean)
            _ShowAddRemoveChecks = Value
        End Set
    End Property

    Public Property PaymentPlanID() As Integer
        Get
            Return _paymentplanID
        End Get
        Set(ByVal value As Integer)
            _paymentplanID = value
            ' Setting the plan also turns on the case number column and the add/remove panel;
            ' neither the grid nor the panel changes until CaseFees or Adding is set again.
            ShowCaseNumberField = _paymentplanID > 0
            ShowAddRemoveChecks = _paymentplanID > 0
        End Set
    End Property

    Public Property Adding() As Boolean
        Get
            Return _adding
        End Get
        Set(ByVal value As Boolean)
            _adding = value
            ' Switching mode reloads every row, because row visibility depends on the mode.
            SetupDisplay()
        End Set
    End Property

    Public Property CaseFees() As cCaseFees
        Get
            Return _casefees
        End Get
        Set(ByVal pcaseFees As cCaseFees)
            _casefees = pcaseFees
            ' Each assignment rebuilds the grid, clearing all ticks and any unsaved total edits.
            SetupDisplay()
        End Set
    End Property

    Public ReadOnly Property SelectedCaseFeeIDs() As List(Of Integer)
        Get
            ' Returns the live list rather than a copy; the Disposed handler clears it, so callers
            ' must read it before disposing the form.
            Return _selectedCaseFeeIDs
        End Get
    End Property

#End Region

#Region "Methods"
    Private Sub CreateStyles()
        ' Derives from the Normal style and only changes the back colour, so greyed payee cells
        ' keep the normal font and alignment.
        fg.Styles.Add("DoNotSelectPayee", "Normal").BackColor = Color.Silver
    End Sub

    ''' <summary>
    ''' Applies the ticks of visible data rows to _selectedCaseFeeIDs, adding ticked IDs and
    ''' removing unticked ones without duplicates. Hidden rows are skipped, so select-all ticks on
    ''' hidden rows never reach the list.
    ''' </summary>
    Private Sub GetAllSelectedFees()
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            Dim fgrow As Row
            Dim fgrowIndex As Integer
            Dim lCaseFeeID As Integer = 0

            For Each fgrow In fg.Rows
                fgrowIndex = fgrow.Index
                ' Rows below Rows.Fixed are header rows with no fee data.
                If fgrowIndex >= fg.Rows.Fixed Then
                    If fgrow.Visible Then
                        lCaseFeeID = CIntFromObj(fgrow(eCol.CaseFeeID))
                        If CBoolFromObj(fgrow(eCol.Select)) Then
                            If Not _selectedCaseFeeIDs.Contains(lCaseFeeID) Then
                                _selectedCaseFeeIDs.Add(lCaseFeeID)
                            End If
                        Else
                            If _selectedCaseFeeIDs.Contains(lCaseFeeID) Then
                                _selectedCaseFeeIDs.Remove(lCaseFeeID)
                            End If
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes edited total fees back for rows whose total was editable. Each fee is reloaded
    ''' through its own case, not taken from the row's UserData, and saved only when the grid value
    ''' differs from the stored one.
    ''' </summary>
    Private Sub SaveUpdatedTotalFeeAmounts()
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            Dim fgrow As Row
            Dim fgrowIndex As Integer
            Dim lCaseFeeID As Integer = 0
            Dim lCaseFee As cCaseFee = Nothing
            Dim lNewTotalFee As Decimal = 0

            For Each fgrow In fg.Rows
                fgrowIndex = fgrow.Index
                If fgrowIndex >= fg.Rows.Fixed Then
                    If fgrow.Visible Then
                        lCaseFeeID = CIntFromObj(fgrow(eCol.CaseFeeID))
                        ' Only fees added in this form that have percent disbursements can carry
                        ' an edited total; other rows are never saved here.
                        If CBoolFromObj(fgrow(eCol.HasPercentDisbursementsEditable)) Then
                            Dim lCase As cCase = Nothing
                            Try
                                lCase = Globals.OpenGlobalCase(cCaseFee.GetCaseIDFromCaseFeeID(lCaseFeeID))
                                If lCase IsNot Nothing Then
                                    lCaseFee = lCase.CaseFees.GetByCaseFeeID(lCaseFeeID)
                                    If lCaseFee IsNot Nothing Then
                                        ' The cell holds the N2-formatted text set in
                                        ' LoadCaseFeeRow (1234.5 is shown as "1,234.50"), so it is
                                        ' converted back to Decimal before comparing.
                                        lNewTotalFee = CDecFromObj(fgrow(eCol.TotalFee))
                                        If lCaseFee.TotalFee <> lNewTotalFee Then
                                            lCaseFee.TotalFee = lNewTotalFee
                                            lCaseFee.Save()
                                        End If
                                    End If
                                End If
                            Finally
                                ' Runs even when the lookup or save throws, so each opened case is
                                ' always closed.
                                Globals.CloseGlobalCase(lCase, False)
                            End Try
                        End If
                    End If

                End If
            Next
        End If
    End Sub

    Private Sub SetupDisplay()
        ' The setters that call this can run while the form is being torn down, so a disposed grid
        ' is skipped.
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            LoadFG()
            pnlAddRemove.Visible = ShowAddRemoveChecks
        End If
    End Sub

    ''' <summary>
    ''' Empties the data rows, resets column visibility and payee editing from the current flags and
    ''' settings, then adds one row per fee in CaseFees.
    ''' </summary>
    Private Sub LoadFG()
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            Dim fgrow As Row = Nothing
            Dim fee As cCaseFee = Nothing

            ClearFG()
            fg.Cols(eCol.CaseNumber).Visible = ShowCaseNumberField
            ' A ComboList of "..." gives these cells an ellipsis button, which raises
            ' fg_CellButtonClick.
            fg.Cols(eCol.DisplayPayeeParty).ComboList = "..."
            fg.Cols(eCol.DisplayPayeeParty).AllowEditing = True
            fg.Cols(eCol.CheckPayeeParty).ComboList = "..."
            fg.Cols(eCol.CheckPayeeParty).AllowEditing = True
            fg.CellButtonImage = My.Resources.Menu_Edit_16
            ' Both payee columns only appear when the payee-check setting is on.
            fg.Cols(eCol.DisplayPayeeParty).Visible = Globals.Settings.GeneratePaymentPlanPayeeChecks
            fg.Cols(eCol.CheckPayeeParty).Visible = Globals.Settings.GeneratePaymentPlanPayeeChecks

            If CaseFees IsNot Nothing Then
                'add existing rows
                For Each fee In CaseFees
                    fgrow = fg.Rows.Add
                    ' Later handlers recover the fee from the row, so every data row must carry
                    ' its cCaseFee here.
                    fgrow.UserData = fee
                    LoadCaseFeeRow(fgrow.Index)
                Next
                fgrow = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills one row from the cCaseFee in its UserData and, when a payment plan is set, decides
    ''' whether the row is shown. Ignores out-of-range indexes and rows without a fee. It also
    ''' resets the row's tick to unticked, including when RefreshCaseFeeRow reloads it.
    ''' </summary>
    Private Sub LoadCaseFeeRow(ByVal rowIndex As Integer)
        If rowIndex >= 0 AndAlso rowIndex <= fg.Rows.Count - 1 Then
            Dim fgrow As Row = fg.Rows(rowIndex)
            If fgrow IsNot Nothing Then
                Dim lCaseFee As cCaseFee = TryCast(fg.Rows(rowIndex).UserData, cCaseFee)
                If lCaseFee IsNot Nothing Then
                    fgrow(eCol.Select) = False
                    If ShowCaseNumberField Then
                        fgrow(eCol.CaseNumber) = cCase.CaseNumberFromCaseID(lCaseFee.CaseID)
                    End If
                    fgrow(eCol.Description) = lCaseFee.SummaryText
                    fgrow(eCol.TotalFee) = lCaseFee.TotalFee.ToString("N2")
                    fgrow(eCol.AmountOustanding) = lCaseFee.AmountOutstanding
                    If Not lCaseFee.RequiresCheckPayeeSelected Then
                        ' Fees that need no check payee get greyed payee cells; fg_BeforeEdit
                        ' blocks editing the display payee for these rows.
                        fg.SetCellStyle(fgrow.Index, eCol.CheckPayeeParty, "DoNotSelectPayee")
                        fg.SetCellStyle(fgrow.Index, eCol.DisplayPayeeParty, "DoNotSelectPayee")
                    End If
                    fgrow(eCol.DisplayPayeeParty) = lCaseFee.DisplayPayeePartyDisplayName
                    fgrow(eCol.CheckPayeeParty) = lCaseFee.CheckPayeePartyDisplayName
                    fgrow(eCol.CaseFeeID) = lCaseFee.CaseFeeID

                    ' Rows become total-editable only if the fee has percent disbursements and its
                    ' ID was recorded as added in this form. AddFee and AddFeeGroup fill the list
                    ' before rebuilding, so the new rows get the flag.
                    fgrow(eCol.HasPercentDisbursementsEditable) = (lCaseFee.HasPercentDisbursements AndAlso (_listAddedCaseFeeIDs IsNot Nothing) AndAlso _listAddedCaseFeeIDs.Contains(lCaseFee.CaseFeeID))

                    ' With no payment plan set, visibility is left as added, so every fee shows.
                    If PaymentPlanID > 0 Then
                        If Globals.Settings.AllowSplitPaymentPlans AndAlso lCaseFee.HasPaymentPlanCaseFees Then
                            Dim blnIsPaymentPlanCaseFee As Boolean = False
                            Dim blnExcludeCaseFee As Boolean
                            ' Checks whether this fee is linked to the current plan through that
                            ' plan's own payment plan case fee list.
                            If lCaseFee.ParentCase IsNot Nothing AndAlso lCaseFee.ParentCase.PaymentPlans IsNot Nothing Then
                                Dim pp = lCaseFee.ParentCase.PaymentPlans.GetByPaymentPlanID(PaymentPlanID)
                                If pp IsNot Nothing AndAlso pp.PaymentPlanCaseFees IsNot Nothing Then
                                    blnIsPaymentPlanCaseFee = (pp.PaymentPlanCaseFees.FirstOrDefault(Function(x) x.CaseFeeID = lCaseFee.CaseFeeID) IsNot Nothing)
                                End If
                            End If

                            ' A fee linked to any other plan is hidden in both modes. Example:
                            ' plan IDs {5, 9} with PaymentPlanID 5 gives exclude True because 9
                            ' differs.
                            blnExcludeCaseFee = lCaseFee.PaymentPlanCaseFeePaymentPlanIDs.Count > 0 AndAlso lCaseFee.PaymentPlanCaseFeePaymentPlanIDs.Any(Function(x) (x <> PaymentPlanID))
                            If Adding Then
                                ' Adding mode lists fees not yet on this plan; removing mode lists
                                ' fees on it. Either way, fees also on another plan stay hidden.
                                fgrow.Visible = (Not blnIsPaymentPlanCaseFee AndAlso Not blnExcludeCaseFee)
                            Else
                                fgrow.Visible = (blnIsPaymentPlanCaseFee AndAlso Not blnExcludeCaseFee)
                            End If

                        ElseIf Adding Then
                            ' Without split plans, a fee's single PaymentPlanID decides: 0 means
                            ' free to add, a match means it can be removed.
                            fgrow.Visible = lCaseFee.PaymentPlanID = 0
                        Else
                            fgrow.Visible = lCaseFee.PaymentPlanID = PaymentPlanID
                        End If
                    End If
                End If

            End If
        End If

    End Sub

    Private Sub RefreshCaseFeeRow(ByVal index As Integer)
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            If index >= 0 AndAlso index <= fg.Rows.Count - 1 Then
                LoadCaseFeeRow(index)
                ' Only that row's cells are invalidated, and Update repaints them at once rather
                ' than waiting for the next paint.
                fg.Invalidate(index, 0, index, fg.Cols.Count - 1)
                fg.Update()
            End If
        End If
    End Sub

    Private Sub ClearFG()
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            ' Setting the count down to the fixed rows removes all data rows and keeps the header.
            fg.Rows.Count = fg.Rows.Fixed
        End If

    End Sub

    ''' <summary>
    ''' Requires the UpdateCaseFees right and silently does nothing otherwise. Picks the target case
    ''' from the cases behind the listed fees, asking the user only when there are several. It then
    ''' opens the add-fees dialog on that case's fees and records the IDs that are new after saving.
    ''' </summary>
    Private Sub AddFee()
        If CurrentUser.Rights.CanAccess("UpdateCaseFees") Then
            Dim lCase As cCase = Nothing
            Try
                Dim lngSelectedCaseID As Integer = 0
                Dim lCancel As Boolean = False
                ' With no listed fees this list is empty and the selected case stays 0, which
                ' leads to the "Please select a case!" message.
                Dim lisitCaseIDs As List(Of Integer) = (From x In CaseFees Select x.CaseID).Distinct.ToList
                If lisitCaseIDs IsNot Nothing AndAlso lisitCaseIDs.Count = 1 Then
                    lngSelectedCaseID = lisitCaseIDs.First
                ElseIf lisitCaseIDs IsNot Nothing AndAlso lisitCaseIDs.Count > 1 Then
                    Using fcs As New frmSelectCase(lisitCaseIDs)
                        If fcs.ShowDialog = DialogResult.OK Then
                            lngSelectedCaseID = fcs.SelectedCaseID
                        Else
                            lCancel = True
                        End If
                    End Using
                End If
                If Not lCancel Then
                    If lngSelectedCaseID > 0 Then
                        lCase = Globals.OpenGlobalCase(lngSelectedCaseID)
                        ' Snapshot of the case's fee IDs before the dialog, so the Except after
                        ' saving yields only the fees just created.
                        Dim lIntSelectedCaseFeeIDs As List(Of Integer) = (From x In (lCase.CaseFees) Select x.CaseFeeID).ToList
                        Using caseFeesAdd As New frmAddFees(lCase.CaseFees)
                            If caseFeesAdd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                ' The collection is saved before diffing so new fees hold their
                                ' saved IDs. Example: before {10, 11}, after {10, 11, 12} gives
                                ' {12}.
                                lCase.CaseFees.Save()
                                Dim lInt As List(Of Integer) = (From x In (lCase.CaseFees) Select x.CaseFeeID).Except(lIntSelectedCaseFeeIDs).ToList
                                For Each aIntTmp As Integer In lInt
                                    If Me._listAddedCaseFeeIDs Is Nothing Then
                                        Me._listAddedCaseFeeIDs = New List(Of Integer)
                                    End If
                                    If Not Me._listAddedCaseFeeIDs.Contains(aIntTmp) Then
                                        Me._listAddedCaseFeeIDs.Add(aIntTmp)
                                    End If
                                Next

                                ' Must run after _listAddedCaseFeeIDs is filled, because it
                                ' reassigns CaseFees, which reloads the rows and reads that list.
                                UpdateCaseFees(lisitCaseIDs)
                                MessageBox.Show(String.Format("The selected fees were added to case {0}.", lCase.CaseNumber), "Fees Added!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End Using

                    Else
                        MessageBox.Show("Please select a case!", "Case Not Selected!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End If
            Finally
                Globals.CloseGlobalCase(lCase, False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' In payment plan mode only, rebuilds CaseFees from the assessed fees of every given case so
    ''' newly added fees appear. Outside a plan the grid is left unchanged.
    ''' </summary>
    Private Sub UpdateCaseFees(ByVal listCaseIDs As List(Of Integer))
        If PaymentPlanID > 0 Then
            Dim lCaseFees As New cCaseFees(Database, Globals)
            Dim lColl As FENRIZA.SharedRemoting.IPTGBaseClassCollection = Nothing
            Dim lCase As cCase = Nothing
            For Each lngCaseID As Integer In listCaseIDs
                lCase = Nothing
                Try
                    lCase = Globals.OpenGlobalCase(lngCaseID)
                    For Each cf As cCaseFee In lCase.CaseFees
                        If cf.Assessed Then
                            ' Adding a fee to the new collection can reassign its parent
                            ' collection, so the original is restored to keep the fee tied to its
                            ' case's collection.
                            lColl = cf.ParentCollection
                            lCaseFees.Add(cf)
                            cf.ParentCollection = lColl
                        End If
                    Next
                Finally
                    Globals.CloseGlobalCase(lCase, False)
                End Try
            Next
            ' The assignment goes through the property setter, so the grid reloads here.
            CaseFees = lCaseFees
        End If
    End Sub

    ''' <summary>
    ''' The first pass creates and saves one case fee per fee in the group, flagging each JustAdded.
    ''' The second pass applies the group's default base fine to the flagged fees in the case's fees.
    ''' </summary>
    Private Sub AddFees(ByVal pcFeeGroup As cFeeGroup, ByVal pCase As cCase)
        Dim lFee As cFee = Nothing
        For Each lFee In pcFeeGroup.Fees
            ' CreateNew comes from the case's collection, so each new fee belongs to pCase.
            Dim lcCaseFee As cCaseFee = pCase.CaseFees.CreateNew
            lcCaseFee.FeeID = lFee.FeeID
            lcCaseFee.JustAdded = True
            lcCaseFee.Save()
        Next
        ' lFee is reused below for the fee definition of each flagged case fee.
        lFee = Nothing

        For Each cf As cCaseFee In pCase.CaseFees
            If cf.JustAdded Then
                lFee = Globals.Fees.GetByFeeID(cf.FeeID)
                ' Example: a default base fine of 250 becomes the base fine on a FineCalculated
                ' fee. It becomes the total on a fee that needs a base amount, and it is skipped
                ' there when the default is 0.
                If lFee.FeeType = FeeType.FineCalculated Then
                    cf.BaseFineAmount = pcFeeGroup.DefaultBaseFineAmount
                ElseIf pcFeeGroup.DefaultBaseFineAmount <> 0 AndAlso lFee.RequiresFeeBaseAmountToCalculate Then
                    cf.TotalFee = pcFeeGroup.DefaultBaseFineAmount
                End If
                ' Whether the fee starts assessed follows its definition's AutoAssess setting.
                cf.Assessed = Globals.Fees(cf.FeeID).AutoAssess
                cf.Save()
            End If
        Next

        ' Every fee's flag is cleared, not just the new ones, so a later call's second pass only
        ' sees its own additions.
        For Each feeItem As cCaseFee In pCase.CaseFees
            feeItem.JustAdded = False
        Next
        lFee = Nothing

    End Sub

    ''' <summary>
    ''' Like AddFee, but adds every fee of a chosen fee group to the target case, with the option to
    ''' first delete its removable fees. It needs the same right and falls back on the same
    ''' case-selection and "Please select a case!" paths.
    ''' </summary>
    Private Sub AddFeeGroup()
        If CurrentUser.Rights.CanAccess("UpdateCaseFees") Then
            Dim lCase As cCase = Nothing
            Try
                Dim lngSelectedCaseID As Integer = 0
                Dim lCancel As Boolean = False
                Dim lisitCaseIDs As List(Of Integer) = (From x In CaseFees Select x.CaseID).Distinct.ToList
                If lisitCaseIDs IsNot Nothing AndAlso lisitCaseIDs.Count = 1 Then
                    lngSelectedCaseID = lisitCaseIDs.First
                ElseIf lisitCaseIDs IsNot Nothing AndAlso lisitCaseIDs.Count > 1 Then
                    Using fcs As New frmSelectCase(lisitCaseIDs)
                        If fcs.ShowDialog = DialogResult.OK Then
                            lngSelectedCaseID = fcs.SelectedCaseID
                        Else
                            lCancel = True
                        End If
                    End Using
                End If
                If Not lCancel Then
                    If lngSelectedCaseID > 0 Then
                        lCase = Globals.OpenGlobalCase(lngSelectedCaseID)

                        Using lps As New DradaNo.frmLookup("", Nothing)
                            ' Only fee groups for the case's court type are offered, sorted by
                            ' description.
                            Dim lFeeGroups As cFeeGroups = Globals.FeeGroups.GetByCourtType(Globals.CourtTypes.Item(lCase.CourtTypeID))
                            lFeeGroups.Sort("FeeGroupDescription ASC")
                            lps.DataSource = lFeeGroups
                            Dim lcfield As FENRIZAColumnInfo = New FENRIZAColumnInfo("FeeGroupDescription")
                            lcfield.Caption = "Description"
                            Dim lcfieldIndex As FENRIZAColumnInfo = New FENRIZAColumnInfo("FeeGroupID")
                            lps.LookupControl.GridColumns.Add(lcfield)
                            lps.LookupControl.GridColumns.Add(lcfieldIndex)
                            ' The hidden ID column is the lookup's value field, so SelectedValue
                            ' yields the chosen group's ID.
                            lps.LookupControl.ValueFieldName = "FeeGroupID"
                            lcfieldIndex.Hidden = True
                            lcfieldIndex.ShowOnSearch = False
                            lps.LookupControl.ShowSearch = True

                            If lps.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                Dim lintSelectedFeeGroupID As Integer
                                Dim lintSelectedCaseFeeIDs As List(Of Integer)

                                If lCase.CaseFees.Count > 0 Then
                                    If MessageBox.Show("This case already contains fees.  Do you want to delete the existing fees?", "Delete Existing Fees", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                        Dim fee As cCaseFee = Nothing
                                        ' Walks backwards because deleting can shrink the
                                        ' collection, which would skip items under a forward loop.
                                        For i As Integer = lCase.CaseFees.Count - 1 To 0 Step -1
                                            fee = lCase.CaseFees.Items(i)
                                            ' Only fees that are neither assessed nor paid are
                                            ' deleted; any others stay.
                                            If Not fee.Assessed AndAlso fee.AmountPaid = 0 Then
                                                fee.Delete(True)
                                            End If
                                        Next
                                        ' Anything left in the case's fees after the loop was
                                        ' assessed or paid.
                                        If lCase.CaseFees.Count > 0 Then
                                            MessageBox.Show("Fees that were assessed or paid could not be deleted.", "Not All Fees Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                    End If
                                End If
                                lintSelectedFeeGroupID = CIntFromObj(lps.SelectedValue)
                                ' Snapshot taken after any deletions, so the diff after AddFees
                                ' holds only the group's new fees.
                                lintSelectedCaseFeeIDs = (From x In lCase.CaseFees Select x.CaseFeeID).ToList
                                AddFees(Globals.FeeGroups.Item(lintSelectedFeeGroupID), lCase)
                                Dim lInt As List(Of Integer) = (From x In lCase.CaseFees Select x.CaseFeeID).Except(lintSelectedCaseFeeIDs).ToList
                                For Each aIntTmp As Integer In lInt
                                    If Me._listAddedCaseFeeIDs Is Nothing Then
                                        Me._listAddedCaseFeeIDs = New List(Of Integer)
                                    End If
                                    If Not Me._listAddedCaseFeeIDs.Contains(aIntTmp) Then
                                        Me._listAddedCaseFeeIDs.Add(aIntTmp)
                                    End If
                                Next

                                Dim lFeeGroup = Globals.FeeGroups.Item(lintSelectedFeeGroupID)
                                ' Runs after the added IDs are recorded, so the reloaded rows for
                                ' the new fees can be total-editable.
                                UpdateCaseFees(lisitCaseIDs)
                                MessageBox.Show(String.Format("The ""{0}"" fee group was added to case {1}.", lFeeGroup.FeeGroupDescription, lCase.CaseNumber), "Fee Group Added!", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            End If
                        End Using


                    Else
                        MessageBox.Show("Please select a case!", "Case Not Selected!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If

            Finally
                Globals.CloseGlobalCase(lCase, False)
            End Try
        End If
    End Sub

#End Region

#Region "Control Events"
    ''' <summary>
    ''' Ticks or unticks every data row, hidden ones included; only visible rows count when OK
    ''' gathers the selection.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            Try
                _chkChanged = True
                Dim fgrow As Row
                If chkSelectAll.Checked Then
                    For Each fgrow In fg.Rows
                        If fgrow.Index >= fg.Rows.Fixed Then
                            fgrow(eCol.Select) = True
                        End If
                    Next
                Else
                    For Each fgrow In fg.Rows
                        If fgrow.Index >= fg.Rows.Fixed Then
                            fgrow(eCol.Select) = False
                        End If
                    Next
                End If
            Finally
                ' Reset in Finally so a failure cannot leave editing blocked.
                _chkChanged = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Editing rules per column: Select is always editable. Total fee is editable only on rows
    ''' flagged in LoadCaseFeeRow. The display payee is blocked for fees that need no check payee.
    ''' Every other column is read-only.
    ''' </summary>
    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            If _chkChanged Then
                e.Cancel = True
                Exit Sub
            End If

            ' On a fixed row there is no fee in UserData, so this is Nothing and the payee case
            ' below allows the edit.
            Dim lCaseFee As cCaseFee = TryCast(fg.Rows(e.Row).UserData, cCaseFee)
            Dim lfgrow As Row
            Select Case e.Col
                ' An empty case leaves e.Cancel False, so the tick box stays editable.
                Case CInt(eCol.Select)
                Case CInt(eCol.TotalFee)
                    If e.Row >= fg.Rows.Fixed AndAlso e.Row < fg.Rows.Count Then
                        lfgrow = fg.Rows(e.Row)
                        If lfgrow IsNot Nothing AndAlso CBoolFromObj(lfgrow(eCol.HasPercentDisbursementsEditable)) Then
                        Else
                            e.Cancel = True
                        End If
                    End If
                Case CInt(eCol.DisplayPayeeParty)
                    If lCaseFee IsNot Nothing AndAlso Not lCaseFee.RequiresCheckPayeeSelected Then
                        e.Cancel = True
                    End If
                Case CInt(eCol.CheckPayeeParty)
                    e.Cancel = True
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub fg_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.CellButtonClick
        If Not fg.IsDisposed AndAlso Not fg.Disposing Then
            ' Does nothing unless PaymentPlanID names a plan that loads with an ID above 0.
            ' Otherwise opens the payee dialog for the row's fee, and on OK saves the fee and
            ' redraws its row.
            If e.Row >= 0 Then
                Dim cf As cCaseFee = Nothing
                cf = TryCast(fg.Rows(e.Row).UserData, cCaseFee)
                If cf IsNot Nothing Then
                    Using pp As New cPaymentPlan(Globals.Database, Globals)
                        pp.Load(PaymentPlanID)
                        If pp.PaymentPlanID > 0 Then
                            Using sfp As New frmSelectCaseFeePayee(pp, cf)
                                If sfp.ShowDialog = DialogResult.OK Then
                                    cf.Save()
                                    ' The reload also clears this row's tick, because
                                    ' LoadCaseFeeRow resets it.
                                    Me.RefreshCaseFeeRow(e.Row)
                                End If
                            End Using
                        End If
                    End Using
                End If
            End If
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Selections must be gathered first, since the validation below works from
        ' _selectedCaseFeeIDs.
        GetAllSelectedFees()

        ' Only adding mode validates; fees being removed from the plan skip the checks.
        If Adding Then
            Dim lCaseFee As cCaseFee
            Dim lstrMessage As String = String.Empty
            Dim lsbValidateMessage As New System.Text.StringBuilder

            For Each lCaseFee In (From x In CaseFees
                                     Where _selectedCaseFeeIDs.Contains(x.CaseFeeID)).ToList()
                ' Each selected fee's validation messages under the "PP" key are listed under its
                ' fee code, separated by blank lines.
                lstrMessage = lCaseFee.Validate(Nothing, "", False, Nothing).Message("PP")
                If lstrMessage.Length > 0 Then
                    If lsbValidateMessage.Length > 0 Then
                        lsbValidateMessage.AppendLine()
                    End If
                    lsbValidateMessage.AppendLine("CaseFee:  " & lCaseFee.FeeCode)
                    lsbValidateMessage.AppendLine("     " & lstrMessage)
                End If
            Next
            If lsbValidateMessage.Length > 0 Then
                lsbValidateMessage.AppendLine("Do you wish to continue?")
                If MessageBox.Show(lsbValidateMessage.ToString, "Invalid Fees", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    ' Answering No leaves the dialog open with nothing saved, so the user can
                    ' change the selection.
                    Exit Sub
                End If
            End If
        End If

        ' Edited totals are written only after validation passes, just before the dialog closes
        ' with OK.
        SaveUpdatedTotalFeeAmounts()
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnAddFee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFee.Click
        AddFee()
    End Sub

    Private Sub btnAddFeeGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFeeGroup.Click
        AddFeeGroup()
    End Sub

    Private Sub frmSelectCaseFee_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the same list instance that SelectedCaseFeeIDs returns.
        _selectedCaseFeeIDs.Clear()

    End Sub

    Private Sub frmSelectCaseFee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts in adding mode; the radio button's change handler sets Adding, which reloads the
        ' grid.
        Me.radAdd.Checked = True

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so Adding always matches radAdd, and the
    ''' add-fee panel only shows in adding mode.
    ''' </summary>
    Private Sub chkAdd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radAdd.CheckedChanged
        Me.Adding = Me.radAdd.Checked
        pnlAddFee.Visible = Me.radAdd.Checked
    End Sub

#End Region

End Class
