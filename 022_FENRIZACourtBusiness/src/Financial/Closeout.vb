' A cashier's closeout of a day: the payments the cashier took that no closeout holds yet, what
' the system counts of cash (net of the change given) and checks, and what the drawer held
' against it (over/short); the cashier reconciles it first, a supervisor (finance) after.
Namespace FENRIZA.Court.Business

    Partial Public Class cCloseout

        Private Function DecimalColumn(ByVal pName As String) As Decimal
            Return CDecFromObj(GetValue(pName))
        End Function

        <DBColumn("decimal")>
        Public Overridable Property SystemCash As Decimal
            Get
                Return DecimalColumn("SystemCash")
            End Get
            Set(ByVal value As Decimal)
                SetValue("SystemCash", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property SystemChecks As Decimal
            Get
                Return DecimalColumn("SystemChecks")
            End Get
            Set(ByVal value As Decimal)
                SetValue("SystemChecks", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property CashOverShort As Decimal
            Get
                Return DecimalColumn("CashOverShort")
            End Get
            Set(ByVal value As Decimal)
                SetValue("CashOverShort", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property ChecksOverShort As Decimal
            Get
                Return DecimalColumn("ChecksOverShort")
            End Get
            Set(ByVal value As Decimal)
                SetValue("ChecksOverShort", value)
            End Set
        End Property

        <DBColumn("nvarchar", 255)>
        Public Overridable Property PaymentLocation As String
            Get
                Return CStrFromObj(GetValue("PaymentLocation"))
            End Get
            Set(ByVal value As String)
                SetValue("PaymentLocation", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CloseoutSequence As Integer
            Get
                Return CIntFromObj(GetValue("CloseoutSequence"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CloseoutSequence", value)
            End Set
        End Property

        ''' <summary>
        ''' Loads the payments of the cashier's completed transactions up to the closeout's day
        ''' that no other closeout holds (this one's own included).
        ''' </summary>
        Public Sub LoadUnreconciledPayments()
            Dim lDay As Date = If(CloseoutDate = Date.MinValue, _DB.GetCurrentDateTime, CloseoutDate).Date
            TransactionPayments.LoadBySQL("SELECT p.* FROM tblTransactionPayment p JOIN tblTransaction t ON t.TransactionID = p.TransactionID " &
                "WHERE t.CashierByUserID = @UserID AND t.TransactionStatus = @Completed AND t.CashierDate < @NextDay AND (p.CloseoutID IS NULL OR p.CloseoutID = 0 OR p.CloseoutID = @CloseoutID)",
                _DB.Param("@UserID", CashierByUserID), _DB.Param("@Completed", CInt(eTransactionStatus.Completed)), _DB.Param("@NextDay", lDay.AddDays(1)), _DB.Param("@CloseoutID", CloseoutID))
        End Sub

        Private Function CategoryOf(ByVal pPayment As cTransactionPayment) As String
            Return If(pPayment.PaymentType Is Nothing, "", pPayment.PaymentType.PaymentCategory.Trim.ToUpper)
        End Function

        Private Function Active() As IEnumerable(Of cTransactionPayment)
            Return TransactionPayments.Where(Function(p) p.VoidDate = Date.MinValue)
        End Function

        ''' <summary>
        ''' What the closeout's payments of a category come to ("OTHER": those that are not cash,
        ''' checks, bonds nor credit); cash net of the change given back.
        ''' </summary>
        Public Function GetPaymentAmountsByPaymentCategory(ByVal pCategory As String) As Decimal
            Dim lCategory As String = pCategory.Trim.ToUpper
            Dim lMain() As String = {"CASH", "CHECK", "BOND", "CREDIT"}
            Return Active.Where(Function(p) If(lCategory = "OTHER", Not lMain.Contains(CategoryOf(p)), CategoryOf(p) = lCategory)).
                Sum(Function(p) p.PaymentAmount - If(CategoryOf(p) = "CASH", CDecFromObj(p.Change), 0D))
        End Function

        ''' <summary>The system's cash and checks of the closeout's payments.</summary>
        Public Sub SetSystemPayments()
            SystemCash = GetPaymentAmountsByPaymentCategory("CASH")
            SystemChecks = GetPaymentAmountsByPaymentCategory("CHECK")
        End Sub

        ''' <summary>Cash over/short: the drawer's end less its start less the system's cash; checks: counted less the system's.</summary>
        Public Sub UpdateOverShort()
            CashOverShort = CDecFromObj(EndingCash) - CDecFromObj(StartingCash) - SystemCash
            ChecksOverShort = CDecFromObj(TotalChecks) - SystemChecks
        End Sub

        ''' <summary>Reads the reconciled flags again (another user may have changed them).</summary>
        Public Sub RefreshReconciledFields()
            If IsNew Then Exit Sub
            Dim lRow As DataTable = Table(_DB, "SELECT CashierReconciled, CashierReconciledDate, SupervisorReconciled FROM tblCloseout WHERE CloseoutID = @ID", "@ID", CloseoutID)
            If lRow.Rows.Count = 0 Then Exit Sub
            SuppressDirty = True
            CashierReconciled = CBoolFromObj(lRow.Rows(0)("CashierReconciled"))
            CashierReconciledDate = CDateFromObj(lRow.Rows(0)("CashierReconciledDate"))
            SupervisorReconciled = CBoolFromObj(lRow.Rows(0)("SupervisorReconciled"))
            SuppressDirty = False
        End Sub

        ''' <summary>
        ''' The cashier's reconcile takes the closeout's payments into it (and stores them); the
        ''' supervisor's marks it finance reconciled.
        ''' </summary>
        Public Sub Reconcile(ByVal pSupervisor As Boolean)
            If pSupervisor Then
                SupervisorReconciled = True
                Exit Sub
            End If
            SetSystemPayments()
            UpdateOverShort()
            CashierReconciled = True
            CashierReconciledDate = _DB.GetCurrentDateTime
            If IsNew Then Save()
            For Each lPayment As cTransactionPayment In TransactionPayments
                lPayment.CloseoutID = CloseoutID
            Next
            TransactionPayments.Save()
        End Sub

        ''' <summary>Undoes the supervisor's reconcile, or the cashier's (its payments are free again).</summary>
        Public Sub Unreconcile(ByVal pSupervisor As Boolean)
            If pSupervisor Then
                SupervisorReconciled = False
                Exit Sub
            End If
            CashierReconciled = False
            CashierReconciledDate = Date.MinValue
            _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblTransactionPayment SET CloseoutID = NULL WHERE CloseoutID = @ID", "@ID", CloseoutID))
            TransactionPayments.Clear()
        End Sub

    End Class

    Partial Public Class cAccountingDate

        Public ReadOnly Property Closed As Boolean
            Get
                Return CloseDate <> Date.MinValue
            End Get
        End Property

        Public ReadOnly Property Open As Boolean
            Get
                Return Not Closed
            End Get
        End Property

        ''' <summary>Closes the accounting day now, by the signed-in user, and stores it.</summary>
        Public Sub CloseDay()
            CloseDate = _DB.GetCurrentDateTime
            CloseByID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            Save()
        End Sub

        ''' <summary>Opens the accounting day again and stores it.</summary>
        Public Sub OpenDay()
            CloseDate = Date.MinValue
            CloseByID = 0
            Save()
        End Sub

    End Class

    Partial Public Class cCloseouts

        Private _AccountingDate As cAccountingDate

        ''' <summary>The accounting day of the closeouts loaded (its row made when the day has none).</summary>
        Public ReadOnly Property AccountingDate As cAccountingDate
            Get
                If _AccountingDate Is Nothing Then _AccountingDate = AccountingDayOf(If(_Day = Date.MinValue, _DB.GetCurrentDateTime, _Day))
                Return _AccountingDate
            End Get
        End Property

        Private _Day As Date

        Private Function AccountingDayOf(ByVal pDay As Date) As cAccountingDate
            Dim lDay As New cAccountingDate(_DB)
            Dim lID As Integer = CIntFromObj(Scalar(_DB, "SELECT TOP 1 AccountingDateID FROM tblAccountingDate WHERE AccountingDate >= @Day AND AccountingDate < @NextDay", "@Day", pDay.Date, "@NextDay", pDay.Date.AddDays(1)))
            If lID > 0 AndAlso lDay.Load(lID) Then Return lDay
            lDay.AccountingDate = pDay.Date
            lDay.Save()
            Return lDay
        End Function

        Private Sub SetDay(ByVal pDay As Date)
            If _Day <> pDay.Date Then _AccountingDate = Nothing
            _Day = pDay.Date
        End Sub

        Private Sub LoadWhere(ByVal pWhere As String, ByVal ParamArray pParams() As Common.DbParameter)
            LoadBySQL("SELECT * FROM tblCloseout WHERE " & pWhere, pParams)
        End Sub

        Public Sub LoadByCloseoutDate(ByVal pDate As Date)
            SetDay(pDate)
            LoadWhere("CloseoutDate >= @Day AND CloseoutDate < @NextDay", _DB.Param("@Day", pDate.Date), _DB.Param("@NextDay", pDate.Date.AddDays(1)))
        End Sub

        Public Sub LoadByCashierByUserIDCloseoutDate(ByVal pUserID As Integer, ByVal pDate As Date)
            SetDay(pDate)
            LoadWhere("CashierByUserID = @UserID AND CloseoutDate >= @Day AND CloseoutDate < @NextDay", _DB.Param("@UserID", pUserID), _DB.Param("@Day", pDate.Date), _DB.Param("@NextDay", pDate.Date.AddDays(1)))
        End Sub

        ''' <summary>A new closeout of the cashier, added to the collection.</summary>
        Public Overloads Function CreateNew(ByVal pCashierByUserID As Integer) As cCloseout
            Dim lCloseout As cCloseout = CreateNew()
            lCloseout.CashierByUserID = pCashierByUserID
            lCloseout.CloseoutSequence = Me.Where(Function(c) c.CashierByUserID = pCashierByUserID).Select(Function(c) c.CloseoutSequence).DefaultIfEmpty(0).Max + 1
            Return lCloseout
        End Function

        ''' <summary>
        ''' The cashiers (CashierByUserID) with a closeout of the day or payments no closeout
        ''' holds up to it: all of them for a supervisor, else only pUserID.
        ''' </summary>
        Public Shared Function GetCloseouts(ByVal pSupervisor As Boolean, ByVal pDate As Date, ByVal pUserID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As DataSet
            Dim lDB As FENRIZADataBase = DB(pDB)
            Dim lUser As String = If(pSupervisor, "", " AND x.CashierByUserID = @UserID")
            Return lDB.GetDataSet(Command(lDB, "SELECT DISTINCT x.CashierByUserID FROM (" &
                "SELECT CashierByUserID FROM tblCloseout WHERE CloseoutDate >= @Day AND CloseoutDate < @NextDay " &
                "UNION SELECT t.CashierByUserID FROM tblTransactionPayment p JOIN tblTransaction t ON t.TransactionID = p.TransactionID " &
                "WHERE t.TransactionStatus = @Completed AND t.CashierDate < @NextDay AND (p.CloseoutID IS NULL OR p.CloseoutID = 0)) x WHERE x.CashierByUserID IS NOT NULL" & lUser,
                "@Day", pDate.Date, "@NextDay", pDate.Date.AddDays(1), "@Completed", CInt(eTransactionStatus.Completed), "@UserID", pUserID), False)
        End Function

        ''' <summary>The first position of an item whose field holds the value; -1 when none.</summary>
        Public Function FindFirstIndexOf(ByVal pFieldName As String, ByVal pValue As Object) As Integer
            Return Items.FindIndex(Function(c) Object.Equals(CStrFromObj(c.FieldByName(pFieldName)), CStrFromObj(pValue)))
        End Function

        Public Function FindLastIndexOf(ByVal pFieldName As String, ByVal pValue As Object) As Integer
            Return Items.FindLastIndex(Function(c) Object.Equals(CStrFromObj(c.FieldByName(pFieldName)), CStrFromObj(pValue)))
        End Function

        ''' <summary>Whether every closeout is reconciled: by finance when pSupervisor, else by its cashier.</summary>
        Public Function AllReconciled(ByVal pSupervisor As Boolean) As Boolean
            Return Me.All(Function(c) If(pSupervisor, c.SupervisorReconciled, c.CashierReconciled))
        End Function

    End Class

End Namespace
