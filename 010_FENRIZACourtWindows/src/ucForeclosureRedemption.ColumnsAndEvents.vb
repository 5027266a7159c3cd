' Wires the foreclosure redemption control's grid, toolbar and redeemer events to the lien,
' holder-fee and redeemer operations in the rest of the class. The three enums give fixed column
' positions in the grids. Editing a lien row saves the lien and the selected redeemer, reloads
' both grids, then reselects the redeemer by its ID, because priority can reorder the redeemer
' rows. Property changes on the selected redeemer save some values and redraw that redeemer's grid
' row.
Imports FENRIZA.Common
Imports FENRIZA.Common.ClassExtensions
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.GalsaLix
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid

Partial Public Class ucForeclosureRedemption
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' Column positions for the redeemer grid rows; column 0 holds the row index.
    ''' </summary>
    Private Enum eRedeemerCol
        RowIndex = 0
        CaseRedemptionID = 1
        Priority = 2
        PartyName = 3
        RedeemDate = 4
        LienAmount = 5
        FirstRedemptionDate = 6
        LastRedemptionDate = 7
        RedemptionAmountPaid = 8
        FinalRedemptionAmountDue = 9
        RefundAmount = 10
        ActualRedemptionAmount = 11
        FundsReceived = 12
    End Enum

    Private Enum eLienCol
        RowIndex = 0
        CaseRecordingID = 1
        RecordDate = 2
        InstrumentNumber = 3
    End Enum

    Private Enum eHolderFeeCol
        RowIndex = 0
        CaseRedemptionHolderFeeID = 1
        PartyType = 2
        FeeType = 3
        FeeAmount = 4
        Note = 5
    End Enum

    ''' <summary>
    ''' Keeps SelectedLien in step with the grid selection; a RowSel outside the row collection,
    ''' such as -1, is ignored.
    ''' </summary>
    Private Sub fgLienRecordInfo_AfterSelChange(sender As Object, e As RangeEventArgs) Handles fgLienRecordInfo.AfterSelChange
        Dim nrow = fgLienRecordInfo.RowSel
        If nrow >= 0 AndAlso nrow < fgLienRecordInfo.Rows.Count Then
            Dim row As Row = fgLienRecordInfo.Rows( nrow )
            ' TryCast sets SelectedLien to Nothing when the row carries no cCaseRecording.
            If row IsNot Nothing Then SelectedLien = TryCast(row.UserData, cCaseRecording)
        End If
    End Sub

    ''' <summary>
    ''' Copies the edited date and instrument number back into the lien held in the row's UserData
    ''' and saves it.
    ''' </summary>
    Private Sub fgLienRecordInfo_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgLienRecordInfo.AfterEdit
        Dim lien As cCaseRecording = Nothing
        Dim row As Row = fgLienRecordInfo.Rows( e.Row )
        If row IsNot Nothing Then
            If row.UserData IsNot Nothing Then
                lien = TryCast(row.UserData, cCaseRecording)
                If lien IsNot Nothing Then
                    lien.RecordingDate = CDate(row( eLienCol.RecordDate ))
                    lien.InstrumentNumber = CStr(row( eLienCol.InstrumentNumber ))
                    lien.Save()

                    SelectedRedeemer.Save()

                    ' The ID is taken before the grids are rebuilt, so the redeemer's new row can
                    ' be found again after priority reorders them.
                    Dim id = SelectedRedeemer.CaseRedemptionID
                    RefreshFgLienRecordInfo()

                    'Need to refresh this grid because of the priority.
                    RefreshFgRedemptionParties(1)

                    Dim idx = GetRowIndexForCaseRedemptionID( id )
                    fgRedemptionParties.Row = idx
                End If
            End If
        End If
    End Sub

    Private Sub ToolStrip_ToolClick(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMain.ItemClicked, tsLienRecordingDetails.ItemClicked, tsHolderFees.ItemClicked
        Try

            ' Item names are upper-cased, so the match ignores their case.
            Select Case e.ClickedItem.Name.ToUpper
                Case "BTNADDLIEN"
                    AddLien()

                Case "BTNDELETELIEN"
                    DeleteLien()

                Case "BTNADDHOLDERFEE"
                    AddHolderFee()

                Case "BTNDELETEHOLDERFEE"
                    DeleteHolderFee()


                Case "BTNADDREDEEMER"
                    AddRedeemer()
                Case "BTNDELETEREDEEMER"
                    DeleteRedeemer()

            End Select

        Catch ex As Exception
            ' Any failure in an action is shown to the user instead of leaving the event handler.
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub _selectedRedeemer_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _selectedRedeemer.PropertyChanged
        If TypeOf sender Is cCaseRedemption Then
            Dim props As String() = {"LienAmount", "InterestRate", "PublicTrusteeFees", "InterestDays"}
            Select Case e.PropertyName
                Case "LienAmount", "RedemptionEndDate", "RedemptionStartDate", "IntentFiledDate", "FinalRedemptionAmountDue", "InterestRate", "PublicTrusteeFees", "InterestDays"
                    ' Only these four properties cause a save; the other names in this case fall
                    ' through to the row refresh alone.
                    If props.Contains(e.PropertyName) Then SelectedRedeemer.Save()
                Case "FundsReceived"
                    ' Only setting FundsReceived to True runs the update; clearing it does nothing
                    ' more.
                    If SelectedRedeemer.FundsReceived = True Then UpdateSelectedRedeemerForFundsReceived()
            End Select

            ' Redraws the grid's current row, taken to be the selected redeemer's row, after any
            ' property change.
            RefreshRowForFgRedemptionParties( fgRedemptionParties.Rows( fgRedemptionParties.Row ))
        End If
    End Sub

    Private Sub ucForeclosureRedemption_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _selectedRedeemer = Nothing
        ' The null-conditional call skips disposal when no date editor was created.
        _dateboxeditor?.Dispose()
        _dateboxeditor = Nothing

    End Sub

    Private Sub ucForeclosureRedemption_VisibleChanged( sender As Object, e As EventArgs ) Handles Me.VisibleChanged
        ' Runs on both showing and hiding the control.
        SetSizing()
        FenrizaClassAssigner1.ReloadAll()
    End Sub

    Private Sub ucForeclosureRedemption_Resize( sender As Object, e As System.EventArgs ) Handles Me.Resize
        SetSizing()
    End Sub

    Private Sub btnFinalize_Click(sender As Object, e As EventArgs) Handles btnFinalize.Click
        FinalizeAmount()
    End Sub
End Class
