' Handles edits and selections in the control's bankruptcy and re-recording grids. Each edit
' writes the changed cells back onto the object held in that row's UserData and saves it at once.
' Clicks on the re-recording toolbar are routed by item name to the add or delete routine, and any
' error is shown to the user instead of being raised. Resize and visibility changes reapply
' sizing. The breach combo copies the chosen breach text onto the foreclosure record.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court
Imports FENRIZA.Court.Windows.cForeclosureParticipants
Imports FENRIZA.Court.Business.cDocumentPrintQualifier
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid

Partial Public Class ucForeclosureParcel
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region " Declarations "

#End Region

#Region " Grid Constants "

    ''' <summary>
    ''' Each enum value is used as a grid column index, so the member order must match the column
    ''' layout, starting with RowIndex at column 0.
    ''' </summary>
    Private Enum eBankruptcyCol
        RowIndex
        CaseBankruptcyID
        FileDate
        ReliefOfStayDate
    End Enum

    Private Enum ePublicationCol
        RowIndex
        CasePublicationID
        Publisher
        PublicationDate
    End Enum

    Private Enum eReRecordingCol
        RowIndex
        CaseRecordingID
        RecordDate
        InstrumentNumber
    End Enum

#End Region

#Region " Event/Class Overrides "

    Private Sub fgBankruptcies_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgBankruptcies.AfterEdit
        Dim row As Row
        Dim bankruptcy As cCaseBankruptcy = Nothing

        row = fgBankruptcies.Rows(e.Row)
        If (Not row Is Nothing) AndAlso (Not row.UserData Is Nothing) Then
            bankruptcy = TryCast(row.UserData, cCaseBankruptcy)
            If (Not bankruptcy Is Nothing) Then
                ' Both dates are read again on every edit, so changing either cell saves both
                ' values.
                bankruptcy.BankruptcyFileDate = CDate(row(eBankruptcyCol.FileDate))
                bankruptcy.BankruptcyReliefOfStayDate = CDate(row(eBankruptcyCol.ReliefOfStayDate))
                bankruptcy.Save()
            End If
        End If
    End Sub

    Public Sub tsReRecordings_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsReRecordings.ItemClicked

        Try
            ' ToUpper makes the item-name match case-insensitive, and names not listed here are
            ' ignored.
            Select Case e.ClickedItem.Name.ToUpper
                Case "BTNADDRERECORD"
                    AddReRecord()
                Case "BTNDELETERERECORD"
                    DeleteReRecord()
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    Private Sub fgReRecording_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgReRecording.AfterSelChange
        Dim RowIndex As Integer
        Dim row As Row

        ' Selection events raised while the grid is being filled are skipped, so loading rows does
        ' not change the selected record.
        If (_fgReRecordLoading) Then Return

        RowIndex = fgReRecording.RowSel
        ' Row 0 and indexes past the last row are ignored.
        If (RowIndex > 0) AndAlso (RowIndex < Me.fgReRecording.Rows.Count) Then
            ' Only a change of the top row counts, so moving between columns in the same row keeps
            ' the current selection.
            If (e.NewRange.r1 <> e.OldRange.r1) Then
                row = Me.fgReRecording.Rows(RowIndex)
                If (Not row Is Nothing) Then
                    ' If the row holds no cCaseRecording, TryCast returns Nothing and the
                    ' selection is cleared.
                    SelectedReRecordDOT = TryCast(row.UserData, cCaseRecording)
                End If
            End If
        End If

    End Sub

    Private Sub fgReRecording_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgReRecording.AfterEdit
        Dim row As Row
        Dim reRecord As cCaseRecording = Nothing

        row = fgReRecording.Rows(e.Row)
        If (Not row Is Nothing) AndAlso (Not row.UserData Is Nothing) Then
            reRecord = TryCast(row.UserData, cCaseRecording)
            If (Not reRecord Is Nothing) Then
                ' Convert.ToString turns a null cell into an empty string instead of Nothing.
                reRecord.InstrumentNumber = Convert.ToString(row(eReRecordingCol.InstrumentNumber))
                reRecord.RecordingDate = CDate(row(eReRecordingCol.RecordDate))
                reRecord.Save()
            End If
        End If

    End Sub

    Private Sub ucForeclosureParcel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        SetSizing()
    End Sub

    Private Sub cboBreachStatement_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBreachStatement.SelectedIndexChanged
        Dim breach As cBreach

        breach = TryCast(cboBreachStatement.SelectedItem, cBreach)
        If (Not breach Is Nothing) Then
            Me.CaseForeclosure.BreachDescription = breach.BreachText
        End If

    End Sub

    Private Sub ucForeclosureParcel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' A positive FATTPartyID means only the layout is refreshed; otherwise the full display is
        ' set up.
        If (Me.FATTPartyID > 0) Then
            SetSizing()
        Else
            SetupDisplay()
        End If
    End Sub

#End Region

End Class
