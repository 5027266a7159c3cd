' Binds the fees control to a case and fills a transactions grid with that case's transactions.
' When a new case arrives, RefreshControl detaches the event handlers from the previous case and
' saves its fees. It then rereads the new case's fees, loads the transaction rows and attaches the
' handlers again. Each transaction row keeps its TransactionID in UserData. Clicking one of the
' three image columns uses that ID to open a detail report, a receipt report or the payment images
' dialog.
Imports C1.Win
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.CourtDataLayer
Imports FENRIZALib.Conversion

Partial Class ucCaseFeesGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Column indexes for the fees grid. Description is an alias that shares the value 4 with
    ''' FeeDescription.
    ''' </summary>
    Public Enum FeeCols As Integer
        RowInd = 0
        Assessed = 1
        FeeCode = 2
        ChargeCount = 3
        FeeDescription = 4
        FineAmount = 5
        TotalFee = 6
        LienAmount = 7
        InterestDue = 8
        AmountPaid = 9
        WaivedAmount = 10
        AmountOutstanding = 11
        EffectiveDate = 12
        DueDate = 13
        LienDate = 14
        LienPercentage = 15
        ChargeDescription = 16
        FeeCategory = 17
        DisburseTo = 18
        IndAmount = 19
        CheckNum = 20
        Description = FeeDescription
    End Enum

    ''' <summary>
    ''' Column positions in fgTransactions, with 0 as the fixed header column. Detail, Receipt and
    ''' Payment (8 to 10) hold only an icon and act as clickable links.
    ''' </summary>
    Private Enum eTransCol As Integer
        Fixed = 0
        TransactionID = 1
        ReceiptNumber = 2
        CashierDate = 3
        Cashier = 4
        ReceiptName = 5
        AmountPaid = 6
        Status = 7
        Detail = 8
        Receipt = 9
        Payment = 10
    End Enum

#Region "Transactions"
    ''' <summary>
    ''' Order matters here: handlers come off the old case and its fees are saved before _Case is
    ''' replaced, so the old case no longer raises events into this control. If pCase is not a
    ''' cCase, nothing is rebound and the base refresh is skipped.
    ''' </summary>
    Public Overrides Sub RefreshControl(ByVal pCase As SharedRemoting.FENRIZABaseClassItem)

        If (_Case IsNot Nothing) Then
            RemoveHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
            RemoveHandler _Case.CaseFees.NewChildSaved, AddressOf HandleNewChildSaved
            RemoveHandler _Case.CaseFees.ItemRemoved, AddressOf HandleItemRemoved
            RemoveHandler _Case.CaseFees.ItemAdded, AddressOf HandleItemAdded
            RemoveHandler _Case.ChildChanged, AddressOf HandleChildChanged
            _Case.CaseFees.Save()
        End If

        If TypeOf pCase Is cCase Then
            _Case = CType(pCase, cCase)

            If _Case IsNot Nothing Then
                _Case.CaseFees.Refresh() ' reread the Fees.
                ' ClassObject is assigned after Refresh, so the base collection control works on
                ' the reread fees.
                ClassObject = _Case.CaseFees
                SetGridColors(fgTransactions, "")
                BindTransactionData()

                ' Each handler is added once per call, after the matching removal above, so
                ' repeated refreshes do not stack duplicate handlers.
                AddHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
                AddHandler _Case.CaseFees.NewChildSaved, AddressOf HandleNewChildSaved
                AddHandler _Case.CaseFees.ItemRemoved, AddressOf HandleItemRemoved
                AddHandler _Case.CaseFees.ItemAdded, AddressOf HandleItemAdded
                AddHandler _Case.ChildChanged, AddressOf HandleChildChanged

                Me.SetupDisplay()

                ' The base refresh runs last, after the grids and display are prepared.
                MyBase.RefreshControl(pCase)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this returns a column index. For example, Row(eTransCol.Status) gives 7.
    ''' </summary>
    Private Function Row(ByVal peTransCol As eTransCol) As Integer
        Return CIntFromObj(peTransCol)
    End Function


    Private Sub BindTransactionData()
        ' Setting the count to 1 drops every data row and keeps only header row 0, so reloading
        ' never appends duplicates.
        Me.fgTransactions.Rows.Count = 1
        ' A CaseID of 0 skips loading and leaves the grid empty.
        If Me._Case.CaseID <> 0 Then
            Dim tbl As DataTable = Me._Case.GetTransactions(Nothing)


            Dim r As C1.Win.C1FlexGrid.Row
            Dim dr As DataRow

            ' For an empty table the upper bound is -1, so the loop body never runs.
            Dim lngRowCount As Integer = tbl.Rows.Count - 1
            For intRow As Integer = 0 To lngRowCount
                dr = tbl.Rows(intRow)
                r = Me.fgTransactions.Rows.Add
                ' The click handler reads this TransactionID back to decide which transaction to
                ' preview.
                r.UserData = CIntFromObj(dr("TransactionID"))

                ' The AmountPaid column shows the table's TotalFees field.
                r(Row(eTransCol.AmountPaid)) = CDecFromObj(dr("TotalFees"))
                r(Row(eTransCol.ReceiptNumber)) = CLngFromObj(dr("ReceiptNumber"))
                r(Row(eTransCol.CashierDate)) = CDateFromObj(dr("CashierDate"))
                r(Row(eTransCol.Cashier)) = dr("UserLogin").ToString
                r(Row(eTransCol.ReceiptName)) = dr("TransactionName").ToString
                r(Row(eTransCol.TransactionID)) = CIntFromObj(dr("TransactionID"))
                r(Row(eTransCol.Status)) = dr("Status").ToString


                ' The same document icon goes in all three action columns, and the click handler
                ' tells them apart by column.
                Me.fgTransactions.SetCellImage(r.Index,
                                               Row(eTransCol.Detail),
                                               My.Resources.Document_16)

                Me.fgTransactions.SetCellImage(r.Index,
                                               Row(eTransCol.Receipt),
                                               My.Resources.Document_16)

                Me.fgTransactions.SetCellImage(r.Index,
                                               Row(eTransCol.Payment),
                                               My.Resources.Document_16)
            Next
        End If
    End Sub
#End Region

#Region "Preview block"

    ''' <summary>
    ''' Loads the transaction by ID and runs the "TransactionDetail" query as a report with that
    ''' transaction as its base item, sent to the "screen" printer. The query's entered values are
    ''' then cleared so the next run starts empty. If the query is not found, nothing is shown.
    ''' </summary>
    Private Sub PreviewDetail(ByVal ID As Integer)
        Application.UseWaitCursor = True
        Try
            Dim oTransaction As New cTransaction(DataBaseShared,
                                                 GlobalsShared)
            oTransaction.Load(ID)

            Dim lQuery As cQuery = Globals.Queries.GetQueryByKey("TransactionDetail")

            If lQuery IsNot Nothing Then
                lQuery.AutoFinalize = True
                Dim rpt As IReport = bReport.CreateReport(lQuery, Nothing)
                rpt.AddBaseItem(oTransaction, True)
                rpt.PrinterName = "screen"
                Printing.Print(rpt, Me.ParentCase, Nothing, True, Nothing, False)
                lQuery.PreserveUserEnteredValues = False
                lQuery.ClearQueryFieldValues(False)
            End If

            lQuery = Nothing
        Catch ex As Exception
            ' The wait cursor is cleared before ShowError so the error message does not appear
            ' under a busy cursor. Finally clears it again on every path.
            Application.UseWaitCursor = False
            ShowError(ex, "")
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds a receipt preview. The query is "ReceiptByCaseID" when the transaction's first
    ''' document has an import text file document, and "Receipt" otherwise. The transaction is added
    ''' as the primary base item (True) and the parent case as a secondary one (False).
    ''' </summary>
    Private Sub PreviewReceipt(ByVal ID As Integer)
        Application.UseWaitCursor = True
        Try
            Dim oTransaction As New cTransaction(DataBaseShared,
                                                 GlobalsShared)
            oTransaction.Load(ID)

            Dim lQuery As cQuery = Nothing
            If oTransaction.Documents(0).GetImportTextFileDocument IsNot Nothing Then
                lQuery = Globals.Queries.GetQueryByKey("ReceiptByCaseID")
            Else
                lQuery = Globals.Queries.GetQueryByKey("Receipt")
            End If


            If lQuery IsNot Nothing Then
                lQuery.AutoFinalize = True
                Dim rpt As IReport = bReport.CreateReport(lQuery, Nothing)
                rpt.AddBaseItem(oTransaction.ToBaseItem, True)
                rpt.AddBaseItem(Me.ParentCase.ToBaseItem, False)
                rpt.PrinterName = "screen"

                Printing.Print(rpt, Me.ParentCase, Nothing, True, Nothing, False)
                ' Resetting the preserved and entered values keeps this run's inputs from carrying
                ' over to the next receipt preview.
                lQuery.PreserveUserEnteredValues = False
                lQuery.ClearQueryFieldValues(False)
            End If

            lQuery = Nothing
        Catch ex As Exception
            Application.UseWaitCursor = False
            ShowError(ex, "")
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Gathers every payment on the transaction and shows their images in a modal frmImageControl,
    ''' with actions and replacement turned off and the case search controls hidden.
    ''' </summary>
    Private Sub PreviewPaymentImages(ByVal ID As Integer)
        Using lTransaction As New cTransaction(DataBaseShared,
                                               GlobalsShared)
            lTransaction.Load(ID)

            If lTransaction Is Nothing Then Exit Sub

            ' Keys combine the payment's table name and ID, for example "<table name>|42" for
            ' payment 42. ListDictionary.Add throws ArgumentException if a key repeats.
            Dim lcolImages As New Collections.Specialized.ListDictionary
            For Each item As cTransactionPayment In lTransaction.TransactionPayments

                lcolImages.Add(item.GetTableName & "|" &
                               item.ID.ToString,
                               item
                               )
            Next

            Using frmImages As New frmImageControl(lcolImages,
                                                   ucImage.eActionMode.None,
                                                   ucImage.eReplaceMode.None
                                                   )
                frmImages.btnSearch.Visible = False
                frmImages.txtCaseNumber.Visible = False
                frmImages.lblUCN.Visible = False
                frmImages.btnSearch.Visible = False
                frmImages.ShowDialog()
            End Using
        End Using

    End Sub

#End Region

    ''' <summary>
    ''' Acts only on clicks in the Detail, Receipt or Payment column below the header row. The
    ''' transaction ID is taken from the selected row (RowSel), not from MouseRow. Finally resets
    ''' the wait cursor whichever branch ran.
    ''' </summary>
    Private Sub fgTransactions_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles fgTransactions.MouseClick

        Try
            Dim mouseRow As Integer = Me.fgTransactions.MouseRow
            Dim col As Integer = Me.fgTransactions.MouseCol

            If col = Row(eTransCol.Detail) OrElse
                col = Row(eTransCol.Receipt) OrElse
                col = Row(eTransCol.Payment) Then

                If mouseRow > 0 Then

                    Dim ID As Integer =
                        CIntFromObj(Me.fgTransactions.Rows(Me.fgTransactions.RowSel).UserData)

                    ' no transaction to display
                    If ID = 0 Then Exit Sub

                    ' Each branch first closes btnTransactions' drop-down, then opens the matching
                    ' preview for the transaction ID.
                    Select Case col
                        Case Row(eTransCol.Detail)
                            btnTransactions.HideDropDown()
                            Application.UseWaitCursor = True
                            PreviewDetail(CIntFromObj(ID))

                        Case Row(eTransCol.Receipt)
                            btnTransactions.HideDropDown()
                            Application.UseWaitCursor = True
                            PreviewReceipt(CIntFromObj(ID))

                        Case Row(eTransCol.Payment)
                            btnTransactions.HideDropDown()
                            PreviewPaymentImages(ID)
                    End Select

                End If
            End If
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows a hand cursor for data rows from column 7 (Status) onward. For example, hovering
    ''' Receipt (9) on row 3 gives a hand, while the header row keeps the default cursor.
    ''' </summary>
    Private Sub fg_MouseEnterCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgTransactions.MouseEnterCell
        If e.Col >= 7 AndAlso e.Row > 0 Then
            Me.fgTransactions.Cursor = Cursors.Hand
        End If
    End Sub

    Private Sub fg_MouseLeaveCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgTransactions.MouseLeaveCell
        ' The cursor is reset only when it is the hand, so any other cursor set on the grid is
        ' left alone.
        If Me.fgTransactions.Cursor = Cursors.Hand Then
            Me.fgTransactions.Cursor = Cursors.Default
        End If
    End Sub

End Class
