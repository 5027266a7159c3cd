' Lets the user find citation batches, edit a batch's agency or county branch, print a batch
' summary, and finish eCitation batches by creating their cases. Search fills the batch grid cg
' from a search dialog and ties each row to its cBatch through the row's UserData. Selecting a row
' sets SelectedBatch, whose setter rebuilds the citation list fgCit. Double-clicking an eCitation
' batch creates a case for each citation that is not skipped, stamps the batch complete and then
' redraws the list. The form raises OpenReport and OpenCase and leaves printing through a report
' query, and opening cases, to whatever handles those events.
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtGlobals
Imports FENRIZA.Court.Business

Public Class frmBatchSearch

    ''' <summary>
    ''' Zero-based column positions, used for the CheckedOut hit test on double-click and for
    ''' writing the Remaining count back after a batch is finished.
    ''' </summary>
    Private Enum eCols
        BatchID = 0
        Sequence = 1
        Officer = 2
        OfficerSworn = 3
        MagistrateSworn = 4
        ECitation = 5
        Agency = 6
        CountyBranch = 7
        CreateDate = 8
        UploadDate = 9
        CompleteDate = 10
        Count = 11
        Remaining = 12
        CheckedOut = 13
        CheckOutBy = 14
        CheckOutDate = 15
    End Enum

    ''' <summary>
    ''' One-based column positions for the bound grid, where column 0 is the fixed column; column 1
    ''' holds the BatchID that Search uses to key rows back to their batches.
    ''' </summary>
    Private Enum ecolsB
        BatchID = 1
        Sequence = 2
        Officer = 3
        OfficerSworn = 4
        MagistrateSworn = 5
        ECitation = 6
        Agency = 7
        Branch = 8
        CreateDate = 9
        UploadDate = 10
        TotalCount = 11
        Remaining = 12
    End Enum


    ' Private Members
    Private _batch As cBatch
    ''' <summary>
    ''' Bold font for skipped citations, made once from cg's font by ShowCitations and reused on
    ''' every redraw; the Disposed handler releases it.
    ''' </summary>
    Private _skipFont As System.Drawing.Font

    Private Sub frmBatchSearch_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If _skipFont IsNot Nothing Then _skipFont.Dispose()
        _skipFont = Nothing
    End Sub

    ' Private Properties
    Private Property SelectedBatch() As cBatch
        Get
            Return _batch
        End Get
        Set(ByVal value As cBatch)
            ' The setter redraws fgCit at once, and ShowCitations reads SelectedBatch.Citations,
            ' so callers must assign a non-null batch.
            _batch = value
            ShowCitations()
        End Set
    End Property

#Region " Events "

#Region " Form "

    Public Event OpenReport(ByVal queryKey As String, ByVal batch As cBatch)
    Public Event OpenCase(ByVal caseID As Integer)

#End Region

#Region " Toolbar "

    Private Sub ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "search"
                Search()
            Case "print"
                PrintSummaryForSelectedBatch()
        End Select
    End Sub

#End Region

#Region " CitationGrid "

    Private Sub cg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles cg.AfterEdit
        If Me.cg.IsDisposed OrElse Me.cg.Disposing Then Exit Sub

        Dim batch As cBatch

        ' Get Selected Item
        batch = TryCast(Me.cg.Rows(e.Row).UserData, cBatch)
        If Not batch Is Nothing Then
            Select Case e.Col
                Case ecolsB.Agency
                    ' The agency comes from the combo list built in Load and is stored trimmed.
                    Dim txt As String = Me.cg.Rows(e.Row).Item(ecolsB.Agency).ToString.Trim

                    batch.Agency = txt

                Case ecolsB.Branch
                    Dim txt As String = Me.cg.Rows(e.Row).Item(ecolsB.Branch).ToString.Trim
                    ' If the typed code matches no county branch, the cell is put back to the
                    ' batch's current branch code, or to "NONE" when it has none, and Return skips
                    ' the save, so the batch keeps its branch.
                    If CourtGlobals.Globals.CountyBranches.GetByCountyBranchCode(Me.cg.Rows(e.Row).Item(ecolsB.Branch).ToString) Is Nothing Then
                        If batch.CountyBranchID > 0 AndAlso CourtGlobals.Globals.CountyBranches IsNot Nothing AndAlso CourtGlobals.Globals.CountyBranches.Item(batch.CountyBranchID) IsNot Nothing Then
                            Me.cg.Rows(e.Row).Item(ecolsB.Branch) = CourtGlobals.Globals.CountyBranches.Item(batch.CountyBranchID).CountyBranchCode
                            Return
                        Else
                            Me.cg.Rows(e.Row).Item(ecolsB.Branch) = "NONE"
                            Return
                        End If
                    End If
                    ' Reached only when the code was found, so this second lookup cannot return
                    ' Nothing.
                    batch.CountyBranchID = CourtGlobals.Globals.CountyBranches.GetByCountyBranchCode(Me.cg.Rows(e.Row).Item(ecolsB.Branch).ToString).CountyBranchID

            End Select

            ' Save Item and release pointer
            batch.Save()
            batch = Nothing
        End If

    End Sub

    Private Sub cg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles cg.BeforeEdit
        If Me.cg.IsDisposed OrElse Me.cg.Disposing Then Exit Sub

        Dim batch As cBatch

        ' Dont let the user edit the fixed rows.
        If e.Row < Me.cg.Rows.Fixed Then e.Cancel = True

        ' Get Selected Item
        batch = TryCast(Me.cg.Rows(e.Row).UserData, cBatch)
        If Not batch Is Nothing Then
            Select Case e.Col
                Case ecolsB.Agency
                    ' The edit goes ahead only if the override form returns True; every column
                    ' other than agency and branch is read-only.
                    e.Cancel = Not (CourtGlobals.Globals.ShowOverrideForm(batch.ToBaseItem, "Change Agency On Batch", "EditBatchAgency"))
                Case ecolsB.Branch
                    e.Cancel = Not (CourtGlobals.Globals.ShowOverrideForm(batch.ToBaseItem, "Change CountyBranch On Batch", "EditBatchCountyBranch"))
                Case Else
                    e.Cancel = True
            End Select
        End If

    End Sub

    Private Sub cg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cg.MouseDoubleClick
        If Me.cg.IsDisposed OrElse Me.cg.Disposing Then Exit Sub

        If cg.RowSel <= 0 Then Exit Sub

        ' A double-click inside the CheckedOut cell of the current row is ignored; anywhere else
        ' on a selected row it may finish the batch.
        Dim cellRect As Rectangle = Me.cg.GetCellRect(Me.cg.Row, eCols.CheckedOut)
        If cellRect.Contains(e.Location) = False Then

            Dim batch As cBatch = TryCast(Me.cg.Rows(Me.cg.RowSel).UserData, cBatch)

            If Not batch Is Nothing Then
                ' Only eCitation batches in a muni system are finished here; both sworn flags must
                ' be set and the batch must not be complete yet.
                If Globals.Settings.MuniSystem AndAlso batch.ECitationBatch = True Then
                    If Not batch.OfficerSworn OrElse Not batch.MagistrateSworn Then
                        ' If both flags are unset, one message names both; otherwise the message
                        ' names whichever party has not sworn.
                        If Not batch.OfficerSworn And Not batch.MagistrateSworn Then
                            MessageBox.Show("The Officer and the Magistrate have not sworn this batch, please choose another.", "Batch Not Sworn", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf batch.MagistrateSworn = False Then
                            MessageBox.Show("The Magistrate has not sworn this batch, please choose another.", "Batch Not Sworn", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ElseIf batch.OfficerSworn = False Then
                            MessageBox.Show("The Officer has not sworn this batch, please choose another.", "Batch Not Sworn", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                        batch = Nothing
                        Exit Sub
                    End If

                    ' A CompleteDate that differs from its default value means the batch was
                    ' already finished.
                    If batch.CompleteDate <> Nothing Then
                        MessageBox.Show("This batch is complete, please choose another.", "Batch Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    FinializeECitationBatch(batch)
                    ' Once the batch is finished, the grid's Remaining cell, the batch and its
                    ' citations are reloaded, and the batch is reselected so fgCit shows the new
                    ' case numbers.
                    Me.cg.Rows(Me.cg.RowSel)(eCols.Remaining) = batch.CitationCountNotComplete(0)
                    batch.Refresh()
                    batch.Citations.Refresh()

                    SelectedBatch = batch
                End If
            End If
        End If
    End Sub

    Private Sub cg_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles cg.SelChange
        ' Row 0 is the header, and rows without a batch in UserData are skipped, which keeps
        ' SelectedBatch from being set to Nothing.
        If Me.cg.RowSel <= 0 OrElse Me.cg.Rows(Me.cg.RowSel).UserData Is Nothing Then Exit Sub

        SelectedBatch = CType(Me.cg.Rows(Me.cg.RowSel).UserData, cBatch)

    End Sub

#End Region

#Region " CitationList "

    Private Sub fgCit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCit.DoubleClick
        ' Row 0 is the header row of fgCit.
        If Me.fgCit.Row <= 0 Then Exit Sub

        Dim citation As cCitation = CType(Me.fgCit.Rows(Me.fgCit.Row).UserData, cCitation)

        ' A citation opens a case only when it has a positive CaseID.
        If citation.CaseID > 0 Then
            RaiseEvent OpenCase(citation.CaseID)
        Else
            MessageBox.Show("Citation does not have a case number", "Case Number Missing", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

#End Region

#End Region

#Region " Methods "

    Public Sub New()

        ' This call is required by the Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Search()

        ' The dialog runs in citation-search mode and, on OK, hands back the matching batches; the
        ' results are ignored when it is cancelled.
        Using dialog As New frmBatch2(frmBatch2.eOpenMode.CitationSearch)

            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Using batches As cBatchs = dialog.Batches

                    If batches.Count = 0 Then
                        Me.Cursor = Cursors.Default

                        MessageBox.Show("There were no batches found for the search criteria", "0 Batches Found.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else

                        If Globals.Settings.MuniSystem Then
                            ' eCols.MagistrateSworn is 4 and eCols.ECitation is 5, so with the
                            ' ecolsB values these four lines toggle columns 4, 5 and 6, which are
                            ' the sworn and eCitation columns in ecolsB numbering.
                            cg.Cols(ecolsB.OfficerSworn).Visible = True
                            cg.Cols(eCols.MagistrateSworn).Visible = True
                            cg.Cols(eCols.ECitation).Visible = True
                            cg.Cols(ecolsB.ECitation).Visible = True
                        Else
                            cg.Cols(ecolsB.OfficerSworn).Visible = False
                            cg.Cols(eCols.MagistrateSworn).Visible = False
                            cg.Cols(eCols.ECitation).Visible = False
                            cg.Cols(ecolsB.ECitation).Visible = False
                        End If

                        Dim _batchitems As New CitationSearchItems(batches, False, False)

                        ' The grid binds to the item values, so any link back to a cBatch must be
                        ' restored by hand afterwards.
                        cg.DataSource = _batchitems.Select(Function(x) x.Value).ToList

                        For Each row As Row In Me.cg.Rows
                            If row.Index > 0 Then
                                ' Column 1 holds the BatchID; for example, a row showing 42 gets
                                ' the UserData of _batchitems(42), which is what later handlers
                                ' read as the row's cBatch.
                                row.UserData = _batchitems(Convert.ToInt32(row(1))).UserData
                            End If
                        Next

                    End If

                End Using

            End If

        End Using

    End Sub

    Private Sub PrintSummaryForSelectedBatch()
        If cg.RowSel <= 0 OrElse SelectedBatch Is Nothing Then Exit Sub

        ' Mark Report Name
        If Globals.Queries.Where(Function(t) t.QueryKey.Trim.ToLower = "citationbatchsummary").Count = 1 Then
            RaiseEvent OpenReport("citationbatchsummary", SelectedBatch)
        Else
            Print.PrintSummary(SelectedBatch)
        End If

    End Sub

    ''' <summary>
    ''' Shows a progress dialog and processes each citation with ECitationSkip False, so skipped
    ''' citations get no case. It stamps the batch complete only after every case has been created.
    ''' </summary>
    Private Function FinializeECitationBatch(ByVal tBatch As cBatch) As Boolean
        Dim StatusDialog As New DradaNo.frmStatus
        StatusDialog.Show()
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim tCase As New FENRIZA.Court.Business.cCase(CourtGlobals.Globals.Database, CourtGlobals.Globals)

            ' intCount is 0 only when every citation is skipped, and then the loop never runs, so
            ' the percentage below never divides by zero.
            Dim intCount As Integer = (tBatch.Citations.Where(Function(t) t.ECitationSkip = False).Count)
            Dim intCurr As Integer = 0

            For Each tCitation As cCitation In tBatch.Citations.Where(Function(t) t.ECitationSkip = False)
                ' double check that the citation has not been skipped
                intCurr += 1
                StatusDialog.lblStatus.Text = "Processing Case # " & intCurr & " of " & intCount
                ' Progress as a whole percentage; for example, citation 3 of 12 gives CInt(0.25 *
                ' 100) = 25.
                StatusDialog.pbStatus.Value = CInt((intCurr / intCount) * 100)
                StatusDialog.Refresh()

                ' Create A New Case Object for the Global Open Method
                tCase = Globals.OpenGlobalCase(tCitation.CaseID)

                ' The Finally closes the global case even when creating it or attaching its image
                ' throws; the exception then leaves the loop, and the batch is never marked
                ' complete.
                Try
                    ' Create Case
                    tCase.CreateNewCase()


                    ' Attach Citation Image
                    tCase.AddCitationImageToCase()

                Finally
                    ' Release Case
                    Globals.CloseGlobalCase(tCase, False)
                End Try

            Next

            ' Mark Complete
            tBatch.CompleteDate = Globals.Database.GetCurrentDateTime

            tBatch.Save()

            StatusDialog.Close()
            StatusDialog = Nothing

            MessageBox.Show("This eCitation Batch is now complete", "Batch Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return True


        Catch ex As Exception
            If Not StatusDialog Is Nothing Then StatusDialog.Close()
            StatusDialog = Nothing
            ' The error is rethrown with the original exception as its inner exception, after the
            ' progress dialog has been closed.
            Throw New Exception(ex.Message, ex)
        Finally
            ' StatusDialog is already Nothing after a normal close or the Catch, so it is closed
            ' only once, and the wait cursor is always reset.
            If Not StatusDialog Is Nothing Then StatusDialog.Close()
            StatusDialog = Nothing
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Function

    Private Sub ShowCitations()
        ' Keeps only the header row, so each call rebuilds the list from scratch.
        Me.fgCit.Rows.Count = 1

        ' Add a style to highlight skipped citations
        Dim style As CellStyle = Me.fgCit.Styles.Add("skipECitation")
        style.ForeColor = Color.Red
        If _skipFont Is Nothing Then _skipFont = New System.Drawing.Font(Me.cg.Font, FontStyle.Bold)
        style.Font = _skipFont

        For Each citation As cCitation In SelectedBatch.Citations
            Dim row = Me.fgCit.Rows.Add
            row.UserData = citation
            row.Item(0) = ""
            If citation.ECitationSkip = True Then
                ' Skipped citations show the citation number followed by the check digit and "
                ' (skip)", in red bold across columns 0 to 3, and column 1 is widened to fit.
                row.Item(1) = citation.CitationNumber & citation.CheckDigit.ToString & " (skip)"
                Me.fgCit.SetCellStyle(row.Index, 0, style)
                Me.fgCit.SetCellStyle(row.Index, 1, style)
                Me.fgCit.SetCellStyle(row.Index, 2, style)
                Me.fgCit.SetCellStyle(row.Index, 3, style)
                Me.fgCit.AutoSizeCol(1)
            Else
                row.Item(1) = citation.CitationNumber & citation.CheckDigit.ToString
            End If

            If citation.CaseID > 0 Then
                ' On eCitation batches, a case number containing "pend" (matched without regard to
                ' case) is shown blank rather than as that placeholder.
                If SelectedBatch.ECitationBatch AndAlso cCase.CaseNumberFromCaseID(citation.CaseID).Trim.ToLower.Contains("pend") Then
                    row.Item(2) = ""
                Else
                    row.Item(2) = cCase.CaseNumberFromCaseID(citation.CaseID)
                End If
            Else
                row.Item(2) = ""
            End If

            If citation.StatuteID > 0 Then
                Dim tStatute = Globals.Statutes.GetByStatuteID(citation.StatuteID)
                If Not tStatute Is Nothing Then
                    row.Item(3) = tStatute.ToString
                Else
                    row.Item(3) = ""
                End If
            Else
                row.Item(3) = ""
            End If

            ' Columns 4 and 5 stay blank until the citation has a completion date and a completing
            ' user, whose display name is loaded from a temporary cParty that is disposed after
            ' use.
            If citation.CompleteDate > Nothing Then
                row.Item(4) = citation.CompleteDate.ToString
            Else
                row.Item(4) = ""
            End If

            If citation.CompleteByUserID > 0 Then
                Using tUserParty As New cParty(Nothing, Nothing)
                    tUserParty.Load(citation.CompleteByUserID)
                    row.Item(5) = tUserParty.DisplayName
                End Using
            Else
                row.Item(5) = ""
            End If
        Next

    End Sub

#End Region

    Private Sub frmBatchSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sb As New StringBuilder
        ' The agency list is sorted by party code before it is read, so the combo shows codes in
        ' that order.
        CourtGlobals.Globals.PartyAgencies.Sort("PartyCode ASC")
        Dim tAgency As cParty = Nothing

        For i As Integer = 0 To CourtGlobals.Globals.PartyAgencies.Count - 1
            tAgency = CourtGlobals.Globals.PartyAgencies.Items(i)
            ' Only agencies flagged ShowInBatchScan are offered, joined with "|" because
            ' C1FlexGrid's ComboList separates its items that way, for example "A|B|C".
            If tAgency.ShowInBatchScan Then
                If sb.Length = 0 Then
                    sb.Append(tAgency.PartyCode)
                Else
                    sb.AppendFormat("|{0}", tAgency.PartyCode)
                End If
            End If
        Next
        tAgency = Nothing

        Me.cg.Cols(ecolsB.Agency).ComboList = sb.ToString

        ' The builder is cleared so it can be reused for the branch list, which takes every county
        ' branch in code order.
        sb.Length = 0
        CourtGlobals.Globals.CountyBranches.Sort("CountyBranchCode ASC")
        For Each bCountyBranch As cCountyBranch In CourtGlobals.Globals.CountyBranches
            If sb.Length = 0 Then
                sb.Append(bCountyBranch.CountyBranchCode)
            Else
                sb.AppendFormat("|{0}", bCountyBranch.CountyBranchCode)
            End If
        Next
        Me.cg.Cols(ecolsB.Branch).ComboList = sb.ToString
    End Sub
End Class
