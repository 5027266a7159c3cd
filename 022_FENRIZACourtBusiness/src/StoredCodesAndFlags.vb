' Members of the business objects that 010's screens (case, cashier, warrant, keyboard and admin
' screens) call: stored codes as enums, court type and process action type columns, and small
' members of the data layer, auto dispositions, payments, lookups, field defaults and command maps.

Namespace FENRIZA.Court.Business

    ''' <summary>Which query save headers count as current (those of the disposal itself): the status a new header has (enumFinalizeStatus.Created).</summary>
    Public Enum eFinalizeStatusType
        Current = 1
    End Enum

    ''' <summary>A compliance's D6 action (tblCaseCompliance.TCATSD6Action); 3 is the clearance sent to TCATS when SendD6Clearance is on.</summary>
    Public Enum eTCATSD6ActionType
        Cleared_Automatic = 3
    End Enum

    ''' <summary>A docket's icon (tblCaseDocket.DocketIcon): the one of a docket the program made itself.</summary>
    Public Enum eDocketIconType
        MouseIcon = 1
    End Enum

    ''' <summary>A yes/no flag kept as a number (a docket's ActionTaken).</summary>
    Public Enum eYesNo
        Yes = 1
    End Enum

    Public NotInheritable Class SharedConstants
        ''' <summary>A notification's severity (tblPartyNotification.NotificationSeverity): 0 general, 1 high, 2 critical.</summary>
        Public Enum SeverityNotificationType
            Normal = 0
        End Enum
    End Class

    Partial Public Class CourtDataLayer
        ''' <summary>Where the data layer runs: in this process, with its application domain and process ID.</summary>
        Public Shared Function GetDatalayerRuntimeContext() As String
            Return String.Format("In process ({0}, PID {1})", AppDomain.CurrentDomain.FriendlyName, Process.GetCurrentProcess.Id)
        End Function

        ''' <summary>The distinct values of a column of a table, in order; a null counts as "".</summary>
        Public Function GetDistinctListOfFieldInTable(ByVal pFieldName As String, ByVal pTableName As String) As String()
            Dim lTable As DataTable = Table(DataBase, String.Format("SELECT DISTINCT [{0}] FROM [{1}] ORDER BY [{0}]", pFieldName.Replace("]", "]]"), pTableName.Replace("]", "]]")))
            Return lTable.Rows.Cast(Of DataRow).Select(Function(r) CStrFromObj(r(0))).Distinct.ToArray
        End Function
    End Class

    Partial Public Class cCase
        ''' <summary>The globals the business objects share, as the court's globals.</summary>
        Public Shared Shadows ReadOnly Property GlobalClass As cGlobal
            Get
                Return TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            End Get
        End Property
    End Class

    Partial Public Class cAutoDisposition
        ''' <summary>The table of the field the disposition sets (e.g. tblCaseFee).</summary>
        <DBColumn("nvarchar")>
        Public Property FieldTableName As String
            Get
                Return CStrFromObj(GetValue("FieldTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldTableName", value)
            End Set
        End Property

        ''' <summary>
        ''' Whether the conditions in ConditionalCompare hold: "Field op Value" parts joined by " AND "
        ''' (op one of =, &lt;&gt;, &gt;=, &lt;=, &gt;, &lt;), each field read from pItem when it holds it, else from
        ''' the case. No conditions hold always.
        ''' </summary>
        Public Function CheckConditionalCompares(ByVal pCase As cCase, ByVal pItem As FENRIZABaseClassItem) As Boolean
            For Each lPart As String In System.Text.RegularExpressions.Regex.Split(If(ConditionalCompare, ""), "\s+AND\s+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                If lPart.Trim = "" Then Continue For
                Dim lMatch = System.Text.RegularExpressions.Regex.Match(lPart, "^\s*([\w.]+)\s*(<>|>=|<=|=|>|<)\s*'?(.*?)'?\s*$")
                If Not lMatch.Success Then Return False
                Dim lField As String = lMatch.Groups(1).Value
                Dim lSource As FENRIZABaseClassItem = If(pItem IsNot Nothing AndAlso pItem.FieldExists(lField), pItem, pCase)
                If lSource Is Nothing OrElse Not lSource.FieldExists(lField) Then Return False
                Dim lValue As Object = lSource.FieldByName(lField)
                Dim lWanted As String = lMatch.Groups(3).Value
                Dim lCompare As Integer
                Dim lNumber As Decimal
                If Decimal.TryParse(lWanted, lNumber) AndAlso IsNumeric(lValue) Then
                    lCompare = CDec(lValue).CompareTo(lNumber)
                Else
                    lCompare = String.Compare(CStrFromObj(lValue).Trim, lWanted, StringComparison.OrdinalIgnoreCase)
                End If
                Dim lHolds As Boolean
                Select Case lMatch.Groups(2).Value
                    Case "=" : lHolds = lCompare = 0
                    Case "<>" : lHolds = lCompare <> 0
                    Case ">=" : lHolds = lCompare >= 0
                    Case "<=" : lHolds = lCompare <= 0
                    Case ">" : lHolds = lCompare > 0
                    Case Else : lHolds = lCompare < 0
                End Select
                If Not lHolds Then Return False
            Next
            Return True
        End Function
    End Class

    Partial Public Class cPayment
        ''' <summary>
        ''' A payment on a case fee of the amounts by its disbursement IDs (their sum), of a payment type,
        ''' from a case holding account (0 for none), its description kept as the reference.
        ''' </summary>
        Public Sub New(ByVal pCaseFee As cCaseFee, ByVal pDisbursements As SortedList(Of Integer, Decimal), ByVal pPaymentTypeID As Integer, ByVal pCaseHoldingAccountID As Integer, ByVal pDescription As String)
            MyBase.New(pCaseFee._DB)
            CaseID = pCaseFee.CaseID
            PaymentTypeID = pPaymentTypeID
            CaseHoldingAccountID = pCaseHoldingAccountID
            PaymentAmount = pDisbursements.Values.Sum
            ReferenceNumber = pDescription
            If PaymentTypeClass IsNot Nothing Then PaymentCategory = PaymentTypeClass.PaymentCategory
        End Sub
    End Class

    Partial Public Class cQuerySave
        ''' <summary>Stores the image bytes as the signature of the saved field.</summary>
        Public Sub ImportSignature(ByVal pImageBytes As Byte())
            Signature = pImageBytes
        End Sub
    End Class

    Partial Public Class cPersistText
        ''' <summary>The container (panel, tab page) of the control inside its parent.</summary>
        <DBColumn("nvarchar")>
        Public Property ParentContainerName As String
            Get
                Return CStrFromObj(GetValue("ParentContainerName"))
            End Get
            Set(ByVal value As String)
                SetValue("ParentContainerName", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseProcessActionCaseCharges
        Public Function ContainsCaseChargeID(ByVal pCaseChargeID As Integer) As Boolean
            Return Me.Any(Function(c) Not c.IsDeleted AndAlso c.CaseChargeID = pCaseChargeID)
        End Function
    End Class

    Partial Public Class cBaseProcessActionType
        <DBColumn("bit")>
        Public Property RequireCaseCharge As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireCaseCharge"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireCaseCharge", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseCourtTypePresentation
        ''' <summary>The name of the control format that shows the court type's process actions (warrants and the like).</summary>
        <DBColumn("nvarchar")>
        Public Property ActiveProcessFormat As String
            Get
                Return CStrFromObj(GetValue("ActiveProcessFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("ActiveProcessFormat", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseCourtTypeProcessActionTypeStatus
        <DBColumn("bit")>
        Public Property CloseCase As Boolean
            Get
                Return CBoolFromObj(GetValue("CloseCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CloseCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property RequireOfficer As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireOfficer"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireOfficer", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AddEvent As Boolean
            Get
                Return CBoolFromObj(GetValue("AddEvent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AddEvent", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseCourtTypeProcessActionType
        ''' <summary>The IDs of the reports printed for a new action of the type, comma separated.</summary>
        <DBColumn("nvarchar")>
        Public Property ReportsToPrint As String
            Get
                Return CStrFromObj(GetValue("ReportsToPrint"))
            End Get
            Set(ByVal value As String)
                SetValue("ReportsToPrint", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeCourtResults
        Public Function ContainsCourtResult(ByVal pCourtResult As String) As Boolean
            Return GetByCourtResult(pCourtResult) IsNot Nothing
        End Function
    End Class

    Partial Public Class cLookup
        ''' <summary>The code's full text, as lists show it (its description).</summary>
        Public ReadOnly Property FullCode As String
            Get
                Return Description
            End Get
        End Property
    End Class

    Partial Public Class cFieldDefault
        ''' <summary>Whether a change of the field on a primary multi-case is not copied to its other cases.</summary>
        <DBColumn("bit")>
        Public Property MultiCaseIgnoreUpdate As Boolean
            Get
                Return CBoolFromObj(GetValue("MultiCaseIgnoreUpdate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("MultiCaseIgnoreUpdate", value)
            End Set
        End Property
    End Class

    Partial Public Class cFieldDefaults
        ''' <summary>The names of the table's fields that are not copied between multi-cases.</summary>
        Public Function GetArrayOfMultiCaseIgnoreUpdateFields(ByVal pFieldTableName As String) As String()
            Return Me.Where(Function(f) f.MultiCaseIgnoreUpdate AndAlso String.Equals(f.FieldTableName, pFieldTableName, StringComparison.OrdinalIgnoreCase)).Select(Function(f) f.FieldName).ToArray
        End Function
    End Class

    Partial Public Class cCommandMaps
        ''' <summary>The distinct values of a field over the maps, in list order (pExclude left out).</summary>
        Public Function GetDistinctByField(ByVal pFieldName As String, ByVal pExclude As String) As String()
            Return Me.Select(Function(m) CStrFromObj(m.FieldByName(pFieldName))).Where(Function(v) v <> pExclude).Distinct.ToArray
        End Function

        ''' <summary>The index of the first map whose field has the value; -1 when none.</summary>
        Public Function FindFirstIndexOf(ByVal pFieldName As String, ByVal pValue As Object) As Integer
            For i As Integer = 0 To Count - 1
                If Equals(CStrFromObj(Items(i).FieldByName(pFieldName)), CStrFromObj(pValue)) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The index of the last map whose field has the value; -1 when none.</summary>
        Public Function FindLastIndexOf(ByVal pFieldName As String, ByVal pValue As Object) As Integer
            For i As Integer = Count - 1 To 0 Step -1
                If Equals(CStrFromObj(Items(i).FieldByName(pFieldName)), CStrFromObj(pValue)) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Sets every command's short cut back to its default; saves them when pSave.</summary>
        Public Sub ResetAllToDefaults(ByVal pSave As Boolean)
            For Each lMap As cCommandMap In Me
                lMap.ShortCut = lMap.DefaultShortCut
                If pSave Then lMap.Save()
            Next
        End Sub
    End Class

End Namespace
