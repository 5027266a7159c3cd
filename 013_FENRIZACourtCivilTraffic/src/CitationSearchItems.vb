' Builds a grid-ready dictionary of CitationSearchItem rows keyed by BatchID from a cBatchs
' collection. Each cBatch is copied field by field: Date.MinValue dates become empty nullable
' dates, a missing county branch shows as "NONE", and checkout logins are looked up through
' cParty. When isBatch2 is set, completed batches are dropped unless showCompleted is true, and
' the checkout columns are filled. Citation counts below zero are computed and cached back on the
' batch.
Imports FENRIZA.Court.Business

''' <summary>
''' Takes the batches from StartSearch and tuns them into 
''' CitationSearchItem for the grid
''' </summary>
Public Class CitationSearchItems
    Inherits Generic.Dictionary(Of Integer, CitationSearchItem)

    ''' <summary>
    ''' The completion filter applies only when isBatch2 is True. With isBatch2 False, every batch
    ''' with a positive BatchID is added, completed or not, and CompleteDate and the checkout
    ''' properties keep their defaults.
    ''' </summary>
    Public Sub New(batches As cBatchs, isBatch2 As Boolean, showCompleted As Boolean)

        Dim oParty As cParty
        Dim oItem As CitationSearchItem

        For Each cur As cBatch In batches
            oItem = New CitationSearchItem
            With oItem
                If isBatch2 Then
                    ' hide completed batches
                    If cur.CompleteDate <> Date.MinValue AndAlso showCompleted = False Then
                        ' Example: with CompleteDate set and showCompleted False, the batch is
                        ' skipped before any field is copied or the dictionary is touched.
                        Continue For
                    End If

                    If cur.CompleteDate = Date.MinValue Then
                        .CompleteDate = New Date?
                    Else : .CompleteDate = cur.CompleteDate
                    End If
                    ' CheckedOut comes from CheckOutDate alone, so a batch with a user ID but no
                    ' checkout date still reads as not checked out.
                    .CheckedOut = (cur.CheckOutDate <> Date.MinValue)
                    If cur.CheckOutByUserID > 0 Then
                        ' Each checked-out batch loads its own cParty just to read the login, one
                        ' load per batch, and the party is disposed right after.
                        oParty = New cParty(Nothing, Nothing)
                        oParty.Load(cur.CheckOutByUserID)
                        .CheckOutBy = oParty.UserLogin
                        oParty.Dispose()
                        oParty = Nothing
                    Else : .CheckOutBy = ""
                    End If
                    If cur.CheckOutDate <> Date.MinValue Then
                        .CheckOutDate = cur.CheckOutDate
                    Else : .CheckOutDate = New Date?
                    End If

                End If

                .UserData = cur
                .BatchID = cur.BatchID
                ' A count below zero means it has not been computed yet. The result is written
                ' back onto the cBatch, so later builds over the same batch objects reuse it
                ' instead of recounting.
                If cur.CitationsCount < 0 Then cur.CitationsCount = cur.CitationCount()
                If cur.CitationsCountNotComplete < 0 Then cur.CitationsCountNotComplete = cur.CitationCountNotComplete(0)
                .Sequence = cur.Sequence
                .CreateDate = cur.CreateDate
                .CitationsCount = cur.CitationsCount
                .CitationsCountNotComplete = cur.CitationsCountNotComplete
                .Agency = cur.Agency
                ' The three checks guard the lookup: a zero ID, a missing branch list or an
                ' unknown ID all give "NONE".
                If cur.CountyBranchID > 0 _
                AndAlso CourtGlobals.Globals.CountyBranches IsNot Nothing _
                AndAlso CourtGlobals.Globals.CountyBranches(cur.CountyBranchID) IsNot Nothing Then
                    .CountyBranch = CourtGlobals.Globals.CountyBranches(cur.CountyBranchID).CountyBranchCode
                Else : .CountyBranch = "NONE"
                End If
                ' A ScanCompleteDate at or below Date.MinValue leaves UploadDate empty.
                If cur.ScanCompleteDate > Date.MinValue Then
                    .UploadDate = cur.ScanCompleteDate
                Else
                    .UploadDate = New Date?
                End If
                ' The officer and sworn columns are filled only when MuniSystem is on; otherwise
                ' they keep False and Nothing.
                If CourtGlobals.Globals.Settings.MuniSystem Then
                    .OfficerName = cur.OfficerName()
                    .OfficerSworn = cur.OfficerSworn()
                    .MagistrateSworn = cur.MagistrateSworn()
                    .ECitationBatch = cur.ECitationBatch
                End If

                If isBatch2 Then
                    ' hide completed batches
                    If cur.CompleteDate <> Date.MinValue AndAlso showCompleted = False Then
                        Continue For
                    End If

                    If cur.CompleteDate = Date.MinValue Then
                        .CompleteDate = New Date?
                    Else : .CompleteDate = cur.CompleteDate
                    End If
                    .CheckedOut = (cur.CheckOutDate <> Date.MinValue)
                    If cur.CheckOutByUserID > 0 Then
                        oParty = New cParty(Nothing, Nothing)
                        oParty.Load(cur.CheckOutByUserID)
                        .CheckOutBy = oParty.UserLogin
                        oParty.Dispose()
                        oParty = Nothing
                    Else : .CheckOutBy = ""
                    End If
                    If cur.CheckOutDate <> Date.MinValue Then
                        .CheckOutDate = cur.CheckOutDate
                    Else : .CheckOutDate = New Date?
                    End If
                End If

            End With
            ' Batches with a BatchID of zero or less are left out, and a repeated BatchID makes
            ' Dictionary.Add throw ArgumentException.
            If oItem IsNot Nothing AndAlso oItem.BatchID > 0 Then
                Me.Add(oItem.BatchID, oItem)
            End If
            oItem = Nothing
        Next
    End Sub

End Class
