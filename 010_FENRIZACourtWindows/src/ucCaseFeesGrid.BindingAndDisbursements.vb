' Fills the fgFees grid from CaseFees and keeps the disbursement sub-grid in pnlFeeDisbursements
' pointed at the fee on the current grid row. BindData rebuilds the grid in one of two layouts:
' grouped, with per-category header and subtotal rows, or flat, ordered by CaseFeeID. It then
' calls LoadDisbursements for whatever row is current. The fields mbLoading, _refreshDisbursements
' and _reloadInterestDisbusrements carry state between these steps: BindData sets the disbursement
' refresh flag from CaseFees.ApplyInterest, and LoadDisbursements clears each flag after acting on
' it. RefreshRow swaps in an updated cCaseFee for the row holding a fee with the same ID.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Partial Public Class ucCaseFeesGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region "Member Variables"
#End Region
    ''' <summary>
    ''' Rebuilds every row from scratch, so it can run repeatedly: it clears old row UserData, cuts
    ''' the grid back to the header row and removes earlier subtotals before adding anything.
    ''' </summary>
    Public Sub BindData()
        ' drawDown is reset on each call so it reflects only the current CaseFees. It becomes true
        ' only when some fee has a non-empty FeeCategory and some fee, possibly a different one,
        ' has one of the four listed fee types.
        drawDown = False
        If Not CaseFees Is Nothing Then
            If (From x In CaseFees Where x.Fee.FeeCategory <> "").FirstOrDefault() IsNot Nothing Then
                If (From x In CaseFees Where x.Fee.FeeType = FeeTypes.ChargeInfraction OrElse x.Fee.FeeType = FeeTypes.ChargeSetFine OrElse x.Fee.FeeType = FeeTypes.CaseFee OrElse x.Fee.FeeType = FeeTypes.CaseInfraction).FirstOrDefault() IsNot Nothing Then
                    drawDown = True
                End If
            End If
        End If
        If Not CaseFees Is Nothing Then
            ' Nothing is bound when there is no parent case or the grid is being torn down, so the
            ' grid keeps its previous rows in that case.
            If Not CaseFees.ParentCase Is Nothing AndAlso Not fgFees.IsDisposed AndAlso Not fgFees.Disposing Then
                ' ApplyInterest decides whether LoadDisbursements refreshes the selected fee's
                ' disbursement collection once. mbLoading is held true for the whole rebuild and
                ' cleared only at the end.
                _refreshDisbursements = CaseFees.ApplyInterest
                mbLoading = True

                ' Builds the lookup for the ChargeCount column. Row 0 maps ID 0 to an empty label,
                ' so a fee with no charge shows blank. Each charge of the parent case maps its
                ' CaseChargeID to "Ct n"; for example, charge count 3 shows as "Ct 3".
                Dim NewTable As New DataTable
                Dim NewColumn As New DataColumn("CaseChargeID", GetType(Integer))
                NewTable.Columns.Add(NewColumn)
                NewColumn = New DataColumn("ChargeCount", GetType(String))
                NewTable.Columns.Add(NewColumn)
                Dim NewRow As DataRow = NewTable.Rows.Add()
                NewRow("CaseChargeID") = 0
                NewRow("ChargeCount") = String.Empty
                ' Sorting first makes the lookup list the charges in ChargeCount order.
                CaseFees.ParentCase.CaseCharges.Sort("ChargeCount")
                For Each Charge As cCaseCharge In CaseFees.ParentCase.CaseCharges
                    NewRow = NewTable.Rows.Add()
                    NewRow("CaseChargeID") = Charge.CaseChargeID
                    NewRow("ChargeCount") = "Ct " & Charge.ChargeCount.ToString()
                Next
                Dim DisplayColumns() As String = New String() {"ChargeCount"}
                Dim chargeDictionary As MultiColumnDictionary = New MultiColumnDictionary(NewTable, "CaseChargeID", DisplayColumns, 0)
                ' Cells using this style store Int32 charge IDs but display the dictionary's
                ' ChargeCount text.
                Dim chargeStyle As CellStyle = fgFees.Styles.Add("ChargeCount")
                chargeStyle.DataType = System.Type.GetType("System.Int32")
                chargeStyle.DataMap = chargeDictionary

                ' UserData is cleared before the row count drops to 1, so the old cCaseFee
                ' references are released; the one row left is the fixed header.
                For row As Integer = 0 To fgFees.Rows.Count - 1
                    fgFees.Rows(row).UserData = Nothing
                Next
                fgFees.Rows.Count = 1
                ' Each caption below is replaced only when the configured FieldQuestion differs
                ' from its FieldName; a missing default leaves the existing caption.
                Dim AssessedFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "Assessed")
                If AssessedFieldDefault IsNot Nothing Then
                    If AssessedFieldDefault.FieldName <> AssessedFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.Assessed).Caption = AssessedFieldDefault.FieldQuestion
                    End If
                End If
                Dim FineFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "BaseFineAmount")
                If FineFieldDefault IsNot Nothing Then
                    If FineFieldDefault.FieldName <> FineFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.FineAmount).Caption = FineFieldDefault.FieldQuestion
                    End If
                End If
                Dim TotalFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "TotalFee")
                If TotalFieldDefault IsNot Nothing Then
                    If TotalFieldDefault.FieldName <> TotalFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.TotalFee).Caption = TotalFieldDefault.FieldQuestion
                    End If
                End If
                Dim PaidFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "AmountPaid")
                If PaidFieldDefault IsNot Nothing Then
                    If PaidFieldDefault.FieldName <> PaidFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.AmountPaid).Caption = PaidFieldDefault.FieldQuestion
                    End If
                End If
                Dim OutstandingFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "AmountOutstanding")
                If OutstandingFieldDefault IsNot Nothing Then
                    If OutstandingFieldDefault.FieldName <> OutstandingFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.AmountOutstanding).Caption = OutstandingFieldDefault.FieldQuestion
                    End If
                End If
                Dim WaivedFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "WaivedAmount")
                If WaivedFieldDefault IsNot Nothing Then
                    If WaivedFieldDefault.FieldName <> WaivedFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.WaivedAmount).Caption = WaivedFieldDefault.FieldQuestion
                    End If
                End If
                Dim EffectiveDateFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "EffectiveDate")
                If EffectiveDateFieldDefault IsNot Nothing Then
                    If EffectiveDateFieldDefault.FieldName <> EffectiveDateFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.EffectiveDate).Caption = EffectiveDateFieldDefault.FieldQuestion
                    End If
                End If
                Dim DueDateFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "DueDate")
                If DueDateFieldDefault IsNot Nothing Then
                    If DueDateFieldDefault.FieldName <> DueDateFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.DueDate).Caption = DueDateFieldDefault.FieldQuestion
                    End If
                End If
                Dim LienDateDateFieldDefault As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseFee", "LienDate")
                If LienDateDateFieldDefault IsNot Nothing Then
                    If LienDateDateFieldDefault.FieldName <> LienDateDateFieldDefault.FieldQuestion Then
                        fgFees.Cols(FeeCols.LienDate).Caption = LienDateDateFieldDefault.FieldQuestion
                    End If
                End If

                ' Old subtotal rows are removed first so that a rebind does not stack totals.
                fgFees.Subtotal(AggregateEnum.Clear)
                ' The grouped layout hides the charge, outstanding, due, interest, lien and waived
                ' columns and shows DisburseTo. Rows are ordered by FeeCategory, then deposit fees
                ' first, then EffectiveDate, so each category is contiguous for the subtotal pass.
                If drawDown Then
                    fgFees.Cols(FeeCols.ChargeCount).Visible = False
                    fgFees.Cols(FeeCols.AmountOutstanding).Visible = False
                    fgFees.Cols(FeeCols.DueDate).Visible = False
                    fgFees.Cols(FeeCols.InterestDue).Visible = False
                    fgFees.Cols(FeeCols.LienAmount).Visible = False
                    fgFees.Cols(FeeCols.LienDate).Visible = False
                    fgFees.Cols(FeeCols.LienPercentage).Visible = False
                    fgFees.Cols(FeeCols.WaivedAmount).Visible = False
                    fgFees.Cols(FeeCols.DisburseTo).Visible = True
                    For Each fee In (From x In CaseFees Order By x.FeeCategory, x.DepositFee Descending, x.EffectiveDate)
                        AddFeeRow(fee)
                    Next
                    fgFees.AllowMerging = AllowMergingEnum.Custom
                    fgFees.SubtotalPosition = SubtotalPositionEnum.BelowData

                    ' Subtotals at level 0, grouping on column index 17 and summing column index
                    ' 9. A "Total {0}" row goes below each group because SubtotalPosition was
                    ' already set to BelowData.
                    fgFees.Subtotal(AggregateEnum.Sum, 0, 17, 17, 9, "Total {0}")
                    fgFees.SubtotalPosition = SubtotalPositionEnum.BelowData


                    fgFees.MergedRanges.Clear()


                    ' Runs only when data rows exist. It records where each category run begins
                    ' and locks down rows with no category but an AmountPaid value, leaving only
                    ' AmountPaid shown with a non-editable currency style.
                    If fgFees.Rows.Count > fgFees.Rows.Fixed Then
                        Dim newHeaderText As String = String.Empty
                        Dim previousHeaderText As String = String.Empty
                        Dim fileTypeGroupCollection As New SortedList(Of Integer, String)
                        Dim headerRanges As New List(Of CellRange)
                        For nRow As Integer = fgFees.Rows.Fixed To fgFees.Rows.Count - 1
                            If Not fgFees.Rows(nRow)(FeeCols.FeeCategory) Is Nothing Then
                                'We have a subtotal row.
                                newHeaderText = fgFees.Rows(nRow)(FeeCols.FeeCategory).ToString
                                ' The first data row always starts a group, even if its text
                                ' matches the empty previousHeaderText; later rows start one only
                                ' when the category text changes. Each key is the row index before
                                ' any header rows are inserted.
                                If newHeaderText <> previousHeaderText OrElse nRow = fgFees.Rows.Fixed Then
                                    fileTypeGroupCollection.Add(nRow, newHeaderText)
                                    previousHeaderText = newHeaderText
                                End If
                            Else
                                If Not fgFees.Rows(nRow)(FeeCols.AmountPaid) Is Nothing Then
                                    For nCol As Integer = 0 To fgFees.Cols.Count - 1
                                        If nCol = FeeCols.AmountPaid Then
                                            fgFees.SetCellStyle(nRow, nCol, "NoEditCurrency")

                                        Else
                                            fgFees.SetCellStyle(nRow, nCol, "NoCell")
                                        End If
                                    Next
                                End If
                            End If
                        Next
                        Dim insertIndex As Integer = -1
                        Dim nextRow As Row = Nothing
                        ' Groups are processed from last to first so the recorded indices of
                        ' earlier groups stay valid, because each insert only shifts the rows
                        ' below it.
                        For iGroup As Integer = fileTypeGroupCollection.Keys.Count - 1 To 0 Step -1
                            newHeaderText = fileTypeGroupCollection(fileTypeGroupCollection.Keys(iGroup))
                            insertIndex = fileTypeGroupCollection.Keys(iGroup)
                            nextRow = fgFees.Rows.Insert(insertIndex)
                            For nCol As Integer = 0 To fgFees.Cols.Count - 1
                                nextRow(nCol) = newHeaderText
                                fgFees.SetCellStyle(nextRow.Index, nCol, "Header")
                            Next
                            ' The merge uses the header's final position, since iGroup more
                            ' headers will be inserted above it. Example: groups recorded at rows
                            ' 1, 5 and 9 get header rows inserted at 9, 5 and 1, and merges on
                            ' rows 11, 6 and 1.
                            fgFees.MergedRanges.Add(fgFees.GetCellRange(insertIndex + iGroup, 0, insertIndex + iGroup, fgFees.Cols.Count - 1))
                        Next
                    End If
                Else
                    ' The flat layout sorts CaseFees itself in place by CaseFeeID, so the
                    ' collection's own order changes too.
                    fgFees.Cols(FeeCols.DisburseTo).Visible = False
                    CaseFees.Sort("CaseFeeID ASC")
                    For Each fee In CaseFees
                        AddFeeRow(fee)
                    Next
                End If
                ' Order matters: the fee rows come first, then the edit row, then the totals, then
                ' the disbursement panel for the row that ends up current.
                AddEditRow()
                SubTotalFees()
                LoadDisbursements()
                If CaseFees.Count() > 0 AndAlso drawDown Then
                    ' Only the grouped layout autosizes column indices 2 and 4.
                    fgFees.AutoSizeCols(2, 2, 0)
                    fgFees.AutoSizeCols(4, 4, 0)
                End If
                ' Stores the row that is current after the rebuild in miPreviousRow.
                miPreviousRow = fgFees.Row
                mbLoading = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Points the disbursement sub-grid at the fee on the current row, creating the sub-grid on
    ''' first use and disposing it when the current row holds no fee. The sub-grid is left alone
    ''' while it reports Updating.
    ''' </summary>
    Private Sub LoadDisbursements()
        If _CaseFeeDisbursmentsGrid Is Nothing OrElse Not _CaseFeeDisbursmentsGrid.Updating Then
            ' Painting is frozen for the swap and unfrozen at the end on every path past the
            ' Updating check.
            FreezePainting(Me, True)
            Dim fee As cCaseFee
            ' Row 0 is the fixed header, so only rows 1 to Count-1 are examined; with no such
            ' current row, the sub-grid is left as it is.
            If fgFees.Row >= 1 AndAlso fgFees.Row < fgFees.Rows.Count Then
                fee = CType(fgFees.Rows(fgFees.Row).UserData, cCaseFee)
                If Not fee Is Nothing Then
                    ' Both flags are one-shot: each is cleared after use, so only the first load
                    ' after it is set reads the data again.
                    If _refreshDisbursements Then
                        fee.CaseFeeDisbursements.Refresh()
                        _refreshDisbursements = False
                    End If
                    If _reloadInterestDisbusrements Then
                        _reloadInterestDisbusrements = False
                        ' Only disbursements of the Interest type are refreshed here, not the
                        ' whole collection.
                        For Each disbursement In fee.CaseFeeDisbursements
                            'should only have 1 Interest
                            If disbursement.FeeDisbursementType = FeeDisbursementTypes.Interest Then
                                disbursement.Refresh()

                            End If
                        Next
                    End If
                    If _CaseFeeDisbursmentsGrid Is Nothing Then
                        _CaseFeeDisbursmentsGrid = New ucCaseFeeDisbursementsGrid(fee)

                        _CaseFeeDisbursmentsGrid.Dock = DockStyle.Fill
                        pnlFeeDisbursements.Controls.Add(_CaseFeeDisbursmentsGrid)
                        ' Read-only is decided only when the sub-grid is created; reusing it for
                        ' another fee keeps the earlier setting.
                        _CaseFeeDisbursmentsGrid.ReadOnly = Not CurrentUser.Rights.CanAccess("UpdateCaseFees")
                    Else
                        _CaseFeeDisbursmentsGrid.CaseFee = fee
                    End If
                ElseIf Not _CaseFeeDisbursmentsGrid Is Nothing Then
                    ' A current row without a cCaseFee removes and disposes the sub-grid; the
                    ' group header rows inserted in BindData are such rows, since they get no
                    ' UserData. The next fee row then creates a fresh sub-grid.
                    Me.pnlFeeDisbursements.Controls.Clear()
                    _CaseFeeDisbursmentsGrid.Dispose()
                    _CaseFeeDisbursmentsGrid = Nothing
                End If
            End If
            FreezePainting(Me, False)
        End If
    End Sub
#Region "Methods"
    ''' <summary>
    ''' Matches rows by ID rather than by reference, so a reloaded copy of a fee replaces the stale
    ''' object in its row. Only the first matching row is updated, and a fee with no row is ignored.
    ''' The integer overload then redraws that row.
    ''' </summary>
    Public Sub RefreshRow(ByVal pCaseFee As cCaseFee)
        If Not Me.fgFees.Disposing AndAlso Not Me.fgFees.IsDisposed Then
            For Each nRow As Row In Me.fgFees.Rows
                If TypeOf nRow.UserData Is cCaseFee AndAlso
                    CType(nRow.UserData, cCaseFee).ID = pCaseFee.ID Then
                    nRow.UserData = pCaseFee
                    Me.RefreshRow(nRow.Index)
                    Return
                End If
            Next
        End If
    End Sub
#End Region
End Class
