' What the main program's screens ask of the globals besides their lists' rows: lists of court
' type status and redaction settings, payment plan statuses, payment providers, county parties,
' master funds and accounts; loading anew, statistics, the next working day, warrants' process
' actions, what refers to a record, who may take items of a storage type, and field defaults by ID.
Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal

        ''' <summary>The case a screen is opening at the moment (0 when none), so a list does not open it twice.</summary>
        Public Property OpeningCaseIDRightNow As Integer

        ''' <summary>Loads the globals anew for the settings group (pLoadAll: the main lists at once).</summary>
        Public Sub Load(ByVal pSettingsGroup As String, ByVal pLoadAll As Boolean)
            ClearGlobals("")
            If pLoadAll Then
                Dim lTouch As Object = {CourtTypes, Fees, PaymentTypes, Lookups}
            End If
        End Sub

        ''' <summary>The number of statements the program ran against the database.</summary>
        Public ReadOnly Property SaveCount As Integer
            Get
                Return CIntFromObj(Database.Stats.GetTextStats.Split(CChar(vbLf)).Length)
            End Get
        End Property

        ''' <summary>The loaded global lists with their item counts, one a line.</summary>
        Public Function GetGlobalStats() As String
            Dim lText As New Text.StringBuilder("Global lists:" & vbCrLf)
            SyncLock _Lists
                For Each lPair As KeyValuePair(Of Type, IPTGBaseClassCollection) In _Lists.OrderBy(Function(p) p.Key.Name)
                    lText.AppendLine(String.Format("{0}: {1}", lPair.Key.Name, lPair.Value.Count))
                Next
            End SyncLock
            Return lText.ToString
        End Function

        ''' <summary>The open parties: ID and name.</summary>
        Public Function GetOpenPartysTable() As DataTable
            Dim lTable As New DataTable("OpenParties")
            lTable.Columns.Add("PartyID", GetType(Integer))
            lTable.Columns.Add("DisplayName", GetType(String))
            SyncLock _OpenParties
                For Each lParty As KeyValuePair(Of Integer, cParty) In _OpenParties
                    lTable.Rows.Add(lParty.Key, If(lParty.Value Is Nothing, "", lParty.Value.DisplayName))
                Next
            End SyncLock
            Return lTable
        End Function

        ''' <summary>pDate, or the first day after it that is neither a weekend day nor a holiday (tblHoliday).</summary>
        Public Function GetNextNonWeekendNonHolidayDate(ByVal pDate As Date) As Date
            Dim lHolidays As List(Of Date) = Table(Database, "SELECT HolidayDate FROM tblHoliday WHERE HolidayDate >= @From", "@From", pDate.Date).
                Rows.Cast(Of DataRow).Select(Function(r) CDateFromObj(r(0)).Date).ToList
            Dim lDate As Date = pDate
            While lDate.DayOfWeek = DayOfWeek.Saturday OrElse lDate.DayOfWeek = DayOfWeek.Sunday OrElse lHolidays.Contains(lDate.Date)
                lDate = lDate.AddDays(1)
            End While
            Return lDate
        End Function

        ''' <summary>The process actions that carry the warrant number.</summary>
        Public Function GetCaseProcessActionIDsByWarrantNumber(ByVal pWarrantNumber As String) As List(Of Integer)
            Return Table(Database, "SELECT CaseProcessActionID FROM tblCaseProcessAction WHERE WarrantNumber = @Warrant ORDER BY CaseProcessActionID", "@Warrant", pWarrantNumber).
                Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
        End Function

        ''' <summary>
        ''' The rows of other tables that refer to the record (a column of its key's name holding
        ''' its ID), one line a table with their count; empty when none does.
        ''' </summary>
        Public Function FindAllForeignKeyReferences(ByVal pTableName As String, ByVal pKeyField As String, ByVal pID As Integer) As Text.StringBuilder
            Dim lText As New Text.StringBuilder
            Dim lTables As DataTable = Table(Database, "SELECT TABLE_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME = @Field AND TABLE_NAME <> @Table ORDER BY TABLE_NAME", "@Field", pKeyField, "@Table", pTableName)
            For Each lRow As DataRow In lTables.Rows
                Dim lTable As String = CStrFromObj(lRow(0))
                If Not lTable.StartsWith("tbl", StringComparison.OrdinalIgnoreCase) OrElse lTable.Any(Function(c) Not (Char.IsLetterOrDigit(c) OrElse c = "_"c)) Then Continue For
                Dim lCount As Integer = CIntFromObj(Scalar(Database, "SELECT COUNT(*) FROM " & lTable & " WHERE [" & pKeyField & "] = @ID", "@ID", pID))
                If lCount > 0 Then lText.AppendLine(String.Format("{0}: {1} record(s)", lTable.Substring(3), lCount))
            Next
            Return lText
        End Function

        ''' <summary>The parties who may take items of the storage item type: the users (DisplayName, PartyID).</summary>
        Public Function PartyDropDownDataset(ByVal pStorageItemTypeID As Integer) As DataTable
            Dim lTable As New DataTable
            lTable.Columns.Add("DisplayName", GetType(String))
            lTable.Columns.Add("PartyID", GetType(Integer))
            For Each lUser As cParty In PartyUsers.OrderBy(Function(p) p.DisplayName)
                lTable.Rows.Add(lUser.DisplayName, lUser.PartyID)
            Next
            Return lTable
        End Function

        ''' <summary>A field default by its ID (the number in a template field's name).</summary>
        Public Function FieldDefaults_GetByFieldIdentifier(ByVal pFieldDefaultID As Integer) As cFieldDefault
            Return FieldDefaults.GetByID(pFieldDefaultID)
        End Function

        Public ReadOnly Property CourtTypeProcessActionTypeStatuss As cCourtTypeProcessActionTypeStatuss
            Get
                Return GetGlobalCollection(Of cCourtTypeProcessActionTypeStatuss)()
            End Get
        End Property

        Public ReadOnly Property CourtTypeDocketCodeRedacts As cCourtTypeDocketCodeRedacts
            Get
                Return GetGlobalCollection(Of cCourtTypeDocketCodeRedacts)()
            End Get
        End Property

        Public ReadOnly Property PaymentPlanStatuses As cPaymentPlanStatuses
            Get
                Return GetGlobalCollection(Of cPaymentPlanStatuses)()
            End Get
        End Property

        Public ReadOnly Property PaymentProviders As cPaymentProviders
            Get
                Return GetGlobalCollection(Of cPaymentProviders)()
            End Get
        End Property

        ''' <summary>The county parties (primary party type CNTY), e.g. the clerk whose seal stamps documents.</summary>
        Public ReadOnly Property PartyCounties As cPartyCounties
            Get
                Return GetGlobalCollection(Of cPartyCounties)()
            End Get
        End Property

        Public ReadOnly Property MasterFunds As cMasterFunds
            Get
                Return GetGlobalCollection(Of cMasterFunds)()
            End Get
        End Property

        Public ReadOnly Property MasterAccounts As cMasterAccounts
            Get
                Return GetGlobalCollection(Of cMasterAccounts)()
            End Get
        End Property

    End Class

    Public Class cPartyCounties
        Inherits cPartyList(Of cParty)
        Public Sub New()
            MyBase.New("CNTY")
        End Sub
    End Class

    Partial Public Class cCourtTypeProcessActionTypeStatus

        <DBColumn("int")>
        Public Overridable Property CourtTypeProcessActionTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeProcessActionTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeProcessActionTypeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property StatusCode As String
            Get
                Return CStrFromObj(GetValue("StatusCode"))
            End Get
            Set(ByVal value As String)
                SetValue("StatusCode", value)
            End Set
        End Property

    End Class

    Public Class cCourtTypeProcessActionTypeStatuss
        Inherits FENRIZABaseClassCollection(Of cCourtTypeProcessActionTypeStatus)

        ''' <summary>The status setting of a court type's process action type for the status code.</summary>
        Public Function GetCourtTypeProcessActionTypeStatus(ByVal pCourtTypeProcessActionTypeID As Integer, ByVal pStatusCode As String) As cCourtTypeProcessActionTypeStatus
            Return Me.FirstOrDefault(Function(s) s.CourtTypeProcessActionTypeID = pCourtTypeProcessActionTypeID AndAlso String.Equals(If(s.StatusCode, "").Trim, If(pStatusCode, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCourtTypeDocketCodeRedact

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocketCodeID As Integer
            Get
                Return CIntFromObj(GetValue("DocketCodeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocketCodeID", value)
            End Set
        End Property

    End Class

    Public Class cCourtTypeDocketCodeRedacts
        Inherits FENRIZABaseClassCollection(Of cCourtTypeDocketCodeRedact)

        ''' <summary>The court type's redaction setting for the docket code; Nothing when it keeps the code's own.</summary>
        Public Function GetByCourtTypeIDAndDocketCodeID(ByVal pCourtTypeID As Integer, ByVal pDocketCodeID As Integer) As cCourtTypeDocketCodeRedact
            Return Me.FirstOrDefault(Function(r) r.CourtTypeID = pCourtTypeID AndAlso r.DocketCodeID = pDocketCodeID)
        End Function
    End Class

    Partial Public Class cPaymentPlanStatus

        ''' <summary>The status as a payment plan stores it (tblPaymentPlan.Status).</summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Status As String
            Get
                Return CStrFromObj(GetValue("Status"))
            End Get
            Set(ByVal value As String)
                SetValue("Status", value)
            End Set
        End Property

    End Class

    Partial Public Class cPaymentPlanStatus

        ''' <summary>Whether a plan in this status takes payments.</summary>
        <DBColumn("bit")>
        Public Overridable Property AllowPayment As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPayment"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPayment", value)
            End Set
        End Property

        ''' <summary>The actions a plan in this status may take (tblPaymentPlanStatusAction).</summary>
        Public ReadOnly Property PaymentPlanStatusActions As cPaymentPlanStatusActions
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lActions As New cPaymentPlanStatusActions
                If lGlobals Is Nothing OrElse PaymentPlanStatusID <= 0 Then Return lActions
                Dim lIDs As List(Of Integer) = Table(_DB, "SELECT PaymentPlanActionID FROM tblPaymentPlanStatusAction WHERE PaymentPlanStatusID = @ID", "@ID", PaymentPlanStatusID).
                    Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
                lActions.AddRange(lGlobals.PaymentPlanActions.Where(Function(a) lIDs.Contains(a.PaymentPlanActionID)))
                Return lActions
            End Get
        End Property

    End Class

    Public Class cPaymentPlanStatusActions
        Inherits List(Of cPaymentPlanAction)

        ''' <summary>The action taken, or undone, by the tool of that name.</summary>
        Public Function GetByAction(ByVal pToolName As String) As cPaymentPlanAction
            Return Me.FirstOrDefault(Function(a) String.Equals(If(a.Action, "").Trim, If(pToolName, "").Trim, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(If(a.UndoAction, "").Trim, If(pToolName, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class cPaymentPlanStatuses
        Inherits FENRIZABaseClassCollection(Of cPaymentPlanStatus)

        Public Function GetByStatus(ByVal pStatus As String) As cPaymentPlanStatus
            Return Me.FirstOrDefault(Function(s) String.Equals(If(s.Status, "").Trim, If(pStatus, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class cPaymentProviders
        Inherits FENRIZABaseClassCollection(Of cPaymentProvider)
    End Class

    ''' <summary>A fund of the master chart of accounts.</summary>
    <FENRIZATableInfo("tblMasterFund")>
    Public Class cMasterFund
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property MasterFundID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        Private _MasterGLs As cMasterGLs

        ''' <summary>The GL accounts of the fund.</summary>
        <ForeignKeyTable("tblMasterGL")>
        Public ReadOnly Property MasterGLs As cMasterGLs
            Get
                Return ChildList(_MasterGLs, Me)
            End Get
        End Property
    End Class

    Public Class cMasterFunds
        Inherits FENRIZABaseClassCollection(Of cMasterFund)
    End Class

    ''' <summary>An account of the master chart of accounts (a fund's accounts are linked on the admin screen).</summary>
    <FENRIZATableInfo("tblMasterAccount")>
    Public Class cMasterAccount
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property MasterAccountID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property AccountNumber As String
            Get
                Return CStrFromObj(GetValue("AccountNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("AccountNumber", value)
            End Set
        End Property
    End Class

    Public Class cMasterAccounts
        Inherits FENRIZABaseClassCollection(Of cMasterAccount)
    End Class

    Partial Public Class cMasterGL

        <DBColumn("int")>
        Public Overridable Property MasterFundID As Integer
            Get
                Return CIntFromObj(GetValue("MasterFundID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MasterFundID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property MasterAccountID As Integer
            Get
                Return CIntFromObj(GetValue("MasterAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MasterAccountID", value)
            End Set
        End Property

        ''' <summary>The master account (its number) of the GL account.</summary>
        Public ReadOnly Property MasterAccount As cMasterAccount
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing, Nothing, lGlobals.MasterAccounts.GetByID(MasterAccountID))
            End Get
        End Property

    End Class

End Namespace
