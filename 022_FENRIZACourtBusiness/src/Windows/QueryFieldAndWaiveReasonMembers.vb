' Members that the main program's (010) screens call: a party's names in order, a query's
' fields filled from saved answers, the alternate e-recording procedures, a bond's posting docket,
' a charge's current statute fields, a container's sub-container.
Namespace FENRIZA.Court.Business

    Partial Public Class cParty
        ''' <summary>Puts the party's names newest first (the primary name leads).</summary>
        Public Sub SortPartyNames()
            PartyNames.Items.Sort(Function(a, b) If(b.PartyNameID > 0, b.PartyNameID, Integer.MaxValue).CompareTo(If(a.PartyNameID > 0, a.PartyNameID, Integer.MaxValue)))
        End Sub
    End Class

    Partial Public Class cQueryFields
        ''' <summary>Fills each field with the answer saved for it (the saved answer of the same QueryFieldID).</summary>
        Public Sub LoadQueryFieldsFromQuerySaves(ByVal pQuerySaves As cQuerySaves)
            If pQuerySaves Is Nothing Then Exit Sub
            For Each lField As cQueryField In Me
                Dim lSave As cQuerySave = pQuerySaves.FirstOrDefault(Function(s) Not s.IsDeleted AndAlso s.QueryFieldID = lField.QueryFieldID)
                If lSave Is Nothing Then Continue For
                lField.FieldValue = lSave.EnteredValue
                lField.FieldValueSet = True
            Next
        End Sub
    End Class

    Partial Public Class cGlobal
        ''' <summary>The stored procedures that e-record a document another way (settings AlternateErecordStoredProcedure, _1, _2); empty when not set.</summary>
        Public ReadOnly Property AlternateErecordStoredProcedure As String
            Get
                Return Settings.GetSettingValue("AlternateErecordStoredProcedure")
            End Get
        End Property

        Public ReadOnly Property AlternateErecordStoredProcedure_1 As String
            Get
                Return Settings.GetSettingValue("AlternateErecordStoredProcedure_1")
            End Get
        End Property

        Public ReadOnly Property AlternateErecordStoredProcedure_2 As String
            Get
                Return Settings.GetSettingValue("AlternateErecordStoredProcedure_2")
            End Get
        End Property
    End Class

    Partial Public Class cCaseBond
        ''' <summary>The docket entry the bond's posting was filed as (its SourceTableName and SourceTableID name the bond); Nothing when none.</summary>
        Public ReadOnly Property PostCaseDocket As cCaseDocket
            Get
                If IsNew OrElse ParentCase Is Nothing Then Return Nothing
                Return ParentCase.CaseDockets.FirstOrDefault(Function(d) Not d.IsDeleted AndAlso d.SourceTableID = ID AndAlso String.Equals(If(d.SourceTableName, "").Trim, GetTableName(), StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Partial Public Class cCaseCharge
        ''' <summary>The charge's own field of its current phase by name ("ChargeStatus" is CourtChargeStatus in the court phase); "" when it is empty.</summary>
        Public Function CurrentPhaseFieldByName(ByVal pFieldName As String) As Object
            Dim lValue As Object = GetValue(If(ChargePhase = "C", "Court", If(ChargePhase = "P", "Prosecutor", "Initial")) & pFieldName)
            Return If(lValue Is Nothing OrElse TypeOf lValue Is DBNull, "", lValue)
        End Function
    End Class

    Partial Public Class cChildContainer
        ''' <summary>The container held (SubContainerID).</summary>
        Public ReadOnly Property Container As cStorageContainer
            Get
                Dim lContainer As New cStorageContainer(_DB)
                Return If(SubContainerID > 0 AndAlso lContainer.Load(SubContainerID), lContainer, Nothing)
            End Get
        End Property
    End Class

    Partial Public Class cCourtTypeProcessActionType
        ''' <summary>The status a process of the type gets when its document is finalized.</summary>
        <DBColumn("nvarchar")>
        Public Property FinalizeStatusCode As String
            Get
                Return CStrFromObj(GetValue("FinalizeStatusCode"))
            End Get
            Set(ByVal value As String)
                SetValue("FinalizeStatusCode", value)
            End Set
        End Property
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cBaseQueries
        Public Function GetByQueryKeyQueryType(ByVal pQueryKey As String, ByVal pQueryType As String) As cQuery
            Return Me.FirstOrDefault(Function(q) String.Equals(If(q.QueryKey, "").Trim, If(pQueryKey, "").Trim, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(If(q.QueryType, "").Trim, If(pQueryType, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cWaiveReason
        <DBColumn("nvarchar")>
        Public Property Code As String
            Get
                Return CStrFromObj(GetValue("Code"))
            End Get
            Set(ByVal value As String)
                SetValue("Code", value)
            End Set
        End Property
    End Class

    Partial Public Class cWaiveReasons
        Public Function GetByCode(ByVal pCode As String) As cWaiveReason
            Return Me.FirstOrDefault(Function(r) String.Equals(If(r.Code, "").Trim, If(pCode, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPartyAddress
        <DBColumn("nvarchar")>
        Public Property ModifiedByDisplayName As String
            Get
                Return CStrFromObj(GetValue("ModifiedByDisplayName"))
            End Get
            Set(ByVal value As String)
                SetValue("ModifiedByDisplayName", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseFee
        ''' <summary>Whether the fee is a deposit (money held for the case rather than owed).</summary>
        <DBColumn("bit")>
        Public Property DepositFee As Boolean
            Get
                Return CBoolFromObj(GetValue("DepositFee"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DepositFee", value)
            End Set
        End Property

        ''' <summary>The category of the fee (its fee's).</summary>
        Public ReadOnly Property FeeCategory As String
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lFee As cFee = If(lGlobals Is Nothing OrElse FeeID <= 0, Nothing, lGlobals.Fees.GetByID(FeeID))
                Return If(lFee Is Nothing, "", lFee.FeeCategory)
            End Get
        End Property
    End Class

End Namespace
