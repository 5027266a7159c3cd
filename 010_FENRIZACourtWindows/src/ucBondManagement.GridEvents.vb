' Handles the bond grids and the lifecycle of a bond management control. Each grid row keeps its
' cCaseBond object in a hidden CaseBond column, and the visible cells are filled in from that
' object. Edits are guarded so that only the amount of an unposted bond below Released status can
' change, and the current bond is saved before the selection moves. Three shared flags (mbLoading,
' mbLoadingCaseBonds, mbLoadingRelatedCaseBonds) make the row-change handler do nothing while
' grids are rebuilt. Load adds the bond action menu items and then runs SetupDisplay, and Disposed
' detaches handlers and releases the grids, tables and collections.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Text
Imports System.Security.Claims
Imports System.Security.Cryptography.X509Certificates
Imports FENRIZA.DradaNo.FENRIZACollectionUserControlWithBarFlex
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion
Partial Public Class ucBondManagement
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region " Members "

#End Region  'Members

#Region " Properties "

#End Region 'Properties

#Region " Methods "
#Region " Private Methods"
    ''' <summary>
    ''' Rewrites the display cells of one row from the bond object stored in that row. It returns
    ''' quietly if the index is out of range or the row holds no bond. A related bond
    ''' (RelatedCaseBondID &gt; 0) shows this control's own case number even when it has a
    ''' ParentCase. For example, RelatedCaseBondID 7 gives _Case.CaseNumber.
    ''' </summary>
    Private Sub RefreshRow(index As Integer)
        If IndexOutOfRange(index) Then Exit Sub
        Dim tRow As C1.Win.C1FlexGrid.Row = fgCaseBonds.Rows(index)
        If tRow Is Nothing Then Exit Sub
        Dim tBond As cCaseBond = TryCast(tRow(eColumn.CaseBond), cCaseBond)
        If tBond Is Nothing Then Exit Sub
        tRow(eColumn.CaseNumber) = If(tBond.RelatedCaseBondID > 0, _Case.CaseNumber, If(tBond.ParentCase IsNot Nothing, tBond.ParentCase.CaseNumber, "Not Assigned"))
        ' Charge text needs both the charge and its current phase statute. A charge whose ID is
        ' zero or below is shown as deleted rather than by its summary.
        If tBond.CaseCharge IsNot Nothing AndAlso tBond.CaseCharge.CurrentPhaseStatute IsNot Nothing Then
            If tBond.CaseCharge.CaseChargeID > 0 Then
                tRow(eColumn.Charge) = tBond.CaseCharge.SummaryTextWithCount
            Else
                tRow(eColumn.Charge) = "Charge has been deleted"
            End If
        Else
            tRow(eColumn.Charge) = "Not Assigned"
        End If
        ' The "N" format groups digits and keeps two decimals, so 1500 displays as 1,500.00 under
        ' a culture that uses commas and dots.
        tRow(eColumn.BondAmount) = Format(tBond.BondAmount, "N")
        ' The status description is preferred, and the raw BondStatus value is the fallback when
        ' no status object is loaded.
        If tBond.CurrentBondStatus IsNot Nothing Then
            tRow(eColumn.BondStatus) = tBond.CurrentBondStatus.StatusDescription
        Else
            tRow(eColumn.BondStatus) = tBond.BondStatus
        End If
    End Sub
    ''' <summary>
    ''' The result is True on every path. When the related-cases setting is on, the work goes to
    ''' _ucRelatedCaseBonds and the remove and split buttons are hidden. Otherwise the grid is
    ''' rebuilt only when the bond's hash code differs from the one stored in the grid's Tag, or
    ''' when pbForceLoad is set. Selecting the same bond twice therefore does not reload it.
    ''' </summary>
    Private Function LoadfgRelatedCaseBonds(ByVal pcCaseBond As cCaseBond, Optional ByVal pbForceLoad As Boolean = False) As Boolean
        LoadfgRelatedCaseBonds = True
        ' The flag keeps AfterRowColChange from reacting to the row changes that rebinding causes.
        ' Finally clears it even when loading fails.
        mbLoadingRelatedCaseBonds = True
        Try
            btnRemoveBond.Visible = Not Globals.Settings.ShowRelatedCasesForBonds
            btnSplitBond.Visible = Not Globals.Settings.ShowRelatedCasesForBonds
            If Globals.Settings.ShowRelatedCasesForBonds Then
                _ucRelatedCaseBonds.CaseBond = pcCaseBond
            Else
                If pcCaseBond Is Nothing = False Then
                    If CIntFromObj(fgRelatedCaseBonds.Tag) <> pcCaseBond.GetHashCode OrElse pbForceLoad Then
                        fgRelatedCaseBonds.Tag = pcCaseBond.GetHashCode
                        fgRelatedCaseBonds.DataSource = Nothing
                        FillTemplateRelatedDataTable(pcCaseBond)
                        BindTable(TemplateRelatedDataTable, fgRelatedCaseBonds)
                    End If
                End If
            End If
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            mbLoadingRelatedCaseBonds = False
        End Try
    End Function


    ''' <summary>
    ''' Writes an edited amount back to the bond only when the bond is unposted (PostDate is still
    ''' Date.MinValue), has a status object below Released, and the edited column is BondAmount.
    ''' </summary>
    Private Sub fgCaseBonds_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseBonds.AfterEdit
        Dim lcCaseBond As cCaseBond = TryCast(fgCaseBonds.Rows(e.Row)(eColumn.CaseBond), cCaseBond)
        If lcCaseBond Is Nothing Then Exit Sub
        ' This reads as (PostDate = MinValue) = False, so a posted bond exits here.
        If lcCaseBond.PostDate = Date.MinValue = False Then Exit Sub
        If lcCaseBond.CurrentBondStatus Is Nothing Then Exit Sub
        If lcCaseBond.CurrentBondStatus.EnumBondStatus >= Globals.eBondStatus.Released Then Exit Sub
        If e.Col <> eColumn.BondAmount Then Exit Sub
        ' Rounds to cents before storing, so a typed 123.456 becomes 123.46.
        lcCaseBond.BondAmount = Math.Round(CDecFromObj(fgCaseBonds.Rows(e.Row)(eColumn.BondAmount)), 2)

    End Sub
    ''' <summary>
    ''' Serves both grids. Nothing happens while any loading flag is set. A data row shows its bond,
    ''' and the second argument is False only when the sender is the related grid (name compared
    ''' case-insensitively). Moving to row 0 clears the display, and any other fixed row or
    ''' out-of-range row is ignored.
    ''' </summary>
    Private Sub fgCaseBonds_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCaseBonds.AfterRowColChange, fgRelatedCaseBonds.AfterRowColChange
        Try
            If mbLoading Then Exit Sub
            If mbLoadingCaseBonds Then Exit Sub
            If mbLoadingRelatedCaseBonds Then Exit Sub

            Dim pGrid As C1.Win.C1FlexGrid.C1FlexGrid = TryCast(sender, C1.Win.C1FlexGrid.C1FlexGrid)
            If pGrid Is Nothing Then Exit Sub
            If e.NewRange.r1 >= pGrid.Rows.Fixed AndAlso e.NewRange.r1 < pGrid.Rows.Count Then
                Dim tBond As cCaseBond = TryCast(pGrid.Rows(e.NewRange.r1)(CIntFromObj(eColumn.CaseBond)), cCaseBond)
                If tBond Is Nothing = False Then
                    DisplayBond(tBond, String.Compare(pGrid.Name, "fgRelatedCaseBonds", True) <> 0)
                End If
            ElseIf e.NewRange.r1 = 0 Then
                DisplayBond(Nothing, False)
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    Private Sub fgCaseBonds_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseBonds.BeforeEdit
    End Sub
    ''' <summary>
    ''' Before the selection moves in either grid, the current bond is saved, but only when it has a
    ''' PostDate.
    ''' </summary>
    Private Sub fgCaseBonds_BeforeSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCaseBonds.BeforeSelChange, fgRelatedCaseBonds.BeforeSelChange
        Try
            If CurrentCaseBond Is Nothing = False Then
                If CurrentCaseBond.PostDate <> Date.MinValue Then
                    CurrentCaseBond.Save()
                End If
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Focusing one grid clears the other grid's row, so that only one grid has a selected bond at
    ''' a time.
    ''' </summary>
    Private Sub fgCaseBonds_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgCaseBonds.GotFocus
        fgRelatedCaseBonds.Row = -1
    End Sub
    Private Sub fgRelatedCaseBonds_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgRelatedCaseBonds.GotFocus
        fgCaseBonds.Row = -1
    End Sub

    ''' <summary>
    ''' Attached only to the related grid. It writes each cell's text from the row's bond just
    ''' before the cell paints, and skips fixed rows. Unlike RefreshRow, the case number always
    ''' comes from ParentCase and the status is the raw BondStatus. Errors are logged rather than
    ''' shown, and SuppressBGUIUpdates is reset in Finally.
    ''' </summary>
    Private Sub fgCaseBonds_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles fgRelatedCaseBonds.OwnerDrawCell
        SuppressBGUIUpdates = True
        Try
            Dim pGrid As C1.Win.C1FlexGrid.C1FlexGrid = TryCast(sender, C1.Win.C1FlexGrid.C1FlexGrid)
            If pGrid Is Nothing Then Exit Sub
            If pGrid.IsDisposed Then Exit Sub
            If e.Row < pGrid.Rows.Fixed Then Exit Sub
            Dim tBond As cCaseBond = TryCast(pGrid.Rows(e.Row)("CaseBond"), cCaseBond)
            If tBond Is Nothing Then Exit Sub
            Select Case e.Col
                Case CIntFromObj(eColumn.CaseNumber)
                    Dim tCaseNumber As String = String.Empty
                    If tBond.ParentCase IsNot Nothing Then
                        tCaseNumber = tBond.ParentCase.CaseNumber
                    Else
                        tCaseNumber = "Not Assigned"
                    End If
                    pGrid.Rows(e.Row)(e.Col) = tCaseNumber
                Case CIntFromObj(eColumn.Charge)
                    Dim tCharge As String = String.Empty
                    If tBond.CaseCharge IsNot Nothing AndAlso tBond.CaseCharge.CurrentPhaseStatute IsNot Nothing Then
                        If tBond.CaseCharge.CaseChargeID > 0 Then
                            tCharge = tBond.CaseCharge.SummaryTextWithCount
                        Else
                            tCharge = "Charge has been deleted"
                        End If
                    Else
                        tCharge = "Not Assigned"
                    End If
                    pGrid.Rows(e.Row)(e.Col) = tCharge
                Case CIntFromObj(eColumn.BondAmount)
                    pGrid.Rows(e.Row)(e.Col) = Format(tBond.BondAmount, "N")
                Case CIntFromObj(eColumn.BondStatus)
                    pGrid.Rows(e.Row)(e.Col) = tBond.BondStatus
            End Select
        Catch ex As Exception
            LogMessage("UcBondManagement OwnerDraw Error: " & ex.Message, ex, TraceEventType.Error, False)
        Finally
            SuppressBGUIUpdates = False
        End Try
    End Sub
    ''' <summary>
    ''' Cancels editing of any posted bond before the editor opens. AfterEdit checks the post date
    ''' again before applying a value.
    ''' </summary>
    Private Sub fgCaseBonds_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseBonds.StartEdit
        Dim lcCaseBond As cCaseBond = TryCast(fgCaseBonds.Rows(e.Row)(eColumn.CaseBond), cCaseBond)
        If lcCaseBond Is Nothing Then Exit Sub
        If lcCaseBond.PostDate <> Date.MinValue Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Rebinds a grid to a table, then hides the object and ID columns and right-aligns amounts.
    ''' The table must supply columns named CaseBond, CaseBondID and BondAmount. Layout is suspended
    ''' while the columns are reshaped, and Invalidate plus Update repaint the grid at once.
    ''' </summary>
    Private Shared Sub BindTable(ByRef pDataTable As DataTable, ByRef pGrid As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            pGrid.SuspendLayout()
            pGrid.DataSource = Nothing
            pGrid.DataSource = pDataTable
            pGrid.Cols("CaseBond").Visible = False
            pGrid.Cols("CaseBondID").Visible = False
            pGrid.Cols("BondAmount").TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
            pGrid.ResumeLayout()
            pGrid.Invalidate()
            pGrid.Update()
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the grid index of the row whose bond Equals the given bond, or -1 when there is
    ''' none. It returns -1 while bonds are loading, after disposal, or for the related grid while
    ''' its panel is hidden. A deleted bond returns 0.
    ''' </summary>
    Private Function FindRow(ByRef pcCaseBond As cCaseBond, ByRef pGrid As C1.Win.C1FlexGrid.C1FlexGrid) As Integer
        If mbLoadingCaseBonds Then Return -1
        If Me.IsDisposed Then Return -1

        'handles to a case bond are always unique...compare the handle...if equal then its the bond we want
        'if deleted is true...then its already been written to the grid and marked for deletion.
        Dim lRet As Integer = -1
        Try
            If pcCaseBond.IsDeleted Then Return 0
            If pnlRelatedCaseBonds.Visible = False AndAlso pGrid.Name = "fgRelatedCaseBonds" Then Return -1
            Dim lcCaseBond As cCaseBond = Nothing
            If pGrid Is Nothing = False Then
                If pGrid.Rows.Count > 1 Then
                    ' Every row is scanned, fixed rows included; rows without a bond object are
                    ' passed over.
                    For Each tGridRow As C1.Win.C1FlexGrid.Row In pGrid.Rows
                        lcCaseBond = TryCast(tGridRow("CaseBond"), cCaseBond)
                        If (lcCaseBond Is Nothing) = False AndAlso lcCaseBond.Equals(pcCaseBond) Then
                            lRet = tGridRow.Index
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ShowError(ex, "")

        End Try
        Return lRet

    End Function


    ''' <summary>
    ''' The Scan key, pressed on either grid or on the control itself, runs PerformScan only when
    ''' the control is not read-only, and marks the key as handled.
    ''' </summary>
    Private Sub ucBondManagement_KeyDown(sender As Object, e As KeyEventArgs) Handles fgRelatedCaseBonds.KeyDown, fgCaseBonds.KeyDown, Me.KeyDown
        If e.KeyData = CourtKeys.Scan AndAlso [ReadOnly] = False Then PerformScan() : e.Handled = True
    End Sub
    Private Sub ucBondManagement_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        CleanUpLooseEnds()
    End Sub
    ''' <summary>
    ''' Saves the current bond whether or not it is posted. The returned value stays False on every
    ''' path.
    ''' </summary>
    Public Function SaveAsNecessary() As Boolean
        Dim lRet As Boolean = False
        Try
            If CurrentCaseBond Is Nothing = False Then
                CurrentCaseBond.Save()
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return lRet

    End Function
    ''' <summary>
    ''' Detaches the current bond's handlers before dropping it, then removes the read-only and grid
    ''' handlers. The template tables are cleared before they are disposed. The grid block runs only
    ''' while both grids still exist, and it sets them to Nothing.
    ''' </summary>
    Private Sub CleanUpLooseEnds()
        If _CurrentCaseBond Is Nothing = False Then
            RemoveCurrentCaseBondHandlers()
        End If
        _CurrentCaseBond = Nothing
        RemoveHandler ReadOnlyChanged, AddressOf ucBondManagement_ReadOnlyChanged
        ClearHandlers()
        If (fgCaseBonds Is Nothing = False AndAlso fgRelatedCaseBonds Is Nothing = False) Then
            RemoveHandler fgCaseBonds.AfterEdit, AddressOf fgCaseBonds_AfterEdit
            RemoveHandler fgCaseBonds.AfterRowColChange, AddressOf fgCaseBonds_AfterRowColChange
            RemoveHandler fgCaseBonds.BeforeEdit, AddressOf fgCaseBonds_BeforeEdit
            RemoveHandler fgCaseBonds.BeforeSelChange, AddressOf fgCaseBonds_BeforeSelChange
            RemoveHandler fgCaseBonds.GotFocus, AddressOf fgCaseBonds_GotFocus
            RemoveHandler fgCaseBonds.OwnerDrawCell, AddressOf fgCaseBonds_OwnerDrawCell
            RemoveHandler fgCaseBonds.StartEdit, AddressOf fgCaseBonds_StartEdit
            RemoveHandler fgRelatedCaseBonds.GotFocus, AddressOf fgRelatedCaseBonds_GotFocus
            ClearTemplateDataTable()
            ClearTemplateRelatedDataTable()
            fgCaseBonds.Dispose()
            fgRelatedCaseBonds.Dispose()
            TemplateDataTable.Dispose()
            TemplateRelatedDataTable.Dispose()
            _TemplateDataTable = Nothing
            _TemplateRelatedDataTable = Nothing
            fgCaseBonds = Nothing
            fgRelatedCaseBonds = Nothing
            FenrizaClassAssigner1.Dispose()
            FenrizaClassAssigner1 = Nothing
        End If
        If Not DummyCase Is Nothing Then DummyCase.Dispose()
        DummyCase = Nothing
        If _StatuteLookupForm Is Nothing = False Then _StatuteLookupForm.Dispose()
        CloseGlobalCases()
        GlobalCases = Nothing
        CaseCharges.Clear()
        CaseCharges = Nothing
        ' Walks backwards so the remaining indexes stay valid if RemoveCaseBond takes each item
        ' out of CaseBonds.
        For n As Integer = CaseBonds.Count - 1 To 0 Step -1
            RemoveCaseBond(CaseBonds.Item(n))
        Next
        CaseBonds = Nothing
        NewCaseBonds.Clear()
        NewCaseBonds = Nothing
        _Case = Nothing
    End Sub
    ''' <summary>
    ''' The action menu items are added before SetupDisplay runs SetToolPermissions.
    ''' </summary>
    Private Sub ucBondManagement_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        AddMissingActionButtons()
        SetupDisplay()
    End Sub
    ''' <summary>
    ''' Adds a menu item named "btn" plus the code for each action and undo code. Empty codes are
    ''' skipped, and so are names already in the menu, so repeated loads add no duplicates. For
    ''' example, a code X gives the item btnX. Each item is tagged "BondAction".
    ''' </summary>
    Private Sub AddMissingActionButtons()
        Dim lcToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem = Nothing
        'Add any bond actions to the bond assignment button if not already added
        For Each lBondAction As cBondAction In Globals.BondActions
            If lBondAction.BondAction.Length > 0 Then
                If mnuAddOptions.DropDownItems.ContainsKey(String.Format("btn{0}", lBondAction.BondAction)) = False Then
                    lcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
                    lcToolStripMenuItem.Name = String.Format("btn{0}", lBondAction.BondAction)
                    lcToolStripMenuItem.Text = lBondAction.BondActionDescription
                    lcToolStripMenuItem.Tag = "BondAction"
                    lcToolStripMenuItem.AccessibleName = "U"
                    mnuAddOptions.DropDownItems.Add(lcToolStripMenuItem)
                End If
            End If
            If lBondAction.UndoBondAction.Length > 0 Then
                If mnuAddOptions.DropDownItems.ContainsKey(String.Format("btn{0}", lBondAction.UndoBondAction)) = False Then
                    lcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
                    lcToolStripMenuItem.Name = String.Format("btn{0}", lBondAction.UndoBondAction)
                    lcToolStripMenuItem.Text = lBondAction.UndoBondActionDescription
                    lcToolStripMenuItem.Tag = "BondAction"
                    lcToolStripMenuItem.AccessibleName = "U"
                    mnuAddOptions.DropDownItems.Add(lcToolStripMenuItem)
                End If
            End If
        Next
        lcToolStripMenuItem = Nothing
    End Sub
    ''' <summary>
    ''' mbLoading stays set for the whole setup, so row changes made here do not display a bond.
    ''' Without BondManagement access the control becomes read-only. The related panel shows only
    ''' when a case is present.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            mbLoading = True
            If Rights.CanAccess("BondManagement") = False Then
                Me.ReadOnly = True
            End If

            SetGridColors(Me.fgCaseBonds, "")
            SetGridColors(Me.fgRelatedCaseBonds, "")

            BondNumber = String.Empty
            BookingNumber = String.Empty
            DateIssued = Date.MinValue
            _NonCase = False
            _Blanket = False
            pnlRelatedCaseBonds.Visible = (_Case Is Nothing = False)

            DummyCase.CaseNumber = "Not Assigned"
            ' With a case, the mode is InCase and only the case bonds are reloaded before the grid
            ' is filled. Without one, the mode is BondEntry and adding an existing bond is hidden.
            If _Case Is Nothing = False Then
                _Mode = eMode.InCase
                'clear just case bonds...  other bonds may be added to this instance of ucbond
                'other bonds may be all bonds from a charge or all bonds of a defendant
                For n As Integer = CaseBonds.Count - 1 To 0 Step -1
                    RemoveCaseBond(CaseBonds(n))
                Next
                CaseCharges.Clear()
                LoadCaseBondsAndCaseCharges()
                LoadFG()
            Else
                _Mode = eMode.BondEntry

                btnAddExistingBond.Visible = False
            End If

            Me.fgCaseBonds.Focus()
            ' A row count above Fixed means at least one bond row exists.
            If Me.fgCaseBonds.Rows.Count > Me.fgCaseBonds.Rows.Fixed Then
                Me.fgCaseBonds.Row = -1
                Me.fgCaseBonds.Row = fgCaseBonds.Rows.Fixed
            Else
                Me.fgCaseBonds.Row = 0
                Me.DisplayBond(Nothing, False)
            End If

            Me.fgCaseBonds.Focus()
            SetToolPermissions()

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            ' The row is set to 0 while mbLoading is still on, and the flag is then cleared.
            ' Moving to row 1 afterwards is a real row change that AfterRowColChange handles, so
            ' the first bond is displayed.
            Me.fgCaseBonds.Row = 0
            mbLoading = False
            If Me.fgCaseBonds.Rows.Count > 1 Then Me.fgCaseBonds.Row = 1
        End Try
    End Sub
    ''' <summary>
    ''' Needs _Case to be set, as SetupDisplay ensures. Each bond from GetCaseBonds goes through
    ''' AddCaseBond, and the case's charges are copied into CaseCharges.
    ''' </summary>
    Private Sub LoadCaseBondsAndCaseCharges()
        Try
            For Each lcCaseBond As cCaseBond In GetCaseBonds()
                AddCaseBond(lcCaseBond)
            Next
            For Each lcCaseCharge As cCaseCharge In _Case.CaseCharges
                CaseCharges.Add(lcCaseCharge)
            Next
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Each time the add menu opens, tool visibility is refreshed for the current bond's status.
    ''' Nothing changes when no bond is current.
    ''' </summary>
    Private Sub mnuAddOptions_BeforeToolbarListDropdown(sender As Object, e As System.EventArgs) Handles mnuAddOptions.DropDownOpening
        If _CurrentCaseBond IsNot Nothing Then
            SetToolVisibility(_CurrentCaseBond.CurrentBondStatus, 0)
        End If
    End Sub

#End Region  'Private Methods
#End Region  'Methods
End Class
