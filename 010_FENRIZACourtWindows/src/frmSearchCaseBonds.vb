' Lets the user pick bonds from one court case in a checkbox grid and hands the picks back through
' SelectedBonds. The bonds come either from the CaseBonds property set by the caller before the
' form loads, or from a case chosen with btnSearchCase, which sets CurrentCase and reloads.
' LoadGrid copies each bond into a reused DataTable bound to fgBonds, with the bond object itself
' held in a hidden column. OK collects the checked rows, and double-click takes only the current
' row; both leave with DialogResult OK.
Imports FENRIZA.Court.Business

Public Class frmSearchCaseBonds
    ''' <summary>
    ''' Grid column indexes. Grid column 0 is the fixed column, so each data column sits one index
    ''' after its position in TemplateDataTable, and the enum order must match that table's column
    ''' order.
    ''' </summary>
    Private Enum eColumn
        Fixed = 0
        [Select] = 1
        BondNumber = 2
        BondAmount = 3
        BondType = 4
        ChargeOrProcess = 5
        Defendant = 6
        Depositor = 7
        Casebond = 8
        Description = 9
    End Enum
    Private _DataTable As DataTable = Nothing
    Private _Case As cCase = Nothing
    Private _CaseBonds As cCaseBonds = Nothing
    Private _SelectedBonds As cCaseBonds = Nothing
    Private _AllowSearchCase As Boolean = True
    ''' <summary>
    ''' Row selection by default; the setter copies any change straight to fgBonds.
    ''' </summary>
    Private _SelectionMode As C1.Win.C1FlexGrid.SelectionModeEnum = C1.Win.C1FlexGrid.SelectionModeEnum.Row
    Public Property SelectionMode() As C1.Win.C1FlexGrid.SelectionModeEnum
        Get
            Return (_SelectionMode)
        End Get
        Set(ByVal value As C1.Win.C1FlexGrid.SelectionModeEnum)
            _SelectionMode = value
            fgBonds.SelectionMode = _SelectionMode
        End Set
    End Property
    Public Property AllowSearchCase() As Boolean
        Get
            Return (_AllowSearchCase)
        End Get
        Set(ByVal value As Boolean)
            _AllowSearchCase = value
            pnlCaseSearch.Visible = _AllowSearchCase
        End Set
    End Property


    ''' <summary>
    ''' Created on first read and kept for the form's life, so bonds found by later calls are added
    ''' to the same collection.
    ''' </summary>
    Public ReadOnly Property SelectedBonds() As cCaseBonds
        Get
            If _SelectedBonds Is Nothing Then
                _SelectedBonds = New cCaseBonds(CourtGlobal.Database, CourtGlobal.Globals)
            End If
            Return (_SelectedBonds)
        End Get
    End Property
    Public Property CaseBonds() As cCaseBonds
        Get
            Return _CaseBonds
        End Get
        Set(ByVal value As cCaseBonds)
            _CaseBonds = value
        End Set
    End Property
    Public Property FormText() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Public Property CurrentCase() As cCase
        Get
            Return (_Case)
        End Get
        Set(ByVal value As cCase)
            _Case = value
            LoadCaseBonds()
        End Set
    End Property
    ''' <summary>
    ''' The schema is built once; LoadGrid clears only the rows, so the columns and their order stay
    ''' fixed across reloads.
    ''' </summary>
    Private ReadOnly Property TemplateDataTable() As DataTable
        Get
            If _DataTable Is Nothing Then
                _DataTable = New DataTable()
                _DataTable.Columns.Add("Select", GetType(Boolean))
                _DataTable.Columns.Add("BondNumber", GetType(String))
                _DataTable.Columns.Add("BondAmount", GetType(Decimal))
                _DataTable.Columns.Add("BondType", GetType(String))
                _DataTable.Columns.Add("Charge/ProcessAction", GetType(String))
                _DataTable.Columns.Add("Defendant", GetType(String))
                _DataTable.Columns.Add("Depositor", GetType(String))
                _DataTable.Columns.Add("CaseBond", GetType(cCaseBond))
                _DataTable.Columns.Add("Description", GetType(String))
            End If
            Return _DataTable
        End Get
    End Property
    ''' <summary>
    ''' If the case is Nothing, an existing bond list is swapped for a new empty collection;
    ''' otherwise the case's own collection is used.
    ''' </summary>
    Private Sub LoadCaseBonds()
        If CaseBonds IsNot Nothing Then
            CaseBonds = New cCaseBonds(CourtGlobal.Database, CourtGlobal.Globals)
        End If
        If CurrentCase IsNot Nothing Then
            CaseBonds = _Case.CaseBonds
        End If

    End Sub
    Private Sub LoadGrid()
        Try
            fgBonds.SuspendLayout()
            ' Unbinding first stops the grid from reacting while the table is cleared and
            ' refilled.
            fgBonds.DataSource = Nothing
            TemplateDataTable.Clear()
            Dim dr As DataRow = Nothing
            For Each CaseBond As cCaseBond In _CaseBonds
                dr = TemplateDataTable.NewRow()
                dr("CaseBond") = CaseBond
                ' Every row starts checked; the select-all toggle in the Load handler unchecks
                ' them.
                dr("Select") = True
                dr("BondNumber") = CaseBond.BondNumber
                dr("BondAmount") = CaseBond.BondAmount
                ' Lookups run only for positive IDs; an ID of 0 leaves the cell empty (DBNull).
                If CaseBond.BondTypeID > 0 Then
                    dr("BondType") = CourtGlobal.Globals.BondTypes.Item(CaseBond.BondTypeID).BondTypeCode
                End If
                ' A charge takes priority, so a bond with CaseChargeID 5 and CaseProcessActionID 3
                ' shows the charge summary.
                If (CaseBond.CaseChargeID > 0) Then
                    dr("Charge/ProcessAction") = CaseBond.CaseCharge.SummaryTextWithCount
                ElseIf (CaseBond.CaseProcessActionID > 0) Then
                    dr("Charge/ProcessAction") = CaseBond.CaseProcessAction.NodeText
                End If
                ' A linked party's display name is used when there is a party ID; otherwise the
                ' free-text name stored on the bond is used.
                If (CaseBond.DefendantPartyID > 0) Then
                    dr("Defendant") = CaseBond.Defendant.DisplayName
                Else
                    dr("Defendant") = CaseBond.DefendantName
                End If
                If CaseBond.DepositorPartyID > 0 Then
                    dr("Depositor") = CaseBond.Depositor.DisplayName
                Else
                    dr("Depositor") = CaseBond.DepositorName
                End If
                dr("Description") = CaseBond.Comment
                TemplateDataTable.Rows.Add(dr)
            Next
            fgBonds.DataSource = TemplateDataTable

            ' The bond object is kept in the row only so the selection code can read it back.
            fgBonds.Cols(eColumn.Casebond).Visible = False
            fgBonds.Invalidate()
            fgBonds.Update()
            fgBonds.ResumeLayout()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub GetSelectedBonds()
        Try
            Dim CaseBond As cCaseBond = Nothing
            For Each row As C1.Win.C1FlexGrid.Row In fgBonds.Rows
                ' Rows below Rows.Fixed are headers; the Select cell is read as a Boolean.
                If row.Index >= fgBonds.Rows.Fixed AndAlso row(eColumn.Select) Then
                    CaseBond = TryCast(row(eColumn.Casebond), cCaseBond)
                    ' The Contains check stops a bond from being added twice when OK is pressed
                    ' more than once.
                    If CaseBond IsNot Nothing AndAlso Not SelectedBonds.Contains(CaseBond) Then
                        SelectedBonds.Add(CaseBond)
                    End If
                End If
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub
    Private Sub frmSearchCaseBonds_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            lblCaseNumber.Text = ("Please search for a case.")
            CourtGlobal.SetGridColors(fgBonds, "")
            If CaseBonds IsNot Nothing Then
                LoadGrid()
            End If

            ' Setting True and then False ends with the box unchecked whatever its starting state,
            ' and the final change always raises CheckedChanged, which clears every row's Select
            ' cell.
            chkSelectAll.Checked = True
            chkSelectAll.Checked = False
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub fgBonds_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgBonds.BeforeEdit
        ' Only the Select cell of a data row can be edited; every other cell is read-only.
        If (e.Row < fgBonds.Rows.Fixed) OrElse (e.Col <> eColumn.Select) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub fgBonds_DoubleClick(sender As Object, e As EventArgs) Handles fgBonds.DoubleClick
        Try
            If fgBonds.Row >= fgBonds.Rows.Fixed Then
                ' fgBonds.Row is the grid's cursor row. This bond is added even if its checkbox is
                ' clear.
                Dim CaseBond As cCaseBond = TryCast(fgBonds.Rows(fgBonds.Row)(eColumn.Casebond), cCaseBond)
                If CaseBond IsNot Nothing AndAlso Not SelectedBonds.Contains(CaseBond) Then
                    SelectedBonds.Add(CaseBond)
                End If
            End If
            ' On a modal form, setting DialogResult closes it, even when no data row was current
            ' and nothing was added.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnSearchCase_Click(sender As Object, e As EventArgs) Handles btnSearchCase.Click
        Try
            Using frm As frmSearchCase = New frmSearchCase(Nothing)
                If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The CurrentCase setter loads the case's bonds before LoadGrid redraws them.
                    CurrentCase = frm.CaseFile
                    LoadGrid()
                    lblCaseNumber.Text = _Case.CaseNumber
                End If
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' Checked bonds are added to any already collected by an earlier double-click or OK.
            GetSelectedBonds()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Try
            Dim val As Boolean = chkSelectAll.Checked
            For Each row As C1.Win.C1FlexGrid.Row In fgBonds.Rows
                ' Header rows are skipped so only data rows are changed.
                If row.Index >= fgBonds.Rows.Fixed Then
                    row(eColumn.Select) = val

                End If
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
End Class
