' A case's compliances (what a defendant must do by a date): what is still owed on them, the
' required amounts received, copies on each date of their recurrence, clearance actions and the
' fields the state's report needs.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCompliance

        <DBColumn("nvarchar")>
        Public Property RequiredUnits As String
            Get
                Return CStrFromObj(GetValue("RequiredUnits"))
            End Get
            Set(ByVal value As String)
                SetValue("RequiredUnits", value)
            End Set
        End Property

        ''' <summary>Whether an extension runs from today (else from the required date).</summary>
        Public Property ExtendFromToday As Boolean
        ''' <summary>The compliance that a rescheduling of this one created (0 for none).</summary>
        Public Property NewCreatedComplianceID As Integer
        ''' <summary>Set while an edit that created a new compliance is being undone.</summary>
        Public Property RevertingCompliance As Boolean

        Private _CaseComplianceRequiredAmounts As cCaseComplianceRequiredAmounts

        <ForeignKeyTable("tblCaseComplianceRequiredAmount")>
        Public ReadOnly Property CaseComplianceRequiredAmounts As cCaseComplianceRequiredAmounts
            Get
                Return ChildList(_CaseComplianceRequiredAmounts, Me)
            End Get
        End Property

        ''' <summary>What is still owed: the required amount less the amounts received.</summary>
        Public ReadOnly Property RequiredBalance As Decimal
            Get
                Return RequiredAmount - If(IsNew, 0D, CaseComplianceRequiredAmounts.Where(Function(a) Not a.IsDeleted).Sum(Function(a) a.ReceivedAmount))
            End Get
        End Property

        ''' <summary>Whether the compliance's action is a clearance (its ComplianceAction lookup's key starts with "clear").</summary>
        Public ReadOnly Property ComplianceActionIsClearanceType As Boolean
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                If lGlobals Is Nothing OrElse String.IsNullOrEmpty(ComplianceAction) Then Return False
                Dim lAction As cLookup = lGlobals.Lookups.GetByCodeLookupGroup(ComplianceAction, "ComplianceAction")
                Return lAction IsNot Nothing AndAlso CStrFromObj(lAction.LookupKey).StartsWith("clear", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        ''' <summary>A compliance reported to the state (a D6 action) needs its action, the date it was ordered and its required date.</summary>
        Public Function VerifyTCATSRequiredFields(ByRef pErrors As String) As Boolean
            Dim lErrors As New List(Of String)
            If TCATSD6Action > 0 Then
                If String.IsNullOrWhiteSpace(ComplianceAction) Then lErrors.Add("The compliance action is required.")
                If String.IsNullOrWhiteSpace(DateActionOrdered) Then lErrors.Add("The date the action was ordered is required.")
                If String.IsNullOrWhiteSpace(RequiredBy) Then lErrors.Add("The required by date is required.")
            End If
            pErrors = String.Join(Environment.NewLine, lErrors)
            Return lErrors.Count = 0
        End Function

        ''' <summary>
        ''' A copy of the compliance (its type, action, amount and assignment) for each date of its
        ''' recurrence after its own required date, added to the case's compliances.
        ''' </summary>
        Public Function CreateRecurringCompliances() As List(Of cCaseCompliance)
            Dim lCreated As New List(Of cCaseCompliance)
            Dim lCompliances As cCaseCompliances = ParentCaseCompliances
            If Recurrence Is Nothing OrElse lCompliances Is Nothing Then Return lCreated
            Dim lOwn As Date
            Dim lHasOwn As Boolean = Date.TryParse(RequiredBy, lOwn)
            For Each lDate As Date In Recurrence.AllDates.Values
                If lHasOwn AndAlso lDate.Date = lOwn.Date Then Continue For
                Dim lCopy As cCaseCompliance = lCompliances.CreateNew
                CopyTo(lCopy, {IDFieldName, "Complete", "CompleteDate", "CreateDate", "CreateByUserID"})
                lCopy.RequiredBy = lDate.ToShortDateString
                lCreated.Add(lCopy)
            Next
            Return lCreated
        End Function

    End Class

    Partial Public Class cCaseComplianceRequiredAmount
        <DBColumn("int")>
        Public Property CaseComplianceID As Integer
            Get
                Return CIntFromObj(GetValue("CaseComplianceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseComplianceID", value)
            End Set
        End Property

    End Class

End Namespace
