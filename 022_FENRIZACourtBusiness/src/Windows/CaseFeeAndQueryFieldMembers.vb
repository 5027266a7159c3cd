' Members that the main program's (010) screens call: list parents, party types and parties
' by their keys, a case party's age and address text, a case's payment plans, a query's fields by
' the object they are filled from, saved reports by their row, a charge list's numbering.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseNotes
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCaseRearrests
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCaseFeeDisbursements
        Public ReadOnly Property ParentCaseFee As cCaseFee
            Get
                Return TryCast(ParentItem, cCaseFee)
            End Get
        End Property
    End Class

    Partial Public Class cCaseFeeDisbursement
        ''' <summary>The fee the disbursement's fee disbursement belongs to, kept while a screen edits it.</summary>
        Public Property MemoryFeeID As Integer

        ''' <summary>The master GL account of MasterGLID, from the global list.</summary>
        Public ReadOnly Property MasterGL As cMasterGL
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing OrElse MasterGLID <= 0, Nothing, lGlobals.MasterGLs.GetByID(MasterGLID))
            End Get
        End Property
    End Class

    Partial Public Class cCaseRecording
        Public ReadOnly Property ParentCaseRecordings As cCaseRecordings
            Get
                Return TryCast(ParentCollection, cCaseRecordings)
            End Get
        End Property
    End Class

    Partial Public Class cCourtTypeFee
        ''' <summary>The fee of FeeID, from the global list.</summary>
        Public ReadOnly Property Fee As cFee
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing OrElse FeeID <= 0, Nothing, lGlobals.Fees.GetByID(FeeID))
            End Get
        End Property
    End Class

    Partial Public Class cCasePartyTypes
        Public Function GetByCourtTypeIDCasePartyType(ByVal pCourtTypeID As Integer, ByVal pCasePartyType As String) As cCasePartyType
            Return Me.FirstOrDefault(Function(t) t.CourtTypeID = pCourtTypeID AndAlso String.Equals(If(t.CasePartyType, "").Trim, If(pCasePartyType, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCaseParties
        Public Function GetByCasePartyTypeCaseIDPartyID(ByVal pCasePartyType As String, ByVal pCaseID As Integer, ByVal pPartyID As Integer) As cCaseParty
            Return Me.FirstOrDefault(Function(p) p.CaseID = pCaseID AndAlso p.PartyID = pPartyID AndAlso String.Equals(If(p.CasePartyType, "").Trim, If(pCasePartyType, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCaseParty
        ''' <summary>The party's age in years today; 0 when its date of birth is not known.</summary>
        Public ReadOnly Property CurrentAge As Integer
            Get
                If Party Is Nothing OrElse Party.DOB = Date.MinValue Then Return 0
                Dim lToday As Date = Date.Today
                Dim lAge As Integer = lToday.Year - Party.DOB.Year
                If Party.DOB.Date > lToday.AddYears(-lAge) Then lAge -= 1
                Return Math.Max(0, lAge)
            End Get
        End Property
    End Class

    Partial Public Class cCasePartyAddress
        Public ReadOnly Property DisplayAddress As String
            Get
                Return If(PartyAddress Is Nothing, "", PartyAddress.DisplayAddress)
            End Get
        End Property
    End Class

    Partial Public Class cCase
        ''' <summary>Whether the case is on a payment plan.</summary>
        Public ReadOnly Property HasPaymentPlan As Boolean
            Get
                Return Not IsNew AndAlso CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblPaymentPlanCase WHERE CaseID = @CaseID", "@CaseID", CaseID)) > 0
            End Get
        End Property
    End Class

    Partial Public Class cQueryFields
        ''' <summary>The query's field filled from an object of the type (its FieldObject names the type).</summary>
        Public Function GetQueryFieldByFieldObjectType(ByVal pType As Type) As cQueryField
            Return Me.FirstOrDefault(Function(f) String.Equals(If(f.FieldObject, "").Trim, pType.Name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(If(f.FieldObject, "").Trim, pType.FullName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function ContainsQueryFieldOfFieldObjectType(ByVal pType As Type) As Boolean
            Return GetQueryFieldByFieldObjectType(pType) IsNot Nothing
        End Function

        ''' <summary>Whether every field that needs a value has one.</summary>
        Public ReadOnly Property FieldsAreSet As Boolean
            Get
                Return Me.Where(Function(f) Not f.IsDeleted AndAlso f.Required).All(Function(f) f.FieldValueSet OrElse Not String.IsNullOrEmpty(f.FieldValue))
            End Get
        End Property
    End Class

    Partial Public Class cQuerySaveHeaders
        ''' <summary>The saved report of the query for that row of that table; Nothing when there is none.</summary>
        Public Function GetBySourceTableNameSourceTableIDQueryID(ByVal pSourceTableName As String, ByVal pSourceTableID As Integer, ByVal pQueryID As Integer) As cQuerySaveHeader
            Return Me.FirstOrDefault(Function(h) h.SourceTableID = pSourceTableID AndAlso h.QueryID = pQueryID AndAlso String.Equals(If(h.SourceTableName, "").Trim, If(pSourceTableName, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function HasQuerySaveHeader(ByVal pItem As FENRIZABaseClassItem, ByVal pQueryID As Integer) As Boolean
            Return pItem IsNot Nothing AndAlso GetBySourceTableNameSourceTableIDQueryID(pItem.GetTableName, pItem.ID, pQueryID) IsNot Nothing
        End Function
    End Class

    Partial Public Class cCaseCharges
        ''' <summary>Numbers the case's charges 1, 2, ... in their count order.</summary>
        Public Sub ResequenceCharges()
            Dim lCount As Integer = 0
            For Each lCharge As cCaseCharge In Me.Where(Function(c) Not c.IsDeleted).OrderBy(Function(c) If(c.ChargeCount > 0, c.ChargeCount, Integer.MaxValue)).ThenBy(Function(c) c.CaseChargeID).ToList
                lCount += 1
                If lCharge.ChargeCount <> lCount Then lCharge.ChargeCount = lCount
            Next
        End Sub
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFee
        ''' <summary>The fee this one was split from; 0 for a fee of its own.</summary>
        <DBColumn("int")>
        Public Property ParentCaseFeeID As Integer
            Get
                Return CIntFromObj(GetValue("ParentCaseFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ParentCaseFeeID", value)
            End Set
        End Property

        ''' <summary>The check the fee is paid out with (restitution, refunds); 0 when none.</summary>
        <DBColumn("int")>
        Public Property CheckID As Integer
            Get
                Return CIntFromObj(GetValue("CheckID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckID", value)
            End Set
        End Property

        Public ReadOnly Property Check As cCheck
            Get
                If CheckID <= 0 Then Return Nothing
                Dim lCheck As New cCheck(_DB)
                Return If(lCheck.Load(CheckID), lCheck, Nothing)
            End Get
        End Property

        ''' <summary>The charge the fee was assessed for.</summary>
        Public ReadOnly Property CaseCharge As cCaseCharge
            Get
                Dim lCase As cCase = TryCast(ParentCollection?.ParentItem, cCase)
                If CaseChargeID <= 0 OrElse lCase Is Nothing Then Return Nothing
                Return lCase.CaseCharges.GetByID(CaseChargeID)
            End Get
        End Property

        ''' <summary>The count of the charge the fee was assessed for; 0 for a fee of the case.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return If(CaseCharge Is Nothing, 0, CaseCharge.ChargeCount)
            End Get
        End Property

        ''' <summary>The payment plans the fee is on.</summary>
        Public ReadOnly Property PaymentPlanCaseFeePaymentPlanIDs As List(Of Integer)
            Get
                If IsNew Then Return New List(Of Integer)
                Return Table(_DB, "SELECT DISTINCT PaymentPlanID FROM tblPaymentPlanCaseFee WHERE CaseFeeID = @CaseFeeID AND PaymentPlanID IS NOT NULL", "@CaseFeeID", ID).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
            End Get
        End Property

        Public Function HasPaymentPlanCaseFees() As Boolean
            Return PaymentPlanCaseFeePaymentPlanIDs.Count > 0
        End Function
    End Class

End Namespace
