' Configures and drives the case fees grid: cell styles and editors for the fee columns, extra
' toolbar menu items, a dropdown that hosts the transactions grid, and optional display of the
' interest column. On load, CompleteToolbar, SetupDisplay (which ends by binding data and applying
' tool permissions) and CreateContainerControlsForToolBar run in that order. Collection and item
' events either rebind the whole grid or refresh one row and the subtotals. Each data row keeps
' its cCaseFee in UserData, and row lookups create that fee on demand. The
' _labelsmovedrightforInterest flag records whether the total labels are currently shifted for the
' interest column.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo
Imports FENRIZA.GalsaLix
Imports System.Runtime.InteropServices
Imports FENRIZA.Court.Business
Imports System.ComponentModel
Imports System.Drawing
Imports FENRIZALib.Conversion

Partial Public Class ucCaseFeesGrid
    Inherits FENRIZABaseCollectionUC

#Region "Public Properties"


    ''' <summary>
    ''' The getter returns False when the grid or its columns are missing or too few to include
    ''' InterestDue; amtCol is InterestDue + 1, so if InterestDue were 7 the grid would need at
    ''' least 8 columns.
    ''' </summary>
    Public Property ShowInterestField() As Boolean
        Get
            Dim amtCol As Integer = FeeCols.InterestDue + 1
            If fgFees Is Nothing OrElse fgFees.Cols Is Nothing OrElse fgFees.Cols.Count < amtCol Then
                Return False
            End If
            Return fgFees.Cols(FeeCols.InterestDue).Visible
        End Get

        Set(value As Boolean)
            If value Then
                fgFees.Cols(FeeCols.InterestDue).Visible = True
                ' The flag makes the shift happen once per state change, so setting True twice
                ' does not move the labels 140 pixels.
                If Not _labelsmovedrightforInterest Then
                    MoveLabelsBy70Pixels("RIGHT", FeeCols.InterestDue)
                    _labelsmovedrightforInterest = True
                End If
            Else
                fgFees.Cols(FeeCols.InterestDue).Visible = False
                If _labelsmovedrightforInterest Then
                    MoveLabelsBy70Pixels("LEFT", FeeCols.InterestDue)
                    _labelsmovedrightforInterest = False
                End If
            End If

            lblInterestDue.Visible = value

            ' Invalidate marks the grid for repainting and Update paints it at once, so the column
            ' change shows before the setter returns.
            fgFees.Invalidate()
            fgFees.Update()

        End Set
    End Property

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Any direction other than "RIGHT" (compared case-insensitively) shifts left by 70. A named
    ''' label at X=400 moves to 470 when shifting right and back to 400 when shifting left.
    ''' lblLine's width changes by the same 70.
    ''' </summary>
    Private Sub MoveLabelsBy70Pixels(RightOrLeft As String, fgcol As FeeCols)
        Dim DirectionForGrowth As Integer = 0
        If String.Compare(RightOrLeft, "RIGHT", True) = 0 Then DirectionForGrowth = 70 Else DirectionForGrowth = -70
        Dim AssessedAmountLabelsChoice As New List(Of String)
        AssessedAmountLabelsChoice.Add("lblTotalAssessedAmountPaid")
        AssessedAmountLabelsChoice.Add("lblTotalAmountPaid")
        AssessedAmountLabelsChoice.Add("lblTotalAssessedWaivedAmount")
        AssessedAmountLabelsChoice.Add("lblTotalWaivedAmount")
        AssessedAmountLabelsChoice.Add("lblTotalAssessedAmountOutstanding")
        AssessedAmountLabelsChoice.Add("lblTotalAmountOutstanding")

        ' The two interest labels move only when the column is LienAmount; ShowInterestField
        ' passes InterestDue, so those labels keep their position and only their z-order changes.
        If fgcol = FeeCols.LienAmount Then
            AssessedAmountLabelsChoice.Add("lblInterestDue")
            AssessedAmountLabelsChoice.Add("lblTotalAssessedInterestDue")
        End If
        Dim pointMove = New Point()
        ' Only labels that are direct children of Panel1 and whose names are in the list are
        ' moved; labels nested in other containers are not.
        For Each displayedControl As Control In Panel1.Controls
            If TypeOf (displayedControl) Is Label AndAlso AssessedAmountLabelsChoice.Contains(displayedControl.Name) Then
                pointMove = New Point(displayedControl.Location.X + DirectionForGrowth, displayedControl.Location.Y)
                displayedControl.Location = pointMove
            End If
        Next
        ' On growth the interest labels are brought to the front so they are not hidden; on shrink
        ' they go behind. lblLine is raised last so it stays on top in both cases.
        With lblLine
            .Width += DirectionForGrowth
            If DirectionForGrowth > 0 Then
                lblInterestDue.BringToFront()
                lblTotalAssessedInterestDue.BringToFront()
            Else
                lblInterestDue.SendToBack()
                lblTotalAssessedInterestDue.SendToBack()
            End If
            lblLine.BringToFront()
        End With

    End Sub

#End Region

#Region "Public Events"

    ''' <summary>
    ''' The fee collection is saved before the base save runs, and the base result is returned.
    ''' </summary>
    Public Overrides Function Save() As Integer
        CaseFees.Save()

        Return MyBase.Save
    End Function

    Public Overrides Sub Refresh()
        MyBase.Refresh()
        BindData()
    End Sub

    ''' <summary>
    ''' Occurs when an item is added to the collection
    ''' </summary>
    ''' <param name="sender">Object calling the method.</param>
    ''' <param name="e">Event Arguments object.</param>
    Private Sub HandleItemAdded(sender As Object, e As SharedRemoting.ItemAddedEventArgs)
        ' Account for Fee Edit Client side table to set table name, WHILE Avoiding the server refresh
        If TypeOf e.ItemAdded Is cCaseFee AndAlso e.ItemAdded.ID > 0 Then
            ' Only fees with a positive ID cause a rebind, so items added to the collection but
            ' not yet saved do not trigger a full grid refresh.
            BindData()
        End If
    End Sub

    ''' <summary>
    ''' A saved fee rebinds the whole grid, but a saved fee interest refreshes only the current row,
    ''' and only when the current row index is above 0.
    ''' </summary>
    Private Sub HandleNewChildSaved(sender As Object, e As SharedRemoting.ItemAddedEventArgs)
        'bug fix: that causes the drawdown status to repaint its visible control correctly.
        'use the clientside delegate to bind the data only.  Otherwise wastes time hitting the DB again.
        If TypeOf e.ItemAdded Is cCaseFee Then
            BindData()
        End If
        If TypeOf e.ItemAdded Is cCaseFeeInterest Then
            If fgFees.Row > 0 Then RefreshRow(fgFees.Row)
        End If

    End Sub

    Private Sub HandleItemRemoved(sender As Object, e As SharedRemoting.ItemRemovedEventArgs)
        ' Skipping the rebind while the control is disposing avoids rebuilding a grid that is
        ' being torn down.
        If TypeOf e.ItemRemoved Is cCaseFee AndAlso e.ItemRemoved.ID > 0 AndAlso (Not Disposing) Then
            BindData()
        End If
    End Sub

    ''' <summary>
    ''' Expects e.Item to be a cCaseFee, since CType throws otherwise. Nothing happens while
    ''' mbChangedOnGrid is set or while the fee is waiving disbursements; otherwise only that fee's
    ''' row and the subtotals are recalculated.
    ''' </summary>
    Private Sub ucCaseFeesGrid_BaseItemChanged(sender As Object, e As SharedRemoting.BaseItemChangedEventArgs) Handles Me.BaseItemChanged
        If Not mbChangedOnGrid AndAlso Not CType(e.Item, cCaseFee).WaivingAllFeeDisbursements AndAlso
            Not CType(e.Item, cCaseFee).WaivingFeeDisbursement Then
            RefreshRow(CType(e.Item, cCaseFee))
            SubTotalFees()
        End If
    End Sub
    Private Sub ucCaseFeesGrid_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If _Case IsNot Nothing Then
            ' Detaching the handler stops _Case from calling into this control after disposal, and
            ' clearing the field drops the reference.
            RemoveHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
        End If
        _Case = Nothing
    End Sub
    Private Sub CompleteToolbar()

        Dim tsmAdd As ToolStripMenuItem = Nothing

        ' Each item is added only when no item with its Name key exists, so running this more than
        ' once does not duplicate menu entries.
        If Not mnuAddFees.DropDownItems.ContainsKey("AddFee") Then
            tsmAdd = New ToolStripMenuItem("Add Fee")
            tsmAdd.Name = "AddFee"
            tsmAdd.ForeColor = Color.FromArgb(21, 66, 139)
            mnuAddFees.DropDownItems.Add(tsmAdd)
        End If
        If Not mnuAddFees.DropDownItems.ContainsKey("AddFeeGroup") Then
            tsmAdd = New ToolStripMenuItem("Add Fee Group")
            tsmAdd.Name = "AddFeeGroup"
            tsmAdd.ForeColor = Color.FromArgb(21, 66, 139)
            mnuAddFees.DropDownItems.Add(tsmAdd)
        End If

        If Not mnuAddFees.DropDownItems.ContainsKey("AddStatuteFees") Then
            tsmAdd = New ToolStripMenuItem("Add Statute Fees")
            tsmAdd.Name = "AddStatuteFees"
            tsmAdd.ForeColor = Color.FromArgb(21, 66, 139)
            mnuAddFees.DropDownItems.Add(tsmAdd)
        End If
    End Sub

    Private Sub ucCaseFeesGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'complete the toolbar with my specific menu items
        CompleteToolbar()

        'Setup the grid type of display
        SetupDisplay()

        'Create a panel, move the grid interior into the container.
        'then mover the container into the ropdown 
        CreateContainerControlsForToolBar()

    End Sub


    Private Sub CreateContainerControlsForToolBar()
        'added normally by designer to the Grid control which is the only thing in the dropdown items
        'The transaction dropdown is a viewing experience primarily.  
        'I just have to move my grid control

        If Me.btnTransactions.DropDownItems.Count = 0 Then
            Dim pnlComposite As New Panel()

            pnlComposite.Size = Me.fgTransactions.Size
            pnlComposite.Controls.Add(Me.fgTransactions)
            Me.fgTransactions.Location = New Point(0, 0)

            Dim controlhost As New ToolStripControlHost(pnlComposite)
            controlhost.AutoSize = True
            btnTransactions.DropDownItems.Add(controlhost)
        End If

    End Sub

    Private Sub CheckForCustomReportQuery()
        ' The button starts hidden and is shown only when a "Report" query exists for
        ' customFeesQueryKey. For a description of Fee Summary, the tooltip reads Run "Fee
        ' Summary" Report.
        btnFeesCustomReport.Visible = False
        Dim customQuery As cQuery = Globals.Queries.GetByQueryKeyQueryType(customFeesQueryKey, "Report")
        If customQuery IsNot Nothing Then
            btnFeesCustomReport.Visible = True
            btnFeesCustomReport.ToolTipText = "Run """ & customQuery.Description & """ Report" & ""
        End If
    End Sub

    Private Sub SetupDisplay()
        Try
            ' mbLoading is reset in Finally, so it is cleared even after the early return or an
            ' exception. Exceptions are shown through ShowError and are not rethrown.
            mbLoading = True
            If fgFees Is Nothing OrElse fgFees.IsDisposed OrElse fgFees.Disposing Then Return

            CheckForCustomReportQuery()


#Region "Configure the header Fixed Row"

            ' The foreground color matches the background, so text in cells using this style is
            ' invisible.
            Dim csNoCell As CellStyle = fgFees.Styles.Add("NoCell")
            csNoCell.Border.Style = BorderStyleEnum.None
            csNoCell.BackColor = Color.AliceBlue
            csNoCell.ForeColor = Color.AliceBlue

            'GRID  Change from individual to combo with rule editing box
            'apparently it only works when its on a grid! 
            'Bind the Grid to a FeeCode so that all is being done the same
            'And TAB out/away validations fire
            Dim dummyFee As New cCaseFee(Database, Globals)
            ' Takes its translation from the tblCaseFee FeeID field defaults and looks up against
            ' the fees of the parent case's court type. Init runs after all properties are set,
            ' and the editor is attached to the "FeeCode" style so cells using that style edit
            ' with it.
            Dim ecListCode As New FENRIZAIndTranslatedTextBox()   'CodeLookupCombobox
            With ecListCode
                .SetTranslationFromFieldDefaults("tblCaseFee", "FeeID")
                .FENRIZADisplayClassObject = CaseFees.ParentCase.CourtType.Fees
                .ShowMessageBoxOnError = False   'RULEBOX messages
                .FENRIZAShowLookupButton = True
                .FENRIZATabAfterLookup = True
                .BorderStyle = BorderStyle.None
                .Height = 20
                .Init()
            End With
            fgFees.Styles.Add("FeeCode").Editor = ecListCode


            ' A single date box instance serves as the editor for both the EffectiveDate and
            ' DueDate columns and their styles.
            Dim dtbEffectiveDate As New CourtDateBox
            dtbEffectiveDate.BorderStyle = BorderStyle.None
            fgFees.Cols("EffectiveDate").Editor = dtbEffectiveDate
            fgFees.Cols("DueDate").Editor = dtbEffectiveDate
            fgFees.Styles.Add("EffectiveDate").Editor = dtbEffectiveDate
            Dim csEffectiveDateReadOnly As CellStyle = fgFees.Styles.Add("EffectiveDateReadOnly")
            csEffectiveDateReadOnly.Border.Style = BorderStyleEnum.None
            csEffectiveDateReadOnly.BackColor = Color.AliceBlue
            csEffectiveDateReadOnly.DataType = Type.GetType("System.DateTime")
            csEffectiveDateReadOnly.Format = "MM/dd/yyyy"
            csEffectiveDateReadOnly.TextAlign = TextAlignEnum.RightCenter

            fgFees.Styles.Add("DueDate").Editor = dtbEffectiveDate

            ' "$#,##0.00" shows 1234.5 as $1,234.50. Deposit variants are bold, drawdown variants
            ' are red, and the NoEdit variants add the borderless AliceBlue background.
            Dim csCurrency As CellStyle = fgFees.Styles.Add("Currency")
            csCurrency.DataType = GetType(Decimal)
            csCurrency.Format = "$#,##0.00"
            csCurrency.TextAlign = TextAlignEnum.RightCenter

            Dim csCurrencyDeposit As CellStyle = fgFees.Styles.Add("CurrencyDeposit")
            csCurrencyDeposit.DataType = GetType(Decimal)
            csCurrencyDeposit.Format = "$#,##0.00"
            csCurrencyDeposit.Font = New Font(Me.Font, FontStyle.Bold)
            csCurrencyDeposit.TextAlign = TextAlignEnum.RightCenter

            Dim csNoEditCurrencyDeposit As CellStyle = fgFees.Styles.Add("NoEditCurrencyDeposit")
            csNoEditCurrencyDeposit.Border.Style = BorderStyleEnum.None
            csNoEditCurrencyDeposit.BackColor = Color.AliceBlue
            csNoEditCurrencyDeposit.DataType = GetType(Decimal)
            csNoEditCurrencyDeposit.Format = "$#,##0.00"
            csNoEditCurrencyDeposit.Font = New Font(Me.Font, FontStyle.Bold)
            csNoEditCurrencyDeposit.TextAlign = TextAlignEnum.RightCenter

            Dim csCurrencyDrawdown As CellStyle = fgFees.Styles.Add("CurrencyDrawdown")
            csCurrencyDrawdown.DataType = GetType(Decimal)
            csCurrencyDrawdown.Format = "$#,##0.00"
            csCurrencyDrawdown.ForeColor = Color.Red
            csCurrencyDrawdown.TextAlign = TextAlignEnum.RightCenter

            Dim csNoEditCurrencyDrawdown As CellStyle = fgFees.Styles.Add("NoEditCurrencyDrawdown")
            csNoEditCurrencyDrawdown.Border.Style = BorderStyleEnum.None
            csNoEditCurrencyDrawdown.BackColor = Color.AliceBlue
            csNoEditCurrencyDrawdown.DataType = GetType(Decimal)
            csNoEditCurrencyDrawdown.Format = "$#,##0.00"
            csNoEditCurrencyDrawdown.ForeColor = Color.Red
            csNoEditCurrencyDrawdown.TextAlign = TextAlignEnum.RightCenter

            Dim csNoEditCurrency As CellStyle = fgFees.Styles.Add("NoEditCurrency")
            csNoEditCurrency.Border.Style = BorderStyleEnum.None
            csNoEditCurrency.BackColor = Color.AliceBlue
            csNoEditCurrency.DataType = GetType(Decimal)
            csNoEditCurrency.Format = "$#,##0.00"
            csNoEditCurrency.TextAlign = TextAlignEnum.RightCenter

            ' "#,##0" shows 1234 as 1,234.
            Dim csCount As CellStyle = fgFees.Styles.Add("Count")
            csCount.DataType = GetType(Decimal)
            csCount.Format = "#,##0"
            csCount.TextAlign = TextAlignEnum.RightCenter

            Dim csNoEditString As CellStyle = fgFees.Styles.Add("NoEditString")
            csNoEditString.Border.Style = BorderStyleEnum.None
            csNoEditString.BackColor = Color.AliceBlue
            csNoEditString.DataType = GetType(String)

            Dim csNoEditDate As CellStyle = fgFees.Styles.Add("NoEditDate")
            csNoEditDate.Border.Style = BorderStyleEnum.None
            csNoEditDate.BackColor = Color.AliceBlue
            csNoEditDate.DataType = Type.GetType("System.DateTime")
            csNoEditDate.Format = "MM/dd/yyyy"
            csNoEditDate.TextAlign = TextAlignEnum.RightCenter

            Dim csNoEditPercentage As CellStyle = fgFees.Styles.Add("NoEditPercentage")
            csNoEditPercentage.Border.Style = BorderStyleEnum.None
            csNoEditPercentage.BackColor = Color.AliceBlue
            csNoEditPercentage.DataType = GetType(Decimal)
            ' The % specifier multiplies by 100, so 0.125 displays as 12.50 %.
            csNoEditPercentage.Format = "##0.00 %"
            csNoEditPercentage.TextAlign = TextAlignEnum.RightCenter

            Dim csHeader As CellStyle = fgFees.Styles.Add("Header")
            csHeader.Border.Style = BorderStyleEnum.None
            csHeader.BackColor = CourtConstants.Colors.Office2007Gradient2
            csHeader.ForeColor = CourtConstants.Colors.GroupBoxTextBlue
            csHeader.DataType = GetType(String)
            csHeader.TextAlign = TextAlignEnum.CenterCenter

            Dim csDisburseTo As CellStyle = fgFees.Styles.Add("DisburseTo")
            csDisburseTo.Border.Style = BorderStyleEnum.None
            csDisburseTo.BackColor = Color.AliceBlue
            csDisburseTo.ForeColor = Color.Blue
            csDisburseTo.DataType = GetType(String)

            Dim csNoEditDisburseTo As CellStyle = fgFees.Styles.Add("NoEditDisburseTo")
            csNoEditDisburseTo.Border.Style = BorderStyleEnum.None
            csNoEditDisburseTo.BackColor = Color.AliceBlue
            csNoEditDisburseTo.DataType = GetType(String)
            csNoEditDisburseTo.TextAlign = TextAlignEnum.LeftCenter
#End Region

            ' Data is bound only after every style exists, and tool permissions are then applied
            ' from the ReadOnly state.
            BindData()
            SetToolPermissions([ReadOnly])

        Catch exp As Exception
            ShowError(exp, "")
        Finally
            mbLoading = False
        End Try
    End Sub

    Public Sub ShowActiveCellFieldInfo()
        Dim dummy As cCaseFee = GetActiveCaseFee()
        ' Requires an active fee and a current column index above Cols.Fixed. Because
        ' GetActiveCaseFee may create a fee for an empty row, this can attach a new fee to that
        ' row.
        If dummy IsNot Nothing And fgFees.Col > fgFees.Cols.Fixed Then
            Dim fldInfo As New frmClassPropertyInfo
            fldInfo.ClassInfoControl.SelectedObject = dummy
            fldInfo.ClassInfoControl.SelectedField = fgFees.Cols.Item(fgFees.Col).Name
            fldInfo.ShowDialog()
            fldInfo.Dispose()
        End If
    End Sub

    Public Sub ShowActiveCellAudit()
        Dim dummy As cCaseFee = GetActiveCaseFee()
        If dummy IsNot Nothing And fgFees.Col > fgFees.Cols.Fixed Then
            ' The audit is looked up by the fee's table name, the current column's name and the
            ' fee ID.
            ShowAudit(dummy.GetTableName, fgFees.Cols.Item(fgFees.Col).Name, dummy.ID)
        End If
    End Sub

    Public Function GetActiveCaseFee() As cCaseFee
        Return GetCaseFeeFromRowIndex(fgFees.Row)
    End Function

    Public Function GetCaseFeeFromRowIndex(piIndex As Integer) As cCaseFee
        Dim retval As cCaseFee = Nothing
        ' Returns Nothing for fixed or out-of-range rows. With Rows.Fixed = 1 and Count = 5,
        ' indexes 0 and 5 give Nothing and 3 gives a fee. A new fee is stored in UserData so later
        ' calls return the same object.
        If piIndex >= fgFees.Rows.Fixed AndAlso piIndex < fgFees.Rows.Count Then
            If fgFees.Rows.Item(piIndex).UserData Is Nothing Then
                retval = CaseFees.CreateNew
                fgFees.Rows.Item(piIndex).UserData = retval
            Else
                retval = fgFees.Rows.Item(piIndex).UserData
            End If
        End If
        Return retval
    End Function
#End Region


    Private Sub fgFees_BeforeEdit(sender As Object, e As RowColEventArgs) Handles fgFees.BeforeEdit
        If fgFees.IsDisposed OrElse fgFees.Disposing Then Return
        ' Check number edits are never cancelled here.
        If e.Col = FeeCols.CheckNum Then
            Exit Sub
        End If

        Dim Fee As cCaseFee = TryCast(fgFees.Rows(e.Row).UserData, FENRIZA.Court.Business.cCaseFee)

        ' Rows without a cCaseFee in UserData are never cancelled. IndAmount and LienAmount are
        ' always blocked for fee rows.
        If Fee IsNot Nothing Then
            Select Case e.Col
                Case FeeCols.EffectiveDate
                    ' The effective date of an assessed fee is locked when the user has the
                    ' AssessedCaseFeeEffectiveDateReadOnly right and a role that is found and not
                    ' named "Administrator".
                    If Fee.Assessed Then
                        If CourtGlobal.CurrentUser.Rights.CanAccess("AssessedCaseFeeEffectiveDateReadOnly") Then
                            If Globals.Roles.GetByRoleID(CourtGlobal.CurrentUser.RoleID) IsNot Nothing AndAlso Globals.Roles.GetByRoleID(CourtGlobal.CurrentUser.RoleID).RoleName <> "Administrator" Then
                                e.Cancel = True
                            End If
                        End If

                    End If

                Case FeeCols.IndAmount
                    e.Cancel = True
                Case FeeCols.LienAmount
                    e.Cancel = True


            End Select
        End If
        Fee = Nothing
    End Sub


    Private Sub fgFees_MouseEnterCell(sender As Object, e As RowColEventArgs) Handles fgFees.MouseEnterCell
        Dim Fee As cCaseFee
        If fgFees.IsDisposed OrElse fgFees.Disposing Then Return
        'tooltip for code desc is visible on mouse over
        If e.Col = FeeCols.FeeCode AndAlso e.Row >= fgFees.Rows.Fixed Then
            ' Hovering over the fee code shows that row's Description cell as the tooltip; any
            ' other cell clears all tooltips.
            ToolTip1.SetToolTip(fgFees, CStrFromObj(fgFees.Rows(e.Row)(FeeCols.Description)))
        Else
            ToolTip1.RemoveAll()
        End If
        ' The cursor is changed only while the CheckNum column is visible; otherwise it is left as
        ' it is.
        If fgFees.Cols(FeeCols.CheckNum).Visible Then
            'CheckNumber Column Mouse Over allow drilldown to the check Admin screen
            If e.Col = FeeCols.CheckNum AndAlso e.Row >= fgFees.Rows.Fixed AndAlso
                fgFees.Rows(e.Row).UserData IsNot Nothing AndAlso
                TypeOf fgFees.Rows(e.Row).UserData Is cCaseFee Then
                Fee = fgFees.Rows(e.Row).UserData
                ' A Date compared with Nothing tests for its default value. The hand cursor
                ' therefore appears only for a check with a positive CheckID and neither a check
                ' date nor a void date set.
                If Fee.Check IsNot Nothing AndAlso Fee.Check.CheckID > 0 AndAlso
                    Fee.Check.CheckDate = Nothing AndAlso Fee.Check.VoidDate = Nothing Then
                    fgFees.Cursor = Cursors.Hand
                Else
                    fgFees.Cursor = Cursors.Default
                End If
            Else
                fgFees.Cursor = Cursors.Default
            End If
        End If
    End Sub

End Class
