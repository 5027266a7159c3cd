' A user control that shows, for one case, the history of its parties. The left grid lists the
' case's parties under party-type header rows. Choosing a party fetches one page of that party's
' cases through cCase.GetCasePartyHistory into a second grid, and choosing a case there fills a
' transactions grid whose last three columns open a detail preview, a receipt preview or payment
' images. The constructor gathers the connection string, lookups, court type list and query text
' once, and every later fetch reuses them. The paging tracker's page changes refetch the cases for
' the same party.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports FENRIZA.Core
Imports FENRIZA.Court.DataAccess
Imports FENRIZA.Court.DataAccess.Factories

Public Class ucCasePartiesHistory
    Inherits FENRIZABaseCollectionUC

    ''' <summary>
    ''' Members double as column indexes (PartyID is 0, PartyName is 1) and as the column names
    ''' AddPartyRow checks with Cols.Contains, so the designer's party grid columns must keep this
    ''' order and these names.
    ''' </summary>
    Private Enum PartyColumns
        PartyID
        PartyName
    End Enum

    ''' <summary>
    ''' CaseID is read by index 0 in SelectedPartyCase and by the name "CaseID" in GetSelectedCaseID
    ''' and ParentBindPartyCaseData.
    ''' </summary>
    Private Enum PartyCaseColumns
        CaseID
    End Enum

    ''' <summary>
    ''' BindTransactionData writes cells by these values as column indexes, so they must follow the
    ''' designer's column order, with Fixed taking column 0. Detail, Receipt and Payment must stay
    ''' last, because MouseEnterCell treats every column from Detail onward as clickable.
    ''' </summary>
    Private Enum eTransCol
        Fixed
        TransactionID
        ReceiptNumber
        CashierDate
        Cashier
        AmountPaid
        Status
        Detail
        Receipt
        Payment
    End Enum

    Private _lockingObject As Object = New Object()

    ''' <summary>
    ''' Read by ParentBindPartyCaseData to size the pager. In this class it can change only through
    ''' the GetCasePartyHistory call that receives it as an argument.
    ''' </summary>
    Private _totalItemsReturned As Integer = 0
    ''' <summary>
    ''' Keeps the last fetched page, so ParentBindPartyCaseData rebinds the previous result when no
    ''' fetch ran.
    ''' </summary>
    Private _resultData As DataTable = Nothing
    Private _loading As Boolean = False

    Private _headerStyle As CellStyle = Nothing
    Private _itemStyleA As CellStyle = Nothing
    Private _itemStyleB As CellStyle = Nothing

    ''' <summary>
    ''' Set by a header sort or autosize on the case grid, and cleared by the next DoubleClick,
    ''' which it tells to ignore that double-click.
    ''' </summary>
    Private _beforeGridHeaderAction As Boolean = False
    Private _threadManager As FENRIZAThreadManager(Of Integer) = Nothing

#Region "    Declarations"
    Private _connectionString As String = String.Empty
    Private _lookups As cLookups = Nothing
    Private _querytext As String = String.Empty
    Private _courttypeids As String = String.Empty

#End Region

    ''' <summary>
    ''' Setting a non-null collection rebuilds the party grid at once. Setting Nothing stores it but
    ''' leaves the rows already shown.
    ''' </summary>
    Public Property CaseParties() As cCaseParties
        Get
            Return Me.ClassObject
        End Get
        Set(ByVal value As cCaseParties)
            Me.ClassObject = value
            If value IsNot Nothing Then
                Me._loading = True
                Me.BindPartyData()
                Me._loading = False
            End If
        End Set
    End Property

    Public ReadOnly Property CaseObject() As cCase
        Get
            If CaseParties IsNot Nothing Then
                Return CaseParties.ParentCase
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reads column 0 of the current row. Header rows hold the type description and spacer rows
    ''' hold "", so TryParse leaves 0 for them, and 0 therefore means "no party row selected".
    ''' </summary>
    Public ReadOnly Property SelectedParty() As Integer
        Get
            Dim partyID As Integer = 0
            If PartiesC1FlexGrid.Row >= 0 Then
                Dim partyIDStr As String = Convert.ToString(PartiesC1FlexGrid.Rows(PartiesC1FlexGrid.Row)(PartyColumns.PartyID))
                If Not String.IsNullOrEmpty(partyIDStr) Then
                    Integer.TryParse(partyIDStr, partyID)
                End If
            End If
            Return partyID
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as SelectedParty, on column 0 of the case grid. It returns 0 when that cell is
    ''' blank or not numeric.
    ''' </summary>
    Public ReadOnly Property SelectedPartyCase() As Integer
        Get
            Dim ID As Integer = 0
            If PartyCasesC1FlexGrid.Row >= 0 Then
                Dim idStr As String = Convert.ToString(PartyCasesC1FlexGrid.Rows(PartyCasesC1FlexGrid.Row)(PartyCaseColumns.CaseID))
                If Not String.IsNullOrEmpty(idStr) Then
                    Integer.TryParse(idStr, ID)
                End If
            End If
            Return ID
        End Get
    End Property

    Public Sub New(ByVal parties As cCaseParties, ByVal parentForm As System.Windows.Forms.Form)
        MyBase.New(parties)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Tag = parentForm

        Me._threadManager = New FENRIZAThreadManager(Of Integer)()
        AddHandler Me._threadManager.OnThreadWork, AddressOf BindPartyCaseDataThread
        AddHandler Me._threadManager.OnBusy, AddressOf _threadManager_OnBusy

        ' Read once here and passed into every GetCasePartyHistory call.
        Me._connectionString = CourtGlobal.Database.GetConnectionStringFull()
        Me._lookups = CourtGlobal.Globals.Lookups
        Me._courttypeids = cCase.GetCommaDelimitedCourtTypesFromUserRights(parties.ParentCase, CourtGlobal.Globals)

        'Retrieve Query
        Dim partyhistoryquery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("CasePartyHistory", "Case.CaseParty")
        ' If the query is not configured, _querytext stays empty and is passed as it is.
        If partyhistoryquery IsNot Nothing Then
            Me._querytext = partyhistoryquery.QueryText
        End If
        partyhistoryquery = Nothing

        'Set Grid Paging Number
        Me.MainGridPagingTrackerControl.MaxItemsPerPage = 100

        ' Must run before CaseParties is set, because the binding triggered by that setter applies
        ' these styles to the header and party rows.
        CreateStyles()
        Me.CaseParties = parties

        'Empty Transaction Grid
        Me.TransactionsC1FlexGrid.Rows.RemoveRange(Me.TransactionsC1FlexGrid.Rows.Fixed, Me.TransactionsC1FlexGrid.Rows.Count - 1)
    End Sub

    ''' <summary>
    ''' Once the control is sited, ParentForm wins and Tag is cleared so the stored form is not
    ''' held. Until then the constructor's Tag value is used. BindPartyCaseDataThread fetches
    ''' nothing while this returns Nothing.
    ''' </summary>
    Private Function GetParentForm() As Form
        Dim found As Form = Nothing
        If Me.ParentForm IsNot Nothing Then
            found = Me.ParentForm
            Me.Tag = Nothing
        ElseIf Me.Tag IsNot Nothing AndAlso TypeOf Me.Tag Is Form Then
            found = CType(Me.Tag, Form)
        End If
        Return found
    End Function

    ''' <summary>
    ''' Returns 0 unless the bound data has a "CaseID" column (it appears only after a DataSource
    ''' binding), at least one data row exists, and RowSel falls between 1 and the last row. Row 0
    ''' is the header.
    ''' </summary>
    Private Function GetSelectedCaseID() As Integer
        Dim found As Integer = 0
        If Me.PartyCasesC1FlexGrid.Cols.Contains(PartyCaseColumns.CaseID.ToString()) Then
            If Me.PartyCasesC1FlexGrid.Rows.Count > Me.PartyCasesC1FlexGrid.Rows.Fixed _
            AndAlso Me.PartyCasesC1FlexGrid.Rows.Count > Me.PartyCasesC1FlexGrid.RowSel _
            AndAlso Me.PartyCasesC1FlexGrid.RowSel > 0 Then
                found = FENRIZALib.Conversion.CIntFromObj(Me.PartyCasesC1FlexGrid.Rows(Me.PartyCasesC1FlexGrid.RowSel)(PartyCaseColumns.CaseID.ToString()))
            End If
        End If
        Return found
    End Function

    ''' <summary>
    ''' Same checks as GetSelectedCaseID on the transactions grid. It reads by the column name
    ''' "TransactionID", so that designer column must carry this name.
    ''' </summary>
    Private Function GetSelectedTransactionID() As Integer
        Dim found As Integer = 0
        If Me.TransactionsC1FlexGrid.Cols.Contains(eTransCol.TransactionID.ToString()) Then
            If Me.TransactionsC1FlexGrid.Rows.Count > Me.TransactionsC1FlexGrid.Rows.Fixed _
            AndAlso Me.TransactionsC1FlexGrid.Rows.Count > Me.TransactionsC1FlexGrid.RowSel _
            AndAlso Me.TransactionsC1FlexGrid.RowSel > 0 Then
                found = FENRIZALib.Conversion.CIntFromObj(Me.TransactionsC1FlexGrid.Rows(Me.TransactionsC1FlexGrid.RowSel)(eTransCol.TransactionID.ToString()))
            End If
        End If
        Return found
    End Function

    ''' <summary>
    ''' Rebuilds the party grid from scratch in two passes: first the case type's party types, then
    ''' the court type's. Each type with parties gets a header row followed by its parties in
    ''' PartySequence order.
    ''' </summary>
    Private Sub BindPartyData()
        If Me.CaseObject Is Nothing Then
            Return
        End If

        Me._loading = True

        ' Keeps only the fixed header row.
        Me.PartiesC1FlexGrid.Rows.Count = 1
        Dim cnt As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0

        ' add the parties
        Dim parties As List(Of cCaseParty) = Nothing
        Dim cpt As cCasePartyType = Nothing
        Dim cparty As cCaseParty = Nothing
        Dim nonAllowList As List(Of String) = New List(Of String)
        Dim sv As New GenericSorter(Of cCaseParty)
        sv.SortString = "PartySequence" ' to match data access layer

        ' Sorts the collection before the per-type lists are taken from it.
        Me.CaseParties.Sort("PrimaryPartyType, PartySequence")

        ' add the party types
        If Me.CaseObject.CaseType IsNot Nothing _
            AndAlso Me.CaseObject.CaseType.CasePartyTypes.Count > 0 Then

            Me.CaseObject.CaseType.CasePartyTypes.Sort("PresentationOrder")

            For i = 0 To Me.CaseObject.CaseType.CasePartyTypes.Count - 1

                cpt = Me.CaseObject.CaseType.CasePartyTypes.Items(i)

                ' Attorneys ("ATT") are left out in this pass only. The court-type pass below has
                ' no such check.
                If cpt.AllowPartyHistory AndAlso cpt.CasePartyType <> "ATT" Then
                    parties = Me.CaseParties.GetPartiesByCasePartyType(cpt.CasePartyType)
                    parties.Sort(sv)
                    If parties.Count > 0 Then
                        ' Despite its name, this list records the types already shown here, so the
                        ' court-type pass skips them and no type appears twice.
                        nonAllowList.Add(cpt.CasePartyType)

                        Me.AddCategoryRow(cpt)

                        For j = 0 To parties.Count - 1
                            cparty = parties(j)
                            ' An entry with no parent collection is attached to this one if it is
                            ' not already in it.
                            If cparty.ParentCaseParties Is Nothing Then
                                If Not Me.CaseParties.Contains(cparty) Then
                                    Me.CaseParties.Add(cparty)
                                End If
                            End If

                            If cparty.Party IsNot Nothing Then
                                cparty.Party.SortPartyNames()

                                ' alt is True when cnt is 0, so the first party of each group gets
                                ' ItemStyleB. With three parties the styles run B, A, B. cnt also
                                ' toggles for entries skipped for having no Party.
                                AddPartyRow(cparty, cpt, (cnt = 0))

                            End If
                            If cnt = 1 Then
                                cnt = 0
                            Else
                                cnt = 1
                            End If
                        Next

                        ' Resets the stripe so the next group also starts with ItemStyleB.
                        cnt = 0

                    End If
                End If

            Next
        End If

        ' add the parties
        If Me.CaseObject.CourtType IsNot Nothing _
            AndAlso Me.CaseObject.CourtType.CasePartyTypes.Count > 0 Then

            Me.CaseObject.CourtType.CasePartyTypes.Sort("PresentationOrder")

            For i = 0 To Me.CaseObject.CourtType.CasePartyTypes.Count - 1

                cpt = Me.CaseObject.CourtType.CasePartyTypes.Items(i)

                ' Only types not already shown by the case-type pass are considered here.
                If Not nonAllowList.Contains(cpt.CasePartyType) AndAlso cpt.AllowPartyHistory Then

                    parties = Me.CaseParties.GetPartiesByCasePartyType(cpt.CasePartyType)
                    parties.Sort(sv)
                    If parties.Count > 0 Then

                        Me.AddCategoryRow(cpt)

                        For j = 0 To parties.Count - 1
                            cparty = parties(j)
                            If cparty.ParentCaseParties Is Nothing Then
                                If Not Me.CaseParties.Contains(cparty) Then
                                    Me.CaseParties.Add(cparty)
                                End If
                            End If


                            If cparty.Party IsNot Nothing Then
                                cparty.Party.SortPartyNames()

                                AddPartyRow(cparty, cpt, (cnt = 0))

                            End If

                            If cnt = 1 Then
                                cnt = 0
                            Else
                                cnt = 1
                            End If
                        Next

                        cnt = 0

                    End If

                End If

            Next
        End If

        nonAllowList.Clear()
        nonAllowList = Nothing

        Me._loading = False

        ' When nothing past the header is selected, the first row holding a cCaseParty is
        ' selected, skipping header and spacer rows. Moving the cursor raises AfterRowColChange,
        ' which loads that party's cases.
        If Me.PartiesC1FlexGrid.RowSel <= 1 Then
            For i = 1 To Me.PartiesC1FlexGrid.Rows.Count - 1
                If TypeOf Me.PartiesC1FlexGrid.Rows(i).UserData Is cCaseParty Then
                    Me.PartiesC1FlexGrid.Select(i, 0)
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' After the first group (more than the header row and one other row), a blank 12-pixel spacer
    ''' row is added. The header row then carries the description and icon in every cell, and with
    ''' merging allowed those cells can merge into one band.
    ''' </summary>
    Private Sub AddCategoryRow(cpt As cCasePartyType)
        Dim Row As Row
        If Me.PartiesC1FlexGrid.Rows.Count > 2 Then
            Row = Me.PartiesC1FlexGrid.Rows.Add()
            Row.AllowMerging = True 'make the row honor the merge settings
            Row.Height = 12
            For j = 0 To Me.PartiesC1FlexGrid.Cols.Count - 1
                Row(j) = ""
            Next
        End If
        Row = Me.PartiesC1FlexGrid.Rows.Add()
        Row.AllowMerging = True
        Row.Style = Me._headerStyle
        Dim img As Image = GetCategoryImage(cpt.CasePartyType)

        For j = 0 To Me.PartiesC1FlexGrid.Cols.Count - 1
            Row.Item(j) = cpt.Description
            Me.PartiesC1FlexGrid.SetCellImage(Row.Index, j, img)
        Next
    End Sub

    ''' <summary>
    ''' UserData holds the cCaseParty, which is what BindPartyData tests to find selectable rows.
    ''' The name cell always ends with the party ID in brackets.
    ''' </summary>
    Private Sub AddPartyRow(caseParty As cCaseParty, cpt As cCasePartyType, alt As Boolean)
        If caseParty.Party IsNot Nothing Then
            Dim Row As Row = Me.PartiesC1FlexGrid.Rows.Add()

            If alt Then
                Row.Style = Me._itemStyleB
            Else
                Row.Style = Me._itemStyleA
            End If
            Row.UserData = caseParty

            If Me.PartiesC1FlexGrid.Cols.Contains("PartyID") Then
                Row(0) = caseParty.PartyID
            End If

            If Me.PartiesC1FlexGrid.Cols.Contains("PartyName") Then
                Dim displayName As String = String.Empty
                ' If DisplayName throws a NullReferenceException, "No Party Name" is used instead,
                ' so a party with id 57 shows as "No Party Name (57)".
                Try
                    displayName = caseParty.DisplayName
                Catch ex As NullReferenceException
                    displayName = "No Party Name"
                Finally
                    displayName = displayName & " (" & caseParty.PartyID.ToString() & ")"
                    Row(1) = displayName
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fetches one page of the given party's cases. BindPartyCaseData calls it directly. The wait
    ''' cursor and DoEvents let the cursor repaint before the query blocks.
    ''' </summary>
    Private Sub BindPartyCaseDataThread(ByVal partyId As Integer)
        Dim parentForm As Form = GetParentForm()

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        If parentForm IsNot Nothing Then

            Dim rowsPerPage As Integer = MainGridPagingTrackerControl.MaxItemsPerPage
            ' The pager is one-based and the fetch range is inclusive. On page 3 with 100 per
            ' page, rStart is (3-1)*100 = 200 and rEnd is 300, and rStart then becomes 201, so
            ' rows 201 to 300 are asked for.
            Dim rStart As Integer = (MainGridPagingTrackerControl.CurrentPage - 1) * rowsPerPage
            Dim rEnd As Integer = rStart + rowsPerPage
            rStart += 1 'make it one based

            ' With no case, no fetch runs and the previous _resultData is shown again.
            If Me.CaseObject IsNot Nothing Then
                Me._resultData = cCase.GetCasePartyHistory(Me.CaseObject,
                                                           partyId,
                                                           rStart,
                                                           rEnd,
                                                           CourtGlobal.DataLayer.Globals,
                                                           Me._totalItemsReturned, False, _connectionString, _courttypeids, _querytext, _lookups)
            End If

            ' The pager's totals are updated before the page check below. If CurrentPage drops
            ' from 5 to 3 with rEnd 500, then 3*100 = 300 < 500 and rows 201 to 300 are fetched.
            ' On that pass rEnd is 300, so no further call follows.
            Me.ParentBindPartyCaseData()
            ' Fewer pages, as after a larger page size, bring the pager back to its last page, whose
            ' rows are then fetched.
            If MainGridPagingTrackerControl.CurrentPage * rowsPerPage < rEnd Then Me.BindPartyCaseDataThread(partyId)
        End If

        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Sizes the pager from the total count, then binds the page. The page count is the total
    ''' divided by page size, rounded up: 250 items at 100 per page gives 250 Mod 100 = 50, so
    ''' Floor(2.5)+1 = 3 pages. 200 items give exactly 2, and 0 items give 0.
    ''' </summary>
    Private Sub ParentBindPartyCaseData()
        Dim rpp As Integer = MainGridPagingTrackerControl.MaxItemsPerPage
        MainGridPagingTrackerControl.TotalItems = Me._totalItemsReturned
        If Me._totalItemsReturned Mod rpp = 0 Then
            MainGridPagingTrackerControl.MaxPages = CInt(Me._totalItemsReturned / rpp)
        Else
            MainGridPagingTrackerControl.MaxPages = CInt(Math.Floor(Me._totalItemsReturned / rpp) + 1)
        End If

        If Me._resultData IsNot Nothing Then
            Me.PartyCasesC1FlexGrid.BeginUpdate()
            ' Binding replaces the grid's columns with the table's. CaseID is hidden rather than
            ' removed, because GetSelectedCaseID still reads it by name.
            Me.PartyCasesC1FlexGrid.DataSource = Me._resultData
            If Me.PartyCasesC1FlexGrid.Cols.Contains(PartyCaseColumns.CaseID.ToString()) Then
                Me.PartyCasesC1FlexGrid.Cols(PartyCaseColumns.CaseID.ToString()).Visible = False
            End If
            Me.PartyCasesC1FlexGrid.BringToFront()
            Me.PartyCasesC1FlexGrid.EndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Refetches using whichever party row is current. Callers check SelectedParty &gt; 0 first.
    ''' </summary>
    Private Sub BindPartyCaseData()
        BindPartyCaseDataThread(Me.SelectedParty)
    End Sub

    ''' <summary>
    ''' Clears the transactions, then refills them for the selected case. With no case selected, the
    ''' grid is left empty.
    ''' </summary>
    Private Sub BindTransactionData()
        If Me.TransactionsC1FlexGrid.Rows.Count > Me.TransactionsC1FlexGrid.Rows.Fixed Then
            ' RemoveRange takes a start index and a count. With Fixed = 1 and Count = 5, it
            ' removes 4 rows starting at row 1, keeping only the header.
            Me.TransactionsC1FlexGrid.Rows.RemoveRange(Me.TransactionsC1FlexGrid.Rows.Fixed, Me.TransactionsC1FlexGrid.Rows.Count - 1)
        End If

        Dim caseId As Integer = Me.GetSelectedCaseID
        If caseId > 0 Then
            Dim dtTrans As DataTable = Nothing
            ' The temporary case is used only to run the transaction query and is disposed at
            ' once.
            Using tempCase As cCase = New cCase(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                dtTrans = tempCase.GetTransactions(caseId)
            End Using

            Dim dtrow As Row = Nothing
            Me.TransactionsC1FlexGrid.Rows.Count = 1
            Dim dr As DataRow = Nothing
            For i = 0 To dtTrans.Rows.Count - 1
                dr = dtTrans.Rows(i)
                dtrow = Me.TransactionsC1FlexGrid.Rows.Add()
                ' The transaction ID is stored both as UserData and in its visible column.
                ' GetSelectedTransactionID reads the column.
                dtrow.UserData = FENRIZALib.Conversion.CIntFromObj(dr("TransactionID")) 'Store the transaction ID
                dtrow(eTransCol.AmountPaid) = FENRIZALib.Conversion.CDecFromObj(dr("TotalFees"))
                dtrow(eTransCol.ReceiptNumber) = FENRIZALib.Conversion.CLngFromObj(dr("ReceiptNumber"))
                dtrow(eTransCol.CashierDate) = FENRIZALib.Conversion.CDateFromObj(dr("CashierDate"))
                dtrow(eTransCol.Cashier) = Convert.ToString(dr("UserLogin"))
                dtrow(eTransCol.TransactionID) = FENRIZALib.Conversion.CIntFromObj(dr("TransactionID"))
                dtrow(eTransCol.Status) = Convert.ToString(dr("Status"))

                ' The same document icon marks each of the three action columns that MouseClick
                ' responds to.
                Me.TransactionsC1FlexGrid.SetCellImage(dtrow.Index, eTransCol.Detail, My.Resources.Document_16)
                Me.TransactionsC1FlexGrid.SetCellImage(dtrow.Index, eTransCol.Receipt, My.Resources.Document_16)
                Me.TransactionsC1FlexGrid.SetCellImage(dtrow.Index, eTransCol.Payment, My.Resources.Document_16)

            Next

        End If
    End Sub

    ''' <summary>
    ''' Shows the "TransactionDetail" report on screen for the selected transaction. Both the case
    ''' and the transaction must load (Load &gt; 0), and a missing query quietly does nothing. Any
    ''' exception is swallowed, and Finally always clears the wait cursor.
    ''' </summary>
    Private Sub PreviewDetail()
        Try
            Dim caseId As Integer = Me.GetSelectedCaseID
            Dim transId As Integer = Me.GetSelectedTransactionID

            If caseId > 0 AndAlso transId > 0 Then

                Dim cse As cCase = New cCase(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                If cse.Load(caseId) > 0 Then
                    Application.UseWaitCursor = True

                    Dim transaction As cTransaction = New cTransaction(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                    If transaction.Load(transId) > 0 Then
                        Dim query As cQuery = CourtGlobal.Globals.Queries.GetQueryByKey("TransactionDetail")

                        If query IsNot Nothing Then
                            Dim report As IReport = bReport.CreateReport(query, Nothing)
                            report.AddBaseItem(transaction, True)
                            report.PrinterName = "screen"
                            Printing.Print(report, cse, Nothing, True, Nothing, False)
                            query = Nothing
                        End If
                    End If
                    transaction.Dispose()
                    transaction = Nothing
                End If
                cse.Dispose()
                cse = Nothing
            End If
        Catch ex As Exception
            'do nothing 
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows a receipt on screen, with the transaction and the case as report items. When the
    ''' transaction's first document has an import text file document, the "ReceiptByCaseID" query
    ''' is used; otherwise "Receipt" is used. Exceptions are swallowed, as in PreviewDetail.
    ''' </summary>
    Private Sub PreviewReceipt()
        Try
            Dim caseId As Integer = Me.GetSelectedCaseID
            Dim transId As Integer = Me.GetSelectedTransactionID
            If caseId > 0 AndAlso transId > 0 Then
                Dim cse As cCase = New cCase(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                If cse.Load(caseId) > 0 Then
                    Application.UseWaitCursor = True

                    Dim transaction As cTransaction = New cTransaction(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                    If transaction.Load(transId) > 0 Then
                        Dim query As cQuery = Nothing
                        If transaction.Documents(0).GetImportTextFileDocument IsNot Nothing Then
                            query = CourtGlobal.Globals.Queries.GetQueryByKey("ReceiptByCaseID")
                        Else
                            query = CourtGlobal.Globals.Queries.GetQueryByKey("Receipt")
                        End If
                        If query IsNot Nothing Then
                            Dim report As IReport = bReport.CreateReport(query)
                            report.AddBaseItem(transaction.ToBaseItem())
                            report.AddBaseItem(cse.ToBaseItem(), False)
                            report.PrinterName = "screen"
                            Printing.Print(report, cse)
                            query = Nothing
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            'do nothing 
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens a modal image viewer over every payment of the selected transaction. It uses the
    ''' shared data layer and needs no selected case.
    ''' </summary>
    Private Sub PreviewPaymentImages()
        Dim transID As Integer = Me.GetSelectedTransactionID
        If transID > 0 Then

            Using transaction As cTransaction = New cTransaction(CourtDataLayer.DataBaseShared, CourtDataLayer.GlobalsShared)
                If transaction.Load(transID) > 0 Then

                    Dim paymentList As System.Collections.Specialized.ListDictionary = New System.Collections.Specialized.ListDictionary()
                    For Each payment As cTransactionPayment In transaction.TransactionPayments
                        ' Keys take the form "table|id", pairing each payment's table name with
                        ' its ID.
                        paymentList.Add(payment.GetTableName() & "|" & payment.ID.ToString(), payment)
                    Next
                    ' The viewer opens with no action or replace mode, and its case search
                    ' controls are hidden, so it only displays the images.
                    Using icontrol As New frmImageControl(paymentList,
                                                     ucImage.eActionMode.None,
                                                     ucImage.eReplaceMode.None)
                        icontrol.btnSearch.Visible = False
                        icontrol.txtCaseNumber.Visible = False
                        icontrol.lblUCN.Visible = False
                        icontrol.btnSearch.Visible = False

                        icontrol.ShowDialog()
                    End Using
                End If
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Starts from a blank 16x16 bitmap, so codes whose Case branch is empty (AGCY, BD, BI, CTY,
    ''' SCH, SYS) get an empty image. Unknown codes get the generic party icon.
    ''' </summary>
    Private Function GetCategoryImage(ByVal code As String) As Image
        Dim img As Image = New Bitmap(16, 16)

        Select Case code
            Case "AGCY"
            Case "BD"
            Case "BI"
            Case "CLK"
                img = My.Resources.UserHomeFemaleEdit_16
            Case "CTY"
            Case "CTYCLK"
                img = My.Resources.UserHomeFemaleEdit_16
            Case "DEF"
                img = My.Resources.party_other_16
            Case "EMP"
                img = My.Resources.party_other_16
            Case "JDG"
                img = My.Resources.party_judge_16
            Case "LF", "ATT"
                img = My.Resources.party_attorney_16
            Case "OFF"
                img = My.Resources.party_officer_16
            Case "PG"
                img = My.Resources.party_other_16
            Case "PLTF"
                img = My.Resources.party_other_16
            Case "SCH"
            Case "SYS"
            Case "WIT", "VICT"
                img = My.Resources.party_other_16
            Case Else
                img = My.Resources.party_other_16
        End Select

        Return img
    End Function

    ''' <summary>
    ''' Registers three named styles on the party grid. The header style is bold with a left-centred
    ''' icon and a background image, and the two item styles differ only in back colour, white or
    ''' AliceBlue, with dotted horizontal borders.
    ''' </summary>
    Private Sub CreateStyles()
        Dim cs As CellStyle

        ' Add header style
        Me._headerStyle = Me.PartiesC1FlexGrid.Styles.Add("HeaderStyle")
        cs = Me._headerStyle
        cs.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        cs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        cs.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.LeftCenter
        cs.ImageSpacing = 5
        cs.BackgroundImage = My.Resources.gridPartiesHeader
        cs.BackgroundImageLayout = C1.Win.C1FlexGrid.ImageAlignEnum.General

        ' Add item style for alternating row colors
        Me._itemStyleA = Me.PartiesC1FlexGrid.Styles.Add("ItemStyleA")
        cs = Me._itemStyleA
        cs.BackColor = System.Drawing.Color.White
        cs.Border.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        cs.Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Horizontal
        cs.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        cs.Border.Width = 1

        Me._itemStyleB = Me.PartiesC1FlexGrid.Styles.Add("ItemStyleB")
        cs = Me._itemStyleB
        cs.BackColor = System.Drawing.Color.AliceBlue
        cs.Border.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        cs.Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Horizontal
        cs.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Dotted
        cs.Border.Width = 1
    End Sub

    ''' <summary>
    ''' Locks the case grid and pager and shows the busy indicator. SetNotBusy reverses each step.
    ''' </summary>
    Private Sub SetBusy()
        Me.PartyCasesC1FlexGrid.Enabled = False
        Me.MainGridPagingTrackerControl.Enabled = False
        Me.PartyCasesBusyIndicator.IsBusy = True
    End Sub

    Private Sub SetNotBusy()
        Me.PartyCasesC1FlexGrid.Enabled = True
        Me.MainGridPagingTrackerControl.Enabled = True
        Me.PartyCasesBusyIndicator.IsBusy = False
    End Sub

    ''' <summary>
    ''' Fires on column changes as well as row changes. Header and spacer rows give 0 and are
    ''' ignored.
    ''' </summary>
    Private Sub PartiesC1FlexGrid_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles PartiesC1FlexGrid.AfterRowColChange
        If Me.SelectedParty > 0 Then
            Me.BindPartyCaseData()
        End If
    End Sub

    ''' <summary>
    ''' Each move in the case grid reloads the transactions for the case now selected.
    ''' </summary>
    Private Sub PartyCasesC1FlexGrid_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles PartyCasesC1FlexGrid.AfterRowColChange
        Me.BindTransactionData()
    End Sub

    Private Sub fgList_BeforeAutosizeColumn(sender As Object, e As RowColEventArgs) Handles PartyCasesC1FlexGrid.BeforeAutosizeColumn
        Me._beforeGridHeaderAction = True
    End Sub

    Private Sub PartyCasesC1FlexGrid_BeforeSort(sender As Object, e As SortColEventArgs) Handles PartyCasesC1FlexGrid.BeforeSort
        Me._beforeGridHeaderAction = True
    End Sub

    ''' <summary>
    ''' A header sort or autosize sets the flag first, so the double-click that came with it is
    ''' consumed here instead of opening a case.
    ''' </summary>
    Private Sub PartyCasesC1FlexGrid_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles PartyCasesC1FlexGrid.DoubleClick
        If Me._beforeGridHeaderAction Then
            Me._beforeGridHeaderAction = False
            Return
        End If

        If Me.SelectedPartyCase > 0 Then
            CourtGlobal.HandleToMainForm.OpenSingleCase(Me.SelectedPartyCase)
        End If
    End Sub

    Private Sub _threadManager_OnBusy(busy As Boolean)
    End Sub

    ''' <summary>
    ''' Refetches only when a party row is selected. BindPartyCaseDataThread reads the new page from
    ''' the tracker.
    ''' </summary>
    Private Sub MainGridPagingTrackerControl_PageChanged(sender As Object) Handles MainGridPagingTrackerControl.PageChanged
        If Me.SelectedParty > 0 Then
            Me.BindPartyCaseData()
        End If
    End Sub

#Region "   Transaction Grid Events"

    ''' <summary>
    ''' Acts only on the three action columns of data rows. Finally clears the wait cursor even if a
    ''' preview throws. Payment sets no wait cursor because it opens a modal dialog.
    ''' </summary>
    Private Sub TransactionsC1FlexGrid_MouseClick(sender As Object, e As MouseEventArgs) Handles TransactionsC1FlexGrid.MouseClick
        Try
            Dim row As Integer = TransactionsC1FlexGrid.MouseRow
            Dim col As Integer = TransactionsC1FlexGrid.MouseCol


            If col = eTransCol.Detail OrElse col = eTransCol.Receipt OrElse col = eTransCol.Payment Then
                If row > 0 Then
                    Dim type As eTransCol = CType(col, eTransCol)

                    Select Case type
                        Case eTransCol.Detail
                            Application.UseWaitCursor = True
                            Me.PreviewDetail()
                        Case eTransCol.Receipt
                            Application.UseWaitCursor = True
                            Me.PreviewReceipt()
                        Case eTransCol.Payment
                            Me.PreviewPaymentImages()
                    End Select
                End If
            End If
        Finally
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Shows a hand over every column from Detail onward, which relies on the action columns being
    ''' last in eTransCol.
    ''' </summary>
    Private Sub TransactionsC1FlexGrid_MouseEnterCell(sender As Object, e As RowColEventArgs) Handles TransactionsC1FlexGrid.MouseEnterCell
        If e.Col >= eTransCol.Detail AndAlso e.Row > 0 Then
            TransactionsC1FlexGrid.Cursor = Cursors.Hand
        End If
    End Sub

    ''' <summary>
    ''' Only resets a hand cursor set by MouseEnterCell, leaving other cursors as they are.
    ''' </summary>
    Private Sub TransactionsC1FlexGrid_MouseLeaveCell(sender As Object, e As RowColEventArgs) Handles TransactionsC1FlexGrid.MouseLeaveCell
        If TransactionsC1FlexGrid.Cursor = Cursors.Hand Then
            TransactionsC1FlexGrid.Cursor = Cursors.Default
        End If
    End Sub

#End Region

End Class
