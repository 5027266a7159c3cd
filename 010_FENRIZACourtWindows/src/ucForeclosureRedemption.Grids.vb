' Shows a court case's foreclosure redemptions in three C1FlexGrid grids and writes grid edits
' back to the business objects. The grids are redeemer rows for the case, lien recordings of the
' selected redeemer, and that redeemer's holder fees. Each grid is rebuilt by clearing its data
' rows and reloading, and each row's UserData holds the business object that its cells mirror.
' Selecting a redeemer row sets SelectedRedeemer, clears the lien and fee selections, and reloads
' the two child grids. Choosing a party for a redeemer also adds or removes "IREDF" case parties
' so they follow the redeemer links.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports CourtGlobal
Imports FENRIZA.DradaNo

Partial Public Class ucForeclosureRedemption
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region "FgRedemptionParties"


    ''' <summary>
    ''' Adds a "COR" case party for the selected redeemer's party unless one already exists, so
    ''' repeated calls create no duplicates. It reads SelectedRedeemer.PartyID directly.
    ''' </summary>
    Private Sub AddCorCasePartyForSelectedRedeemer()
        If CaseObject Is Nothing Then
            Exit Sub
        End If

        Dim EntityForParty As cCaseParty = (From x In CaseObject.CaseParties
                                            Where x.PartyID = SelectedRedeemer.PartyID AndAlso x.CasePartyType = "COR").FirstOrDefault

        If EntityForParty Is Nothing Then
            EntityForParty = CaseObject.CaseParties.CreateNew
            EntityForParty.CasePartyType = "COR"
            EntityForParty.PartyID = SelectedRedeemer.PartyID
            EntityForParty.Save()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the fixed header rows and removes every data row after them. With Fixed = 1 and Count
    ''' = 5, it removes 4 rows starting at index 1.
    ''' </summary>
    Private Sub ClearFg(fg As C1.Win.C1FlexGrid.C1FlexGrid)
        If fg.Rows.Count > fg.Rows.Fixed Then
            'remove all rows
            fg.Rows.RemoveRange(fg.Rows.Fixed, fg.Rows.Count - fg.Rows.Fixed)
        End If
    End Sub

    ''' <summary>
    ''' Setting Row to -1 first makes the next assignment a real change of row, even when
    ''' selectedRow is already the current row.
    ''' </summary>
    Private Sub SetSelectedRowForFg(fg As C1.Win.C1FlexGrid.C1FlexGrid, selectedRow As Integer)
        If fg.Rows.Count > 1 Then
            fg.Row = -1
            fg.Row = selectedRow
        End If
    End Sub


    ''' <summary>
    ''' Appends one row per redemption and does not clear the grid first, so callers go through
    ''' RefreshFgRedemptionParties. The loading flag stays set while rows are added so
    ''' AfterSelChange ignores those additions. Finally clears the flag even when a row fails.
    ''' </summary>
    Private Sub LoadFgRedemptionParties(Optional selectedRow As Integer = 1)
        Try
            _fgRedemptionPartiesLoading = True
            ' Rows appear in Priority order. OrderBy is stable, so redemptions with equal priority
            ' keep their collection order.
            For Each cr As cCaseRedemption In CaseObject.CaseRedemptions.OrderBy(Function(x) x.Priority)
                Dim rowx As C1.Win.C1FlexGrid.Row = Me.fgRedemptionParties.Rows.Add
                rowx.UserData = cr
                RefreshRowForFgRedemptionParties(rowx)

                ' Fills SelectedRedeemer only when nothing is selected, so a rebuild keeps
                ' whatever object was already selected.
                If SelectedRedeemer Is Nothing Then
                    SelectedRedeemer = cr
                End If
            Next
            Me.fgRedemptionParties.AutoSizeCols()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _fgRedemptionPartiesLoading = False
        End Try

        SetRedeemerPartyDetailsVisibility(selectedRow)
    End Sub

    ''' <summary>
    ''' With the default of 1, the first data row below a single header row is the one passed on
    ''' after the rebuild.
    ''' </summary>
    Private Sub RefreshFgRedemptionParties(Optional selectedRow As Integer = 1)
        ClearFg(fgRedemptionParties)
        LoadFgRedemptionParties(selectedRow)
    End Sub

    ''' <summary>
    ''' Rows whose UserData is not a redemption get blank values instead of stale ones.
    ''' </summary>
    Private Sub RefreshRowForFgRedemptionParties(row As C1.Win.C1FlexGrid.Row)
        If row Is Nothing Then
            Exit Sub
        End If

        Dim cr As cCaseRedemption = TryCast(row.UserData, cCaseRedemption)
        If cr IsNot Nothing Then
            SetValuesForFgRedemptionPartiesRow(row, cr)
        Else
            SetBlanksForFgRedemptionPartiesRow(row)
        End If
    End Sub

    ''' <summary>
    ''' Finds the grid row whose column 1, the CaseRedemptionID written by
    ''' SetValuesForFgRedemptionPartiesRow, matches the given ID. Header rows carry no UserData and
    ''' are skipped. An ID of 0 or less, or an ID that is not found, returns Rows.Fixed, the first
    ''' data row. For example, ID 42 held in row 3 returns 3.
    ''' </summary>
    Private Function GetRowIndexForCaseRedemptionID(caseRedemptionID As Integer) As Integer
        Dim fgCaseRedemptionsRowIndex As Integer = Me.fgRedemptionParties.Rows.Fixed
        If caseRedemptionID > 0 Then

            For Each rx As C1.Win.C1FlexGrid.Row In Me.fgRedemptionParties.Rows
                If rx.UserData IsNot Nothing Then
                    Dim idx = CType(rx(1), Integer)
                    If idx = caseRedemptionID Then
                        fgCaseRedemptionsRowIndex = rx.Index
                        Exit For
                    End If
                End If
            Next
        End If

        Return fgCaseRedemptionsRowIndex

    End Function

    ''' <summary>
    ''' Fills columns 1 to 12 in a fixed order that the edit handlers rely on by number.
    ''' DateTime.MinValue counts as "no date" and shows as an empty cell.
    ''' </summary>
    Private Sub SetValuesForFgRedemptionPartiesRow(row As C1.Win.C1FlexGrid.Row, cr As cCaseRedemption)
        'CaseRedemptionID
        row.Item(1) = CType(cr.CaseRedemptionID, Integer)
        'Priority
        row.Item(2) = CType(cr.Priority, Integer)
        'Redeemer
        row.Item(3) = cr.PartyDisplayName
        'IntentFiledDate
        If cr.IntentFiledDate = DateTime.MinValue Then
            row.Item(4) = Nothing
        Else
            ' Column 4 gets the date as text formatted with the current culture, while columns 6
            ' and 7 get DateTime values.
            row.Item(4) = cr.IntentFiledDate.ToString
        End If
        'LienAmount
        row.Item(5) = cr.LienAmount
        'RedemptionStartDate
        If cr.RedemptionStartDate <> DateTime.MinValue Then
            row.Item(6) = cr.RedemptionStartDate
        Else
            row.Item(6) = Nothing
        End If
        'RedemptionEndDate
        If cr.RedemptionEndDate <> DateTime.MinValue Then
            row.Item(7) = cr.RedemptionEndDate
        Else
            row.Item(7) = Nothing
        End If
        'RedemptionAmountPaid
        row.Item(8) = cr.RedemptionAmountPaid
        'FinalRedemptionAmountDue
        row.Item(9) = cr.FinalRedemptionAmountDue
        'RefundAmount
        row.Item(10) = cr.RefundAmount
        'ActualRedemptionAmount
        row.Item(11) = cr.ActualRedemptionAmount
        'FundsReceived
        row.Item(12) = cr.FundsReceived


    End Sub
    ''' <summary>
    ''' Blank state is zeros, an empty name, empty date cells, and False in the FundsReceived column
    ''' 12.
    ''' </summary>
    Private Sub SetBlanksForFgRedemptionPartiesRow(row As C1.Win.C1FlexGrid.Row)
        row.Item(1) = CType(0, Integer)
        row.Item(2) = CType(0, Integer)
        row.Item(3) = ""
        row.Item(5) = CType(0, Integer)
        row.Item(4) = DirectCast(Nothing, Object)
        row.Item(6) = DirectCast(Nothing, Object)
        row.Item(7) = DirectCast(Nothing, Object)
        row.Item(8) = CType(0, Integer)
        row.Item(9) = CType(0, Integer)
        row.Item(10) = CType(0, Integer)
        row.Item(11) = CType(0, Integer)
        row.Item(12) = CType(0, Boolean)
    End Sub

    ''' <summary>
    ''' Creates and saves a redemption with default values, then rebuilds the grid passing row 1
    ''' rather than the new row's index.
    ''' </summary>
    Private Sub AddRedeemer()
        If CaseObject IsNot Nothing Then
            Dim cr As cCaseRedemption = CaseObject.CaseRedemptions.CreateNew()
            cr.Save()

            RefreshFgRedemptionParties(1)


        End If
    End Sub

    ''' <summary>
    ''' Deletes the party's "IREDF" case party only when exactly one redemption uses that party. The
    ''' count includes this redeemer, so a count of 1 means no other redemption shares the party.
    ''' Any other count, or a PartyID of 0 or less, leaves the case parties untouched.
    ''' </summary>
    Private Sub CheckToDeleteRedeemerCaseParty(redeemer As cCaseRedemption)
        If redeemer.PartyID > 0 Then
            'Get the count of how many redeemers this party is linked to
            Dim RedeemerCount As Integer = (From x In CaseObject.CaseRedemptions
                                                Where x.PartyID = redeemer.PartyID).Count
            'More than one redeemer for this party, do nothing and return
            If RedeemerCount <> 1 Then

            Else
                'This special entity is never blanked out, it's either added or deleted
                Dim entityForParty = (From x In CaseObject.CaseParties
                                        Where x.PartyID = redeemer.PartyID AndAlso x.CasePartyType = "IREDF").FirstOrDefault

                ' Only the first matching "IREDF" entry is removed.
                If entityForParty IsNot Nothing Then
                    ' Removes the first "IREDF" case party with this PartyID.
                    entityForParty.Delete(True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a selection and a Yes confirmation before changing anything.
    ''' </summary>
    Private Sub DeleteRedeemer()
        If SelectedRedeemer Is Nothing Then
            MessageBox.Show("Please select a redeemer to delete.", "Redeemer not selected!",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete this redeemer?",
            "Delete Redeemer?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result <> DialogResult.Yes Then
            Exit Sub
        End If

        ' Runs before the redeemer is deleted, while the redeemer is still counted among the case
        ' redemptions.
        CheckToDeleteRedeemerCaseParty(SelectedRedeemer)

        SelectedRedeemer.Delete(True)

        ' Rebuilds from the case collection, passing row 1.
        RefreshFgRedemptionParties(1)

    End Sub

    ''' <summary>
    ''' Call this after the redeemer already carries its new PartyID. It does nothing unless the new
    ''' ID is above 0 and differs from oldPartyID. For example, moving from party 5 to 9 with no
    ''' other redemption on 5 deletes the "IREDF" entry for 5. It then adds one for 9 if party 9 has
    ''' no case party at all.
    ''' </summary>
    Private Sub CheckToSyncRedeemerCaseParty(redeemer As cCaseRedemption, oldPartyID As Integer)
        'Decision #1  Only allow a single Party to be linked to a single Redeemer record
        If CaseObject IsNot Nothing AndAlso redeemer IsNot Nothing Then
            If redeemer.PartyID > 0 AndAlso redeemer.PartyID <> oldPartyID Then

                'Remove entity for old party if no other Redeemer records linked to it
                If oldPartyID > 0 Then
                    'get value for old party count
                    Dim OldPartyCount As cCaseRedemption = (From x In CaseObject.CaseRedemptions
                        Where x.PartyID = oldPartyID).FirstOrDefault
                    'only one, the last one, Do the delete
                    If OldPartyCount Is Nothing Then
                        ' Getting here means no redemption, including the changed one, still
                        ' points at oldPartyID, so that party's "IREDF" link is dropped.
                        Dim entityForOldParty = (From x In CaseObject.CaseParties
                                                Where x.PartyID = oldPartyID AndAlso x.CasePartyType = "IREDF").FirstOrDefault
                        If entityForOldParty IsNot Nothing Then
                            entityForOldParty.Delete(True)
                        End If
                    End If
                End If

                'If redeemer Is not present, add record else update as necessary
                Dim NewperRedeemer As cCaseParty = (From x In CaseObject.CaseParties
                                     Where x.PartyID = redeemer.PartyID).FirstOrDefault
                ' The lookup matches a case party of any type. A new party that already appears on
                ' the case under another type gets no "IREDF" entry.
                If NewperRedeemer Is Nothing Then
                    NewperRedeemer = CaseObject.CaseParties.CreateNew
                    NewperRedeemer.CasePartyType = "IREDF"
                    NewperRedeemer.PartyID = redeemer.PartyID
                    NewperRedeemer.Save()
                End If
            End If
        End If
    End Sub

#End Region

#Region "FgLienRecordInfo"

    ''' <summary>
    ''' The early exit still runs Finally, so the loading flag is always cleared. Rows are ordered
    ''' by InstrumentNumber. The first lien becomes SelectedLien only if none is selected, which
    ''' AfterSelChange arranges by clearing SelectedLien beforehand.
    ''' </summary>
    Private Sub LoadFgLienRecordInfo()
        Try
            _fgLienRecordInfoLoading = True
            If SelectedRedeemer Is Nothing OrElse SelectedRedeemer.CaseRecordings Is Nothing Then
                Exit Sub
            End If
            For Each cr As cCaseRecording In SelectedRedeemer.CaseRecordings.OrderBy(Function(x) x.InstrumentNumber)
                Dim rowx As C1.Win.C1FlexGrid.Row = Me.fgLienRecordInfo.Rows.Add
                rowx.UserData = cr
                RefreshRowForFgLienRecordInfo(rowx)

                If SelectedLien Is Nothing Then
                    SelectedLien = cr
                End If
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _fgLienRecordInfoLoading = False
        End Try
    End Sub

    Private Sub RefreshFgLienRecordInfo()
        ClearFg(fgLienRecordInfo)
        LoadFgLienRecordInfo()
    End Sub

    ''' <summary>
    ''' Writes the ID, recording date and instrument number. Rows without a recording in UserData
    ''' are left as they are.
    ''' </summary>
    Private Sub RefreshRowForFgLienRecordInfo(row As C1.Win.C1FlexGrid.Row)
        If row Is Nothing Then
            Exit Sub
        End If

        Dim cr As cCaseRecording = TryCast(row.UserData, cCaseRecording)

        If cr Is Nothing Then
            Exit Sub
        End If

        row.Item(1) = cr.CaseRecordingID
        row.Item(2) = cr.RecordingDate
        row.Item(3) = cr.InstrumentNumber
    End Sub

    ''' <summary>
    ''' Each new lien is stamped with the current time from CourtGlobal, belongs to the redeemer's
    ''' case, has type "LIEN", and is saved before the grid rebuild shows it.
    ''' </summary>
    Private Sub AddLien()
        If SelectedRedeemer IsNot Nothing Then
            Dim cr As cCaseRecording = SelectedRedeemer.CaseRecordings.CreateNew()
            cr.RecordingDate = CourtGlobal.Globals.GetCurrentDateTime
            cr.CaseID = SelectedRedeemer.CaseID
            cr.RecordDocumentType = "LIEN"
            cr.Save()
            RefreshFgLienRecordInfo()
        End If
    End Sub

    ''' <summary>
    ''' Needs a selected lien and a Yes confirmation before deleting.
    ''' </summary>
    Private Sub DeleteLien()
        If SelectedLien Is Nothing Then
            MessageBox.Show("Please select a lien to delete.", "Lien not selected!",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete this lien?",
            "Delete Lien?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result <> DialogResult.Yes Then
            Exit Sub
        End If

        SelectedLien.Delete(True)
        RefreshFgLienRecordInfo()
        ' Also rebuilds the redeemer grid, passing the index of the row that currently has focus
        ' so the same position is used again.
        RefreshFgRedemptionParties(fgRedemptionParties.Row)
    End Sub


#End Region

#Region "FgHolderFees"

    ''' <summary>
    ''' Fees load in collection order, without sorting. The row selection happens after Finally,
    ''' once the loading flag is already cleared.
    ''' </summary>
    Private Sub LoadFgHolderFees(Optional selectedRow As Integer = 1)
        Try
            _fgHolderFeesLoading = True
            If SelectedRedeemer IsNot Nothing AndAlso SelectedRedeemer.CaseRedemptionHolderFees IsNot Nothing Then
                For Each item As cCaseRedemptionHolderFee In SelectedRedeemer.CaseRedemptionHolderFees
                    Dim rowx As C1.Win.C1FlexGrid.Row = Me.fgHolderFees.Rows.Add
                    rowx.UserData = item
                    RefreshRowForFgHolderFees(rowx)
                Next
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _fgHolderFeesLoading = False
        End Try
        SetSelectedRowForFg(fgHolderFees, selectedRow)
    End Sub

    Private Sub RefreshFgHolderFees(Optional selectedRow As Integer = 1)
        ClearFg(fgHolderFees)
        LoadFgHolderFees(selectedRow)
    End Sub

    Private Sub RefreshRowForFgHolderFees(row As C1.Win.C1FlexGrid.Row)
        If row Is Nothing Then
            Exit Sub
        End If

        Dim item As cCaseRedemptionHolderFee = TryCast(row.UserData, cCaseRedemptionHolderFee)

        If item Is Nothing Then
            Exit Sub
        End If

        row.Item(eHolderFeeCol.CaseRedemptionHolderFeeID) = item.CaseRedemptionHolderFeeID
        row.Item(eHolderFeeCol.PartyType) = item.PartyType
        row.Item(eHolderFeeCol.FeeType) = item.FeeType
        row.Item(eHolderFeeCol.FeeAmount) = item.FeeAmount
        row.Item(eHolderFeeCol.Note) = item.Note
    End Sub

    ''' <summary>
    ''' Rows.Count before the rebuild equals the index of the last row after one more fee row is
    ''' added. With one header row and three fees, Count is 4, and row 4 is selected among the five
    ''' rows.
    ''' </summary>
    Private Sub AddHolderFee()
        If SelectedRedeemer IsNot Nothing Then
            Dim item As cCaseRedemptionHolderFee = SelectedRedeemer.CaseRedemptionHolderFees.CreateNew()
            item.Save()
            'refresh fg
            Dim selectedRow As Integer = fgHolderFees.Rows.Count
            RefreshFgHolderFees(selectedRow)
        End If
    End Sub

    ''' <summary>
    ''' Handles three cases: delete after confirmation, no redeemer selected, or no fee selected.
    ''' </summary>
    Private Sub DeleteHolderFee()
        If SelectedRedeemer IsNot Nothing AndAlso SelectedHolderFee IsNot Nothing Then

            Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete this fee?",
            "Delete Fee?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result <> DialogResult.Yes Then
                Exit Sub
            End If

            SelectedHolderFee.Delete(True)
            ' Cleared so the deleted fee is not kept as the selection. The rebuild then selects
            ' row 1.
            SelectedHolderFee = Nothing
            RefreshFgHolderFees(1)

        ElseIf SelectedRedeemer Is Nothing Then
            MessageBox.Show("Please select a redemption party.", "Redemption party not selected!",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            MessageBox.Show("Please select a fee to holder fee.", "Holder fee not selected!",
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Copies the edited cell back into the fee and saves. Saving happens for an edit in any column
    ''' of a fee row, not only the columns listed.
    ''' </summary>
    Public Sub fgHolderFees_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgHolderFees.AfterEdit

        Dim holderFee As cCaseRedemptionHolderFee = Nothing
        Dim row As C1.Win.C1FlexGrid.Row = fgHolderFees.Rows(e.Row)
        If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then
            holderFee = TryCast(row.UserData, cCaseRedemptionHolderFee)

            If holderFee IsNot Nothing Then
                Select Case e.Col
                    Case eHolderFeeCol.PartyType, eHolderFeeCol.FeeType
                        ' The combo columns take the combo's SelectedValue rather than the cell
                        ' text, so the stored value is the code behind the display text.
                        Dim cb As ComboBox = TryCast(fgHolderFees.Cols(e.Col).Editor, ComboBox)
                        If cb IsNot Nothing Then
                            If e.Col = eHolderFeeCol.PartyType Then
                                holderFee.PartyType = Convert.ToString(cb.SelectedValue)
                            ElseIf e.Col = eHolderFeeCol.FeeType Then
                                holderFee.FeeType = Convert.ToString(cb.SelectedValue)
                            End If
                        End If
                    ' Columns 4 and 5 are matched by literal index. This handler reads amount and
                    ' note from those positions.
                    Case 4
                        ' An empty cell converts to 0 through CType.
                        holderFee.FeeAmount = CType(row(4), Decimal)
                    Case 5
                        holderFee.Note = row(5).ToString()
                End Select

                holderFee.Save()
                FenrizaClassAssigner1.ReloadAll()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Row 0 is skipped. A row whose UserData is not a fee sets SelectedHolderFee to Nothing.
    ''' </summary>
    Private Sub fgHolderFees_SelChange(sender As Object, e As EventArgs) Handles fgHolderFees.SelChange
        Dim selectedRow As Integer = fgHolderFees.Row
        If selectedRow > 0 Then
            Me.SelectedHolderFee = TryCast(fgHolderFees.Rows(selectedRow).UserData, cCaseRedemptionHolderFee)
        End If
    End Sub


#End Region

    ''' <summary>
    ''' The time picker is visible only while the payment date box holds a value.
    ''' </summary>
    Public Sub pdbREDPaymentReceivedDate_ValueChanged() Handles pdbREDPaymentReceivedDate.ValueChanged
        If Me.pdbREDPaymentReceivedDate.Value <> Nothing Then
            Me.dtpREDPaymentReceivedTime.Visible = True
        Else
            Me.dtpREDPaymentReceivedTime.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Ignores clicks on a disposing grid or on negative rows, and rows without a redemption. A
    ''' party chosen in the search dialog replaces the redeemer's party.
    ''' </summary>
    Public Sub fgRedemptionParties_CellButtonClick(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRedemptionParties.CellButtonClick
        If fgRedemptionParties.IsDisposed OrElse fgRedemptionParties.Disposing OrElse e.Row < 0 Then
            Exit Sub
        End If

        Dim row As C1.Win.C1FlexGrid.Row
        row = fgRedemptionParties.Rows(e.Row)

        Dim cr As cCaseRedemption = Nothing
        cr = TryCast(row.UserData, cCaseRedemption)

        If cr Is Nothing Then
            Exit Sub
        End If

        Using frm As New frmSearchParty("")
            If (frm.ShowDialog() = DialogResult.OK) Then
                If frm.Party IsNot Nothing Then

                    ' The old ID is kept so the sync step can remove the previous party's "IREDF"
                    ' link.
                    Dim oldPartyID As Integer = cr.PartyID
                    cr.PartyID = frm.Party.PartyID
                    cr.Save()

                    ' Runs after the save, because the sync's lookup expects this redeemer to no
                    ' longer carry oldPartyID.
                    CheckToSyncRedeemerCaseParty(cr, oldPartyID)

                    ' The case redemptions are reloaded before the grid rebuild, which reads from
                    ' them, and the clicked row index is passed to the rebuild.
                    Me.CaseObject.RefreshCaseRedemptions()

                    RefreshFgRedemptionParties(e.Row)
                    SetTableLayoutPanelFieldsForSelectedRedeemer()

                End If
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Ignored during loading so that adding rows does not switch the redeemer. It reacts only when
    ''' the selection's top row changes. Lien and fee selections are cleared before the child grids
    ''' reload, so each load picks the new redeemer's first lien instead of keeping the previous
    ''' redeemer's.
    ''' </summary>
    Public Sub fgRedemptionParties_AfterSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgRedemptionParties.AfterSelChange
        If Me._fgRedemptionPartiesLoading Then
            Exit Sub
        End If
        Dim selectedRow As Integer = fgRedemptionParties.RowSel
        If selectedRow >= 0 AndAlso selectedRow < fgRedemptionParties.Rows.Count AndAlso e.NewRange.r1 <> e.OldRange.r1 Then
            Dim row As C1.Win.C1FlexGrid.Row = Me.fgRedemptionParties.Rows(selectedRow)
            If row IsNot Nothing Then
                SelectedRedeemer = TryCast(row.UserData, cCaseRedemption)
                SelectedLien = Nothing
                SelectedHolderFee = Nothing
                SetTableLayoutPanelFieldsForSelectedRedeemer()
                RefreshFgLienRecordInfo()
                RefreshFgHolderFees()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date columns 4, 6 and 7 take their value from the shared _dateboxeditor that StartEdit
    ''' loaded. A MinValue result clears the cell so it shows empty.
    ''' </summary>
    Public Sub fgRedemptionParties_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRedemptionParties.AfterEdit

        Dim cr As cCaseRedemption = Nothing
        Dim row As C1.Win.C1FlexGrid.Row = Me.fgRedemptionParties.Rows(e.Row)
        If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then

            cr = TryCast(row.UserData, cCaseRedemption)
            If cr IsNot Nothing Then
                'use field object's value for fields which have a field box editor
                Select Case e.Col
                    Case 6
                        cr.RedemptionStartDate = _dateboxeditor.Value
                    Case 7
                        cr.RedemptionEndDate = _dateboxeditor.Value
                    Case 4
                        cr.IntentFiledDate = _dateboxeditor.Value
                End Select
                'null empty date values
                Select Case e.Col
                    Case 4, 6, 7
                        If _dateboxeditor.Value = DateTime.MinValue Then
                            Me.fgRedemptionParties.Rows(e.Row).Item(e.Col) = DirectCast(Nothing, Object)
                        End If
                End Select

                ' Every edit also copies the current LienAmount and FundsReceived cells into the
                ' redemption before saving. Editing column 6, for example, also writes columns 5
                ' and 12.
                cr.LienAmount = CType(Me.fgRedemptionParties.Rows(e.Row).Item(5), Decimal)
                cr.FundsReceived = CType(Me.fgRedemptionParties.Rows(e.Row).Item(12), Boolean)

                cr.Save()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Loads the stored date into the shared _dateboxeditor before a date cell is edited, so the
    ''' editor starts from the record's value. A MinValue date means empty. Column 5 is listed on
    ''' purpose and left alone.
    ''' </summary>
    Private Sub fgRedemptionParties_StartEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRedemptionParties.StartEdit
        Dim cr As cCaseRedemption = Nothing
        Dim row As C1.Win.C1FlexGrid.Row = Me.fgRedemptionParties.Rows(e.Row)
        If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then

            cr = TryCast(row.UserData, cCaseRedemption)
            If cr IsNot Nothing Then
                'use field object's value for fields which have a field box editor
                Select Case e.Col
                    Case 5
                        'do nothing
                    Case 6
                        _dateboxeditor.Value = cr.RedemptionStartDate
                    Case 7
                        _dateboxeditor.Value = cr.RedemptionEndDate
                    Case 4
                        _dateboxeditor.Value = cr.IntentFiledDate
                End Select
            End If

        End If
    End Sub

End Class
