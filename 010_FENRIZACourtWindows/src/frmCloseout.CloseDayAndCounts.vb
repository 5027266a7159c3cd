' Runs a closeout screen for either a cashier or a supervisor (finance) closeout, chosen by
' mbSupervisorCloseout. It sets up the closeout and payment grids from per-table field defaults.
' It keeps the selected closeout object, its grid row and the cash and check text boxes in step,
' and it handles reconciling and closing the accounting date. RowColChange takes _Closeout from
' the selected row's UserData, the TextChanged handlers write amounts into it, and
' UpdateCloseoutRow copies it back into the row. The shared mbLoadingCloseouts flag stops handlers
' from acting on control changes that the code makes itself.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion

Partial Public Class frmCloseout
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region "Form Level Variables"

#End Region

#Region "Form Level Methods"

    ''' <summary>
    ''' Uses the field defaults for tblCloseout when the grid is named fgCloseouts (the name check
    ''' ignores case), and those for tblTransactionPayment otherwise. Each default that matches a
    ''' column sets that column's visibility, a cell style named after the field, a combo list or
    ''' data map, and a caption; then the whole grid is auto-sized.
    ''' </summary>
    Private Sub SetColumnDefaults(ByVal FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim myColumn As C1.Win.C1FlexGrid.Column = Nothing

        With FlexGrid
            Dim tableName As String = String.Empty
            If FlexGrid.Name.ToLower = "fgcloseouts" Then
                tableName = "tblCloseout"
            Else
                tableName = "tblTransactionPayment"
            End If

            Dim lcFieldDefaults As cFieldDefaults = CourtGlobal.Globals.FieldDefaults_GetByTablename(tableName)
            For Each lcFieldDefault As cFieldDefault In lcFieldDefaults
                Try
                    ' If looking up a column by this field name throws, the default is skipped; a
                    ' Nothing result is filtered out by the check below.
                    myColumn = .Cols(lcFieldDefault.FieldName)
                Catch
                    Continue For
                End Try

                If Not myColumn Is Nothing Then
                    myColumn.Visible = lcFieldDefault.FieldVisible

                    Dim myStyle As C1.Win.C1FlexGrid.CellStyle = FlexGrid.Styles.Add(lcFieldDefault.FieldName)
                    With myStyle
                        Select Case lcFieldDefault.FieldName.ToLower
                            Case "createdate", "modifydate"
                                ' Create and modify dates are shown as date and time with AM/PM
                                ' and are typed as strings for display.
                                .Format = "MM/dd/yyyy h:mm:ss tt"
                                .DataType = Type.GetType("System.String")
                        End Select

                        If lcFieldDefault.FieldReadOnly = True Then
                            .ForeColor = Color.Gray
                        End If

                        ' ComboListValue takes one of three forms. A leading "-" or "#" means a
                        ' database lookup, a value containing ";" means inline key;display pairs,
                        ' and anything else is passed to ComboList as written.
                        If lcFieldDefault.ComboListValue <> String.Empty Then
                            If lcFieldDefault.ComboListValue.Substring(0, 1) = "-" _
                                    OrElse lcFieldDefault.ComboListValue.Substring(0, 1) = "#" Then   'This is a Database Field Lookup
                                ' After the leading character, the segments are
                                ' table|key|display|clause, so "-T|K|D|W" gives laTables =
                                ' {"T","K","D","W"}. Segment 3 is placed between the FROM table
                                ' and ORDER BY, so at least four segments are needed.
                                Dim laTables As String() = Split(lcFieldDefault.ComboListValue.Substring(1), "|")
                                Dim ldtCombo As DataTable = Nothing

                                ' When the key and display columns are the same, a single DISTINCT
                                ' column is selected; otherwise both columns are selected. Either
                                ' way the rows are ordered by the display column.
                                If laTables(1) = laTables(2) Then   'Key Field = Display Field
                                    ldtCombo = CourtGlobal.Database.GetDataSet("SELECT DISTINCT " & laTables(1) & " FROM " & laTables(0) & _
                                        " " & laTables(3) & _
                                        " ORDER BY " & laTables(2), True).Tables(0)
                                Else                                'Key Field != Display Field, Show both in Grid
                                    ldtCombo = CourtGlobal.Database.GetDataSet("SELECT " & laTables(1) & "," & laTables(2) & _
                                        " FROM " & laTables(0) & _
                                        " " & laTables(3) & _
                                        " ORDER BY " & laTables(2), True).Tables(0)
                                End If

                                ' With "#" the first column becomes a pipe-prefixed list, so rows
                                ' with keys 3 and 7 give "|3|7". With "-" the stored key is mapped
                                ' to the display column.
                                If lcFieldDefault.ComboListValue.Substring(0, 1) = "#" Then
                                    'Id List Control
                                    Dim lcItems As New Text.StringBuilder
                                    For Each lcRow As DataRow In ldtCombo.Rows
                                        lcItems.Append("|")
                                        lcItems.Append(lcRow(0))
                                    Next

                                    .ComboList = lcItems.ToString()
                                Else
                                    'Regular combo list control
                                    Dim laDisplayColumns As String() = New String(0) {laTables(2)}
                                    Dim lcMCD As New C1.Win.C1FlexGrid.MultiColumnDictionary(ldtCombo, laTables(1), laDisplayColumns, 0)

                                    .DataMap = lcMCD
                                End If
                            ElseIf lcFieldDefault.ComboListValue.Contains(";") Then    'key value/pair combo
                                'KeyValue;DisplayValue
                                Dim laItems As String() = Split(lcFieldDefault.ComboListValue, "|")
                                ' For example, "1;Yes|0;No" becomes two rows with Int16 keys 1 and
                                ' 0, shown as Yes and No. Each item must be key;display, with a
                                ' key that converts with CShort.
                                Dim ldtCombo As New DataTable
                                ldtCombo.Columns.Add("KeyValue", Type.GetType("System.Int16"))
                                ldtCombo.Columns.Add("DisplayValue", Type.GetType("System.String"))

                                For lcItem As Integer = 0 To UBound(laItems)
                                    Dim laItem As String() = Split(laItems(lcItem), ";")
                                    Dim ldtRow As DataRow = ldtCombo.Rows.Add()
                                    ldtRow.Item("KeyValue") = CShort(laItem(0))
                                    ldtRow.Item("DisplayValue") = laItem(1)
                                Next

                                Dim laDisplayColumns As String() = New String(0) {"DisplayValue"}
                                Dim lcMCD As New C1.Win.C1FlexGrid.MultiColumnDictionary(ldtCombo, "KeyValue",
                                                                                         laDisplayColumns, 0)

                                .DataMap = lcMCD
                            Else
                                .ComboList = lcFieldDefault.ComboListValue
                            End If
                        End If

                        ' A non-empty FieldQuestion replaces the column's caption.
                        If lcFieldDefault.FieldQuestion <> String.Empty Then
                            myColumn.Caption = lcFieldDefault.FieldQuestion
                        End If
                    End With

                    ' Row 0 is the header, so the style covers rows 1 through the last row of this
                    ' column, and only when data rows exist.
                    If .Rows.Count > 1 Then
                        Dim myRange As C1.Win.C1FlexGrid.CellRange = .GetCellRange(1, myColumn.Index, .Rows.Count - 1,
                                                                                   myColumn.Index)
                        myRange.Style = myStyle
                    End If
                End If
            Next
        End With

        With FlexGrid
            .AutoSizeCols(0, 0, .BottomRow, .Cols.Count, 0, C1.Win.C1FlexGrid.AutoSizeFlags.None)
            .AutoSizeRows(0, 0, .BottomRow, .Cols.Count, 0, C1.Win.C1FlexGrid.AutoSizeFlags.None)

            ' After sizing, the current row is scrolled to the top when it lies below the first
            ' data row.
            If .Row > 1 Then .TopRow = .Row
        End With
    End Sub

    ''' <summary>
    ''' Reads the reconciled flag for the current level (supervisor or cashier), locks the amount
    ''' boxes and disables the payment location box once that level is reconciled. The checkbox is
    ''' disabled for a cashier once the supervisor has reconciled; otherwise it is enabled only
    ''' while the accounting date is open.
    ''' </summary>
    Private Sub SetEditMode()
        Dim lbReconciled As Boolean = False

        With _Closeout
            If mbSupervisorCloseout Then
                ' Assigning Checked raises CheckedChanged when the value actually changes, and
                ' that handler acts on it unless mbLoadingCloseouts is set.
                chkReconciled.Checked = .SupervisorReconciled
                lbReconciled = .SupervisorReconciled
            Else
                chkReconciled.Checked = .CashierReconciled
                lbReconciled = .CashierReconciled
            End If

            txtStartingCashAmount.ReadOnly = lbReconciled
            txtEndingCashAmount.ReadOnly = lbReconciled
            txtCheckCount.ReadOnly = lbReconciled
            txtCheckAmount.ReadOnly = lbReconciled
            PayLocCourtTranslatedTextBox.Enabled = Not lbReconciled

            If mbSupervisorCloseout = False And .SupervisorReconciled Then
                chkReconciled.Enabled = False
            Else
                chkReconciled.Enabled = _Closeouts.AccountingDate.Open
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies every named grid column from the closeout through FieldByName. A DateTime equal to
    ''' Date.MinValue counts as unset and is shown blank. The closeout is stored in UserData so that
    ''' RowColChange can get it back from the row.
    ''' </summary>
    Private Sub UpdateCloseoutRow(ByRef pcCloseout As cCloseout, ByRef pRow As C1.Win.C1FlexGrid.Row)
        For Each myColumn As C1.Win.C1FlexGrid.Column In fgCloseouts.Cols
            If myColumn.Name <> String.Empty Then
                If TypeOf pcCloseout.FieldByName(myColumn.Name) Is DateTime Then
                    If CDate(pcCloseout.FieldByName(myColumn.Name)) = Date.MinValue Then
                        pRow.Item(myColumn.Name) = String.Empty
                    Else
                        pRow.Item(myColumn.Name) = pcCloseout.FieldByName(myColumn.Name)
                    End If
                Else
                    pRow.Item(myColumn.Name) = pcCloseout.FieldByName(myColumn.Name)
                End If
            End If
        Next

        pRow.UserData = pcCloseout
    End Sub

    ''' <summary>
    ''' Does nothing if the accounting date is already closed. The manual path (pbAutoClose False)
    ''' first requires AllReconciled(True) and shows an error if it fails. The automatic path, used
    ''' after a reconcile, asks before closing. Either path needs permission and reconciliation at
    ''' the current level.
    ''' </summary>
    Private Sub CloseDay(Optional ByVal pbAutoClose As Boolean = True)
        If Not Me._Closeouts.AccountingDate.Closed Then
            If Not pbAutoClose AndAlso Not _Closeouts.AllReconciled(True) Then
                MessageBox.Show("The accounting date cannot be closed until all closeouts are finance reconciled.",
                                "Close Day Canceled", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Testing is now required for a supervisor only to close the accounting day.  This is to prevent
            '   other users from closing the accounting date when one other user is still query in the system.
            Dim lbCanClose = False
            ' When the OpenOrCloseAccountingDate right is defined, it decides who may close.
            ' Otherwise only a supervisor closeout may close the day.
            If CourtGlobal.Rights.Exists("OpenOrCloseAccountingDate") Then
                lbCanClose = CourtGlobal.Rights.CanAccess("OpenOrCloseAccountingDate") AndAlso
                             Me._Closeouts.AllReconciled(mbSupervisorCloseout)
            Else
                lbCanClose = mbSupervisorCloseout AndAlso Me._Closeouts.AllReconciled(mbSupervisorCloseout)
            End If

            If lbCanClose Then
                ' For example, when a cashier reconciles and the right is not defined, lbCanClose
                ' is False because mbSupervisorCloseout is False, so no prompt appears and the day
                ' stays open.
                If pbAutoClose Then
                    If MessageBox.Show("All closeouts are finance reconciled.  Do you want to " &
                                       "close the accounting day now?", "Close Day?", MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        'Close the day
                        Me._Closeouts.AccountingDate.CloseDay()
                    Else
                        'Do not close the day
                    End If
                Else
                    'Close the day
                    Me._Closeouts.AccountingDate.CloseDay()
                End If
            End If

            ' These run whether or not the day was closed, provided it was open on entry, so the
            ' checkbox state and the date display follow any change.
            SetEditMode()
            DisplayAccountingDate()
        End If
    End Sub

    ''' <summary>
    ''' Fills the cashier combo with "All" (empty value) followed by each cashier's login keyed by
    ''' party ID, sorted by display name. The combo is enabled only for cashier closeouts, and both
    ''' of its toolbar tools are hidden in every case.
    ''' </summary>
    Private Sub PopulateCashiers()
        Using lcCashierParties As cParties = cParty.GetCashierParties
            ' The current user is added when the cashier list does not contain their party ID, so
            ' they can be selected without being returned as a cashier.
            If Not lcCashierParties.Contains(CourtGlobal.DataLayer.CurrentUser.PartyID) Then
                Dim lcCurrentUser As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                lcCurrentUser.Load(CourtGlobal.DataLayer.CurrentUser.PartyID)
                lcCashierParties.Add(lcCurrentUser)
            End If

            lcCashierParties.Sort("DisplayName")

            ccCashierBy.Items.Clear()
            ccCashierBy.Items.Add(New FENRIZAListBoxItem("All", ""))
            For Each lcCashier As cParty In lcCashierParties
                ccCashierBy.Items.Add(
                        New FENRIZAListBoxItem(lcCashier.UserLogin, lcCashier.PartyID.ToString))
            Next
        End Using

        ccCashierBy.DisplayMember = "Text"
        ccCashierBy.ValueMember = "Value"
        ccCashierBy.SelectedIndex = 0
        ccCashierBy.Enabled = Not Me.mbSupervisorCloseout
        utmMain.Tools("ccCashierBy").SharedProps.Visible = False
        utmMain.Tools("Cashier By").SharedProps.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the department combo with "All" (empty value) followed by departments sorted by
    ''' description. Only supervisor closeouts can see and use the combo and its label.
    ''' </summary>
    Private Sub PopulateDepartments()
        Using lcDepartments As cDepartments = CourtGlobal.Globals.Departments
            lcDepartments.Sort("DepartmentDescription")

            ccDepartment.Items.Clear()
            ccDepartment.Items.Add(New FENRIZAListBoxItem("All", ""))
            For Each lcDepartment As cDepartment In lcDepartments
                ccDepartment.Items.Add(
                        New FENRIZAListBoxItem(lcDepartment.DepartmentDescription, lcDepartment.DepartmentID.ToString))
            Next
        End Using

        ccDepartment.DisplayMember = "Text"
        ccDepartment.ValueMember = "Value"
        ccDepartment.SelectedIndex = 0
        ccDepartment.Enabled = Me.mbSupervisorCloseout
        utmMain.Tools("ccDepartment").SharedProps.Visible = Me.mbSupervisorCloseout
        utmMain.Tools("lblDepartment").SharedProps.Visible = Me.mbSupervisorCloseout
    End Sub

    ''' <summary>
    ''' Returns the selected cashier's value, or the current user ID when "All" (empty value) is
    ''' selected, nothing is selected, or the value fails to convert; conversion errors are
    ''' swallowed.
    ''' </summary>
    Private Function GetCashierByUserID() As Integer
        Dim lcListItem As FENRIZAListBoxItem = Nothing
        Dim lnCashierByUserID As Integer = CourtGlobal.DataLayer.CurrentUserID

        Try
            lcListItem = CType(ccCashierBy.SelectedItem, FENRIZAListBoxItem)
            If lcListItem IsNot Nothing AndAlso Not String.IsNullOrEmpty(lcListItem.Value) Then
                lnCashierByUserID = CInt(lcListItem.Value)
            End If
        Catch
        End Try

        Return lnCashierByUserID
    End Function

    ''' <summary>
    ''' Returns the selected department ID, or 0 for "All", for no selection, or when the value
    ''' fails to convert.
    ''' </summary>
    Private Function GetDepartmentID() As Integer
        Dim lcListItem As FENRIZAListBoxItem = Nothing
        Dim lnDepartmentID As Integer = 0

        Try
            lcListItem = CType(ccDepartment.SelectedItem, FENRIZAListBoxItem)
            If lcListItem IsNot Nothing AndAlso Not String.IsNullOrEmpty(lcListItem.Value) Then
                lnDepartmentID = CInt(lcListItem.Value)
            End If
        Catch
        End Try

        Return lnDepartmentID
    End Function

    ''' <summary>
    ''' Builds the over/short message in the label's Tag and shows the label when either amount is
    ''' off. With both off, the Tag reads "The closeout cash amount entered is off. The closeout
    ''' check amount entered is off." plus a new line asking for supervisor review. With neither
    ''' off, the Tag is empty.
    ''' </summary>
    Private Sub SetErrorText(cash As Boolean, check As Boolean)
        Dim errorText As String = String.Empty

        ' If(cash, True, check) gives the same result as cash OrElse check.
        OverShortErrorLabel.Visible = If(cash, True, check)
        If cash Then errorText &= "The closeout cash amount entered is off."
        If check Then
            If Not String.IsNullOrEmpty(errorText) Then errorText &= " "
            errorText &= "The closeout check amount entered is off."
        End If
        If OverShortErrorLabel.Visible Then errorText &= vbCrLf & "Please review the entered values with your supervisor."

        OverShortErrorLabel.Tag = errorText
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Sets the closeout icon on this form's MDI tab the first time the form is activated inside
    ''' the main window, and leaves an existing image alone. The cast assumes the MDI parent is
    ''' frmMain.
    ''' </summary>
    Private Sub frmCloseout_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        If Me.MdiParent IsNot Nothing Then
            Dim myTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = CType(Me.MdiParent, frmMain).utMDI.TabFromForm(Me)
            If myTab IsNot Nothing AndAlso myTab.Settings.TabAppearance.Image Is Nothing Then
                myTab.Settings.TabAppearance.Image = My.Resources.Closeout_24
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the current closeout only if it has a closeout date, then disposes it and clears the
    ''' field. The over/short timer is stopped and disposed as well.
    ''' </summary>
    Private Sub frmCloseout_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) _
            Handles Me.FormClosing
        If _Closeout IsNot Nothing Then
            If _Closeout.CloseoutDate <> Date.MinValue Then
                _Closeout.Save()
            End If

            _Closeout.Dispose()
            _Closeout = Nothing
        End If

        CashOrCheckOverOrShorTimer.Stop()
        CashOrCheckOverOrShorTimer.Dispose()
    End Sub

    Private Sub frmCloseout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Taking the date part of the server time drops the time of day.
        Me.pdbCloseoutDate.Value = CDate(CourtGlobal.DataLayer.DataBase.GetCurrentDateTime() _
                .Date)

        ' With the accounting-date right defined, the open/close button needs both a supervisor
        ' closeout and access to that right; without it, the supervisor flag alone decides.
        If CourtGlobal.Rights.Exists("OpenOrCloseAccountingDate") Then
            If mbSupervisorCloseout AndAlso
               CourtGlobal.Rights.CanAccess("OpenOrCloseAccountingDate") Then
                btnOpenCloseDay.Visible = True
            Else
                btnOpenCloseDay.Visible = False
            End If
        Else
            btnOpenCloseDay.Visible = mbSupervisorCloseout
        End If

        Dim dbQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("IFAS_AR_StartJob", "Export")

        If dbQuery Is Nothing = False Then
            ' The export tool is shown only when its export query exists, and then it follows the
            ' open/close button's visibility.
            utmMain.Tools("IFAS Export").SharedProps.Visible = btnOpenCloseDay.Visible
        Else
            utmMain.Tools("IFAS Export").SharedProps.Visible = False
        End If

        PopulateCashiers()
        PopulateDepartments()
        CourtGlobal.PopulateFormsOnToolbar(utmMain, "Closeout", 0)

        ' The payment location controls appear only when the CashierPaymentLocations lookup group
        ' exists.
        Dim lbPayLocCourtTranslatedTextBox As Boolean = CourtGlobal.Globals.Lookups _
            .LookupGroupExists("CashierPaymentLocations")
        Me.PayLocLabel.Visible = lbPayLocCourtTranslatedTextBox
        Me.PayLocCourtTranslatedTextBox.Visible = lbPayLocCourtTranslatedTextBox

        OverShortErrorLabel.Tag = String.Empty
        CashOrCheckOverOrShorTimer.Start()
    End Sub

    ''' <summary>
    ''' Closes the day through the manual path when the date is open, and reopens it by clearing the
    ''' closer and close date when it is not. The accounting date is saved in both cases, even when
    ''' closing was refused.
    ''' </summary>
    Private Sub btnOpenCloseDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnOpenCloseDay.Click
        With _Closeouts.AccountingDate
            If .Open Then
                CloseDay(False)
            Else
                .CloseByID = 0
                .CloseDate = Date.MinValue

                ' SetEditMode reads AccountingDate.Open, so it runs after the close fields are
                ' cleared.
                SetEditMode()
                DisplayAccountingDate()
            End If

            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Ignored while mbLoadingCloseouts is set. Checking reconciles the closeout at the current
    ''' level and may offer to close the day; unchecking unreconciles it. Disallowed changes undo
    ''' the checkbox under the flag. The closeout is saved and its grid row refreshed, and status
    ''' and edit mode are refreshed even when no closeout is selected.
    ''' </summary>
    Private Sub chkReconciled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkReconciled.CheckedChanged
        If Not mbLoadingCloseouts Then
            If _Closeout IsNot Nothing Then
                _Closeout.RefreshReconciledFields()

                If chkReconciled.Checked Then
                    If mbSupervisorCloseout AndAlso
                       Not _Closeout.CashierReconciled Then
                        If MessageBox.Show(
                                "This closeout is not user reconciled." & vbCrLf &
                                "Closeouts cannot be finance reconciled until they are user reconciled." & vbCrLf &
                                "Do you want to reconcile the user closeout now?",
                                "Reconcile User Closeout?", MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            ' The cashier-level reconcile runs first; execution then falls through
                            ' to the supervisor-level reconcile below.
                            _Closeout.Reconcile(False)
                        Else
                            ' The flag keeps the reverted Checked value from re-entering this
                            ' handler's logic.
                            mbLoadingCloseouts = True
                            chkReconciled.Checked = Not chkReconciled.Checked
                            mbLoadingCloseouts = False
                            MessageBox.Show("Reconcile finance closeout canceled.", "Reconcile Canceled",
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If

                    _Closeout.Reconcile(mbSupervisorCloseout)
                    CloseDay()
                Else
                    ' A cashier may not undo a finance reconciliation, so the box is forced back
                    ' to checked.
                    If Not mbSupervisorCloseout AndAlso _Closeout.SupervisorReconciled Then
                        MessageBox.Show("This closeout is finance reconciled and cannot be unreconciled.",
                                        "Closeout Finance Reconciled", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        mbLoadingCloseouts = True
                        chkReconciled.Checked = True
                        mbLoadingCloseouts = False
                        Exit Sub
                    Else
                        _Closeout.Unreconcile(mbSupervisorCloseout)
                    End If

                    If Not mbSupervisorCloseout Then
                        ' After a cashier unreconciles, the closeout reloads its unreconciled
                        ' payments.
                        _Closeout.LoadUnreconciledPayments()
                    End If
                End If

                _Closeout.Save()
                ' This assumes the grid's current row is the one holding _Closeout, which
                ' RowColChange keeps true.
                UpdateCloseoutRow(_Closeout, fgCloseouts.Rows(fgCloseouts.Row))
            End If

            UpdateCloseoutStatus()
            SetEditMode()
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited cell back into the current closeout by column name.
    ''' </summary>
    Private Sub fgCloseouts_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
            Handles fgCloseouts.AfterEdit
        Dim myRow As C1.Win.C1FlexGrid.Row = fgCloseouts.Rows(e.Row)
        Dim myColumn As C1.Win.C1FlexGrid.Column = fgCloseouts.Cols(e.Col)

        If _Closeout IsNot Nothing Then
            _Closeout.FieldByName(myColumn.Name) = myRow.Item(myColumn.Name)
        End If
    End Sub

    Private Sub fgCloseouts_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles fgCloseouts.RowColChange
        ' miRow remembers the last row, so moving between columns does not reload, and row 0 (the
        ' header) is never loaded. The flag stays set while DisplayCloseout fills the text boxes,
        ' so their TextChanged handlers do not write back into the closeout.
        If Not mbLoadingCloseouts Then
            mbLoadingCloseouts = True

            If miRow <> fgCloseouts.Row AndAlso fgCloseouts.Row > 0 Then
                _Closeout = CType(fgCloseouts.Rows(fgCloseouts.Row).UserData, cCloseout)
                Me.CloseoutContainerControl.ClassObject = _Closeout
                DisplayCloseout()
                LoadTransactionPayments()
                txtStartingCashAmount.Focus()
            End If

            miRow = fgCloseouts.Row
            mbLoadingCloseouts = False
        End If
    End Sub

    ''' <summary>
    ''' Requires both boxes to be numeric once "$" is removed. Total cash is ending minus starting,
    ''' and over/short is total minus SystemCash. For example, starting $100.00, ending $350.00 and
    ''' SystemCash 245 give a total of $250.00 and $5.00 over, which shows the error label. The
    ''' values are then stored and the row refreshed.
    ''' </summary>
    Private Sub CashAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtStartingCashAmount.TextChanged, txtEndingCashAmount.TextChanged
        ' The amounts are shown with "$", which is read without it (as lblCheckOverShort below).
        Dim lStarting As String = txtStartingCashAmount.Text.Replace("$", "")
        Dim lEnding As String = txtEndingCashAmount.Text.Replace("$", "")
        If Not mbLoadingCloseouts AndAlso IsNumeric(lStarting) AndAlso
           IsNumeric(lEnding) Then
            lblTotalCash.Text = (CDec(lEnding) - CDec(lStarting)) _
                    .ToString("$#,###,##0.00")

            Dim lcCashOverShort As Decimal = (CDec(lEnding) - CDec(lStarting) _
                                              - _Closeout.SystemCash)
            lblCashOverShort.Text = lcCashOverShort.ToString("$#,###,##0.00")

            ' The check over/short is read back from its label, so that label must hold a number
            ' once "$" is removed.
            SetErrorText(lcCashOverShort <> 0, Convert.ToDecimal(lblCheckOverShort.Text.Replace("$", "")) <> 0)

            With _Closeout
                .StartingCash = CDec(lStarting)
                .EndingCash = CDec(lEnding)
                ' TotalCash is parsed from the formatted label, so it is rounded to the two places
                ' shown.
                .TotalCash = CDec(lblTotalCash.Text.Replace("$", ""))

                .UpdateOverShort()
            End With

            If fgCloseouts.Row > 0 Then
                UpdateCloseoutRow(_Closeout, fgCloseouts.Rows(fgCloseouts.Row))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reformatting the text as currency raises the TextChanged handlers above, which remove "$"
    ''' before parsing.
    ''' </summary>
    Private Sub DecimalTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtStartingCashAmount.Leave, txtEndingCashAmount.Leave, txtCheckAmount.Leave
        DirectCast(sender, TextBox).Text = CDecFromObj(DirectCast(sender, TextBox).Text) _
            .ToString("$#,##0.00")
    End Sub

    Private Sub txtCheckCount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtCheckCount.Leave
        ' Reformats the count with thousands separators, so a count of 1234 shows as 1,234.
        Me.txtCheckCount.Text = CIntFromString(Me.txtCheckCount.Text) _
            .ToString("#,##0")
    End Sub

    ''' <summary>
    ''' Check over/short is the entered amount minus SystemChecks; for example, 500 against 480
    ''' gives $20.00 and shows the error label. The amount is stored in TotalChecks, over/short is
    ''' recomputed and the row is refreshed.
    ''' </summary>
    Private Sub txtCheckAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtCheckAmount.TextChanged
        If Not mbLoadingCloseouts AndAlso IsNumeric(txtCheckAmount.Text) Then
            Dim lcCheckOverShort As Decimal = CDec(txtCheckAmount.Text) - _Closeout.SystemChecks
            lblCheckOverShort.Text = lcCheckOverShort.ToString("$#,###,##0.00")

            SetErrorText(Convert.ToDecimal(lblCashOverShort.Text.Replace("$", "")) <> 0, lcCheckOverShort <> 0)

            With _Closeout
                .TotalChecks = CDec(txtCheckAmount.Text)

                .UpdateOverShort()
            End With

            UpdateCloseoutRow(_Closeout, fgCloseouts.Rows(fgCloseouts.Row))
        End If
    End Sub

    ''' <summary>
    ''' Stores the count outside loading; CIntFromString turns the formatted text into the integer.
    ''' </summary>
    Private Sub txtCheckCount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtCheckCount.TextChanged
        If Not mbLoadingCloseouts Then
            _Closeout.CheckCount = CIntFromString(txtCheckCount.Text)
        End If
    End Sub

#End Region

End Class
