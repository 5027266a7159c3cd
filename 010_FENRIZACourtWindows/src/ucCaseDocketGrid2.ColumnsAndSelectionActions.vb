' Keeps the docket grid rows in step with the case's docket collection and applies actions to the
' selected rows. Change, removal and move events from the case and the docket sorter are mapped to
' grid rows by adding the grid's fixed-row count to the sorter index. Then only the affected cell,
' row or counter range is redrawn. The public actions walk the selected rows, read each row's
' docket from its UserData and call into that docket, so they act only on rows that carry a
' cCaseDocket.
Option Explicit On
Option Infer On

Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports FENRIZA.DradaNo
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting


Partial Public Class ucCaseDocketGrid2
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region "Public Events Defined"
#End Region

#Region "Enums"
    ''' <summary>
    ''' Grid column positions used to address cells in fgDockets; the Counter cell holds each
    ''' docket's FGRowCounter and is also the cell repainted for flag and seal changes.
    ''' </summary>
    Public Enum eColumnNameFGCol As Integer
        Counter = 0
        Info = 1
        FCTC = 2
        VOR = 3
        DocketDate = 4
        DocketText = 5
        DocketCode = 6
        RegistryFlag = 7
        ScanBatchID = 8
        CreatedStamp = 9
        ModifiedStamp = 10
        AssignedInfo = 11
        FiledByUser = 12
        SequenceNumber = 13
    End Enum
    ''' <summary>
    ''' Matches eColumnNameFGCol value for value, so a member of either enum names the same column
    ''' position.
    ''' </summary>
    Public Enum eColumnNameIndex As Integer
        Counter = 0
        Info = 1
        FCTC = 2
        VOR = 3
        DocketDate = 4
        DocketText = 5
        DocketCode = 6
        RegistryFlag = 7
        ScanBatchID = 8
        CreatedStamp = 9
        ModifiedStamp = 10
        AssignedInfo = 11
        FiledByUser = 12
        SequenceNumber = 13
    End Enum
#End Region

#Region "Public Sub Routines"

    ''' <summary>
    ''' Redraws the cell affected by a docket property change and re-sorts when that cell's column
    ''' is the sort column. Example: with one fixed row and a sorter index of 4 the docket sits on
    ''' grid row 5; a sorter index below zero lands above the fixed rows and skips the repaint.
    ''' </summary>
    Private Sub HandleCaseDocketChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _case.ChildChanged
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub
        If TypeOf e.Item Is cCaseDocket Then
            Dim columnCounter As Integer = (-1)
            Dim rowCounter As Integer = DocketSorter.IndexByCaseDocketID(e.Item.ID) + fgDockets.Rows.Fixed
            ' Property names not listed leave columnCounter at -1, so no cell is repainted; the
            ' sequence number shares the date column and the flag properties share the Counter
            ' column.
            Select Case e.PropertyName
                Case "DocketDate", "DocketSequenceNumber"
                    columnCounter = eColumnNameFGCol.DocketDate
                Case "DocketText"
                    columnCounter = eColumnNameFGCol.DocketText
                Case "HideFromWeb", "Highlight", "HideCode"
                    columnCounter = eColumnNameFGCol.Counter
                Case "DocumentCount"
                    ' The icon is rebuilt before the repaint so the Info cell shows the new
                    ' document count.
                    CType(e.Item, cCaseDocket).SetDocketIcon()
                    columnCounter = eColumnNameFGCol.Info
                Case "ReferenceNumber"
                    columnCounter = eColumnNameFGCol.Counter
                Case "IsSealed"
                    columnCounter = eColumnNameFGCol.Counter
            End Select
            If columnCounter >= 0 AndAlso rowCounter >= fgDockets.Rows.Fixed Then
                Me.RefreshRow(rowCounter, False)
                fgDockets.Invalidate(rowCounter, columnCounter)
                fgDockets.Update()
            End If
            ' This check does not depend on the row being found, so the sorter can still
            ' reposition the docket.
            If columnCounter = CInt(_SortColumn) Then
                DocketSorter.ChangeCaseDocket(CType(e.Item, cCaseDocket), fgDockets.Rows.Fixed)
            End If
        End If
    End Sub
    ''' <summary>
    ''' When CasePetitionID is zero or more, only dockets that still list petition links are removed
    ''' here; the sorter entry goes first, then the grid row, and only when the computed row lies
    ''' between the fixed rows and the last row.
    ''' </summary>
    Private Sub HandleChildRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _case.ChildRemoved
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub
        If TypeOf e.ItemRemoved Is cCaseDocket Then
            If CasePetitionID < 0 OrElse DirectCast(e.ItemRemoved, cCaseDocket).CasePetitionCaseDockets.Count <> 0 Then
                Dim rowCounter As Integer = DocketSorter.IndexByCaseDocketID(e.ItemRemoved.ID) + fgDockets.Rows.Fixed
                If rowCounter >= fgDockets.Rows.Fixed AndAlso rowCounter < fgDockets.Rows.Count Then
                    DocketSorter.RemoveByCasedocketID(e.ItemRemoved.ID)
                    fgDockets.Rows.Remove(rowCounter)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies a sorter move to the grid; OldIndex and NewIndex are compared directly with the
    ''' grid's row range, so both must fall between the fixed rows and the last row.
    ''' </summary>
    Private Sub HandleCaseDocketMoved(ByVal sender As Object, ByVal e As CaseDocketMovedEventArgs) Handles _docketSorter.CaseDocketMoved
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub
        If (e.OldIndex <> e.NewIndex) AndAlso e.NewIndex >= fgDockets.Rows.Fixed AndAlso e.NewIndex <= (fgDockets.Rows.Count - 1) AndAlso e.OldIndex >= fgDockets.Rows.Fixed AndAlso e.OldIndex <= (fgDockets.Rows.Count - 1) Then   'just move the row
            ' Any exception inside is discarded, so a failed move never reaches the code that
            ' raised the event.
            Try
                Dim firstIndex As Integer = Math.Min(e.OldIndex, e.NewIndex)
                Dim lastIndex As Integer = Math.Max(e.OldIndex, e.NewIndex)
                ' Counters are captured in grid order before the move so they can be handed back
                ' afterwards. Example: moving row 2 to 5 with counters 10 to 13 leaves rows 2 to 5
                ' showing 10 to 13 again, with the moved docket now at 13.
                Dim counters As New List(Of Integer)
                For i As Integer = firstIndex To lastIndex
                    Dim rowDocket As cCaseDocket = TryCast(fgDockets.Rows(i).UserData, cCaseDocket)
                    If rowDocket IsNot Nothing Then counters.Add(rowDocket.FGRowCounter)
                Next
                Dim row1 As Row = fgDockets.Rows(e.OldIndex)
                Dim row2 As Row = fgDockets.Rows(e.NewIndex)
                ' Swaps the counters of the two end rows; rows between them are renumbered only in
                ' the pass below.
                If (row1.UserData IsNot Nothing) AndAlso (row2.UserData IsNot Nothing) Then
                    If (TypeOf row1.UserData Is cCaseDocket) AndAlso (TypeOf row2.UserData Is cCaseDocket) Then
                        Dim rownum As Integer = DirectCast(row1.UserData, cCaseDocket).FGRowCounter
                        DirectCast(row1.UserData, cCaseDocket).FGRowCounter = DirectCast(row2.UserData, cCaseDocket).FGRowCounter
                        DirectCast(row2.UserData, cCaseDocket).FGRowCounter = rownum
                        row1(eColumnNameFGCol.Counter) = DirectCast(row1.UserData, cCaseDocket).FGRowCounter
                        row2(eColumnNameFGCol.Counter) = DirectCast(row2.UserData, cCaseDocket).FGRowCounter
                    End If
                End If
                fgDockets.Rows.Move(e.OldIndex, e.NewIndex)
                ' Every row between the old and new positions takes back the counters in grid
                ' order, so rows shifted by the move also show their new positions.
                If counters.Count = lastIndex - firstIndex + 1 Then
                    For i As Integer = firstIndex To lastIndex
                        Dim rowDocket As cCaseDocket = DirectCast(fgDockets.Rows(i).UserData, cCaseDocket)
                        rowDocket.FGRowCounter = counters(i - firstIndex)
                        fgDockets.Rows(i)(eColumnNameFGCol.Counter) = rowDocket.FGRowCounter
                    Next
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Seals each selected docket whose Documents(0).Count(1) is positive; rows without a docket in
    ''' UserData are skipped. The ChildChanged handler repaints the Counter column when an IsSealed
    ''' change is reported.
    ''' </summary>
    Public Sub SealSelection()
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub

        Dim mydoc As cCaseDocket = Nothing
        For i As Integer = 0 To fgDockets.Rows.Count - 1
            If fgDockets.Rows(i).Selected = True Then
                mydoc = TryCast(fgDockets.Rows(i).UserData, cCaseDocket)
                If mydoc IsNot Nothing AndAlso mydoc.Documents(0).Count(1) > 0 Then
                    mydoc.IsSealed = True
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Same walk as SealSelection with the opposite value, under the same document-count condition.
    ''' </summary>
    Public Sub UnSealSelection()
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub

        Dim mydoc As cCaseDocket = Nothing
        For i As Integer = 0 To fgDockets.Rows.Count - 1
            If fgDockets.Rows(i).Selected = True Then
                mydoc = TryCast(fgDockets.Rows(i).UserData, cCaseDocket)
                If mydoc IsNot Nothing AndAlso mydoc.Documents(0).Count(1) > 0 Then
                    mydoc.IsSealed = False
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Refreshes the grid row of the docket a saved query header points to, but only when the
    ''' header belongs to this case, names the docket table (compared without regard to case) and
    ''' its source ID is in the loaded collection. Rows are searched linearly by docket ID and only
    ''' the first match is refreshed.
    ''' </summary>
    Private Sub HandleReportFinalized(ByVal sender As cQuerySaveHeader, ByVal e As EventArgs)
        If Me.IsDisposed OrElse Me.Disposing Then Exit Sub

        Dim qsh As cQuerySaveHeader = sender
        If qsh IsNot Nothing AndAlso CaseDockets IsNot Nothing AndAlso CaseDockets.ParentCase IsNot Nothing AndAlso CaseDockets.ParentCase.CaseID = qsh.CaseID AndAlso
            String.Compare(qsh.SourceTableName, "tblcasedocket", True) = 0 AndAlso CaseDockets.Contains(qsh.SourceTableID) Then
                Dim cd As cCaseDocket = CaseDockets.Item(qsh.SourceTableID)
                If cd IsNot Nothing Then
                    For i As Integer = 0 To fgDockets.Rows.Count - 1
                        Dim mydoc As cCaseDocket = TryCast(fgDockets.Rows(i).UserData, cCaseDocket)
                        If mydoc IsNot Nothing AndAlso mydoc.ID = cd.ID Then
                            Me.RefreshRow(i, False)
                            Exit For
                        End If
                    Next
                End If

        End If

    End Sub
    ''' <summary>
    ''' Clears every view-on-request entry of each selected docket; unlike sealing, there is no
    ''' document-count condition here.
    ''' </summary>
    Public Sub ResetVOROnSelection()
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub

        Dim mydoc As cCaseDocket = Nothing
        For i As Integer = 0 To fgDockets.Rows.Count - 1
            If fgDockets.Rows(i).Selected = True Then
                mydoc = TryCast(fgDockets.Rows(i).UserData, cCaseDocket)

                If mydoc IsNot Nothing Then
                    mydoc.ClearAllVORRequests()
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The main form's notification callback is attached only for the call to CompleteViewOnRequest
    ''' and detached in Finally, so it is not left on the docket even when completion throws.
    ''' </summary>
    Public Sub CompleteVOROnSelection()
        If fgDockets.IsDisposed OrElse fgDockets.Disposing Then Exit Sub

        Dim mydoc As cCaseDocket = Nothing
        For i As Integer = 0 To fgDockets.Rows.Count - 1
            If fgDockets.Rows(i).Selected = True Then
                mydoc = TryCast(fgDockets.Rows(i).UserData, cCaseDocket)

                If mydoc IsNot Nothing Then
                    Try
                        mydoc.SetSendVORNotification(AddressOf CourtGlobal.HandleToMainForm.SendVORNotification)
                        mydoc.CompleteViewOnRequest()
                    Finally
                        mydoc.SetSendVORNotification(Nothing)
                    End Try
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works on the first selected docket only; when any document in Documents(0) has an original
    ''' image the user must confirm, and answering No cancels the send.
    ''' </summary>
    Public Sub SendToRedaction()
        Dim cd As cCaseDocket = Me.GetCurrentDocket()
        If cd IsNot Nothing Then
            If cd.Documents(0).Where(Function(x) x.HasOriginalImage).ToList.Count > 0 Then
                Dim sb As New StringBuilder
                sb.AppendLine("One or more images on this docket have originals.")
                sb.AppendLine("The non-original version of the image will be sent to redaction unless you restore original.")
                sb.AppendLine("Do you wish to proceed?")

                If (MessageBox.Show(sb.ToString(), "Orginal Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No) Then
                    Exit Sub
                End If
            End If
            cd.SendToRedaction()
        End If
    End Sub
    ''' <summary>
    ''' Returns the docket of the first selected row in grid order; if that row has no cCaseDocket
    ''' in UserData the result is Nothing even when later selected rows carry one, and it is also
    ''' Nothing when no row is selected.
    ''' </summary>
    Public Function GetCurrentDocket() As cCaseDocket
        For Each r As Row In fgDockets.Rows
            If r.Selected Then
                Return TryCast(r.UserData, cCaseDocket)
            End If
        Next
        Return Nothing
    End Function
#End Region

End Class
