' Lets the user pick one stored document from a date-bounded search, either the import text file
' behind each payment transaction or a check reconciliation document, and hands it back through
' CurrentDocument. The constructor seeds the two date pickers, whose ValueChanged handlers copy
' user changes into StartDate and EndDate. Search fills any missing dates, checks their order,
' picks a query by FileMode and passes the results to the matching LoadGrid overload. That
' overload stores each cDocument in its row's UserData. Row changes then set CurrentDocument, and
' OK or double-click closes the dialog with OK only when a document is selected.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid.Column
Imports C1.Win.C1FlexGrid
Public Class frmSelectExportFile

#Region " Properties..."
    Enum eFileMode
        PaymentFile
        CheckReconciliation
    End Enum
    Private _FileMode As eFileMode = eFileMode.PaymentFile
    Private _StartDate As DateTime = Nothing
    Private _EndDate As DateTime = Nothing
    Private _CurrentDocument As cDocument = Nothing
    ''' <summary>
    ''' Raised while Search writes a picker itself, so the ValueChanged handlers skip copying that
    ''' value back into StartDate or EndDate.
    ''' </summary>
    Private bSettingDTP As Boolean
#End Region

#Region " Constructors..."
    Public Sub New(ByVal peFileMode As eFileMode)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Dim ldtmNow As DateTime = CourtGlobal.Database.GetCurrentDateTime
        ' Default range is the two months up to the database's current time, not the local clock.
        dtpStartDate.Value = ldtmNow.AddMonths(-2)
        dtpEndDate.Value = ldtmNow

        FileMode = peFileMode
    End Sub

#End Region

#Region " Define Property Procedures..."

    Public Property FileMode() As eFileMode
        Get
            Return _FileMode
        End Get
        Set(ByVal Value As eFileMode)
            _FileMode = Value
        End Set
    End Property
    Public Property StartDate() As DateTime
        Get
            Return _StartDate
        End Get
        Set(ByVal Value As DateTime)
            _StartDate = Value
        End Set
    End Property
    Public Property EndDate() As DateTime
        Get
            Return _EndDate
        End Get
        Set(ByVal Value As DateTime)
            _EndDate = Value
        End Set
    End Property
    Public Property CurrentDocument() As cDocument
        Get
            Return _CurrentDocument
        End Get
        Set(ByVal Value As cDocument)
            _CurrentDocument = Value
        End Set
    End Property

#End Region

#Region " Private Methods..."

    Private Sub Search()
        Dim lTransactions As cTransactions
        Dim lTransaction As cTransaction

        ' An unset DateTime compares equal to Nothing (DateTime.MinValue), so a date the user
        ' never touched is filled here, as in the constructor.
        If StartDate = Nothing Then
            StartDate = CourtGlobal.Database.GetCurrentDateTime.AddMonths(-2)
            bSettingDTP = True
            dtpStartDate.Value = StartDate
            bSettingDTP = False
        End If

        If EndDate = Nothing Then
            EndDate = CourtGlobal.Database.GetCurrentDateTime
            bSettingDTP = True
            dtpEndDate.Value = EndDate
            bSettingDTP = False
        End If

        ' The grid keeps its previous rows when the range is rejected.
        If StartDate > EndDate Then
            MessageBox.Show("Startdate is greater than EndDate.  No records will be returned.", _
                            "Invalid Date Range", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If FileMode = eFileMode.PaymentFile Then
            Dim aTransactionIDs() As Integer

            ' Each transaction ID is loaded one at a time, so the cost grows with the number of
            ' IDs returned, and the list is then sorted newest first by CreateDate.
            aTransactionIDs = cDocuments.ExportFileTransactionIDs(StartDate, EndDate)
            lTransactions = New cTransactions(CourtGlobal.Database, CourtGlobal.Globals)

            For Each liTransactionID As Integer In aTransactionIDs

                lTransaction = New cTransaction(CourtGlobal.Database, CourtGlobal.Globals)
                lTransaction.Load(liTransactionID)
                lTransactions.Add(lTransaction)
            Next
            lTransactions.Sort("CreateDate DESC")
            LoadGrid(lTransactions)
            lTransactions.Dispose()

        Else
            Dim lDocuments As cDocuments

            lDocuments = New cDocuments(CourtGlobal.Database, CourtGlobal.Globals)
            ' The collection is emptied and disposed once the grid is filled, while the grid rows
            ' still hold the documents in UserData.
            lDocuments.LoadCheckReconcileDocuments(StartDate, EndDate)
            LoadGrid(lDocuments)
            lDocuments.Clear()
            lDocuments.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The grid's first column holds the transaction's CashierDate here, under its own caption,
    ''' with receipt and transaction ID shown.
    ''' </summary>
    Private Sub LoadGrid(ByVal pTransactions As cTransactions)
        Dim lDocument As cDocument = Nothing

        Try

            fgFiles.Cols.Item("CashierDate").Caption = "CashierDate"
            fgFiles.Cols("ReceiptNumber").Visible = True
            fgFiles.Cols("TransactionID").Visible = True

            ' Stale document references are dropped from every row before the grid is cut back to
            ' its header row.
            For Each lRow As Row In fgFiles.Rows
                lRow.UserData = Nothing
            Next

            pnlBase.SuspendLayout()
            fgFiles.SuspendLayout()
            ' Leaves one row, the header, so results always start at Rows.Fixed.
            fgFiles.Rows.Count = 1

            lDocument = Nothing
            For Each lTransaction As cTransaction In pTransactions

                ' Only the first document of each transaction is used, and its import text file
                ' document is what the row carries and what the dialog returns.
                lDocument = lTransaction.Documents(0).GetImportTextFileDocument

                Dim lRow As Row = fgFiles.Rows.Add()
                lRow.UserData = lDocument
                lRow.Item("CashierDate") = lTransaction.CashierDate
                lRow.Item("ReceiptNumber") = lTransaction.ReceiptNumber
                lRow.Item("TransactionID") = lTransaction.TransactionID

                Dim sFileType() As String
                ' FileType joins the third and fourth dot-separated parts, e.g. "a.b.c.d" gives
                ' "c_d". A name with fewer than four parts throws, the Catch shows the error, and
                ' the rows added so far stay.
                sFileType = lDocument.DocumentExtension.Split(".".ToCharArray)
                lRow.Item("FileType") = String.Format("{0}_{1}", sFileType(2), sFileType(3))
                lRow.Item("DocumentID") = lDocument.DocumentID
            Next

            lDocument = Nothing

            If fgFiles.Rows.Count <= fgFiles.Rows.Fixed Then
                Me.pnlNoResults.BringToFront()
            Else
                Me.fgFiles.BringToFront()
                ' Moving to -1 first forces a real row change, so AfterRowColChange fires and
                ' CurrentDocument becomes the first data row even if that row index was already
                ' current.
                fgFiles.Row = -1
                fgFiles.Row = fgFiles.Rows.Fixed
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            fgFiles.ResumeLayout()
            pnlBase.ResumeLayout()
        End Try

    End Sub
    ''' <summary>
    ''' Reuses the same columns for reconciliation documents. The first column is relabelled
    ''' ReconcileDate and takes each document's CreateDate, and the transaction columns are hidden.
    ''' </summary>
    Private Sub LoadGrid(ByVal pDocuments As cDocuments)
        Try

            fgFiles.Cols.Item("CashierDate").Caption = "ReconcileDate"
            fgFiles.Cols("ReceiptNumber").Visible = False
            fgFiles.Cols("TransactionID").Visible = False

            For Each lRow As Row In fgFiles.Rows
                lRow.UserData = Nothing
            Next

            pnlBase.SuspendLayout()
            fgFiles.SuspendLayout()
            fgFiles.Rows.Count = 1
            For Each lDocument As cDocument In pDocuments

                Dim lRow As Row = fgFiles.Rows.Add()
                lRow.UserData = lDocument
                lRow.Item("CashierDate") = lDocument.CreateDate

                Dim sFileType() As String
                sFileType = lDocument.DocumentExtension.Split(".".ToCharArray)
                ' Same four-part extension rule and error path as the transaction overload.
                lRow.Item("FileType") = String.Format("{0}_{1}", sFileType(2), sFileType(3))
                lRow.Item("DocumentID") = lDocument.DocumentID
            Next

            If fgFiles.Rows.Count <= fgFiles.Rows.Fixed Then
                Me.pnlNoResults.BringToFront()
            Else
                Me.fgFiles.BringToFront()
                fgFiles.Row = -1
                fgFiles.Row = fgFiles.Rows.Fixed
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            fgFiles.ResumeLayout()
            pnlBase.ResumeLayout()
        End Try

    End Sub

#End Region

#Region " Events..."

    Private Sub fgFiles_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgFiles.AfterRowColChange
        ' Row 0 is the header. TryCast gives Nothing for a row without a cDocument, which keeps OK
        ' from succeeding.
        If fgFiles.Row > 0 Then
            CurrentDocument = TryCast(fgFiles.Rows.Item(fgFiles.Row).UserData, cDocument)
        Else
            CurrentDocument = Nothing
        End If
    End Sub

    Private Sub fgFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgFiles.DoubleClick
        ' Setting DialogResult closes the modal form. The caller reads CurrentDocument only when
        ' the result is OK.
        If Not CurrentDocument Is Nothing Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not CurrentDocument Is Nothing Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Search()
    End Sub

    Private Sub dtpStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartDate.ValueChanged
        ' Keeps the property in step with the picker only for user edits; Search sets both itself
        ' under the flag.
        If bSettingDTP = False Then
            StartDate = dtpStartDate.Value
        End If
    End Sub

    Private Sub dtpEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndDate.ValueChanged
        If bSettingDTP = False Then
            EndDate = dtpEndDate.Value
        End If
    End Sub

#End Region

End Class
