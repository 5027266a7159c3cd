' What the in-court window's bond screen (005's ucCaseBond) calls: the address a bond's party
' uses, the cases a bond is related to, the default bond types and a booking charge's bond amount.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond

        ''' <summary>
        ''' The address of the depositor or defendant for the bond: the party's address on the
        ''' bond's case, else the party's newest active address; 0 when it has none.
        ''' </summary>
        Public Function PartyAddressIDForDEP_DEF(ByVal pPartyID As Integer) As Integer
            Dim lID As Integer = CIntFromObj(Scalar(_DB, "SELECT TOP 1 a.PartyAddressID FROM tblCasePartyAddress a JOIN tblCaseParty p ON p.CasePartyID = a.CasePartyID WHERE p.CaseID = @CaseID AND p.PartyID = @PartyID ORDER BY a.CasePartyAddressID DESC",
                                                 "@CaseID", CaseID, "@PartyID", pPartyID))
            If lID > 0 Then Return lID
            Return CIntFromObj(Scalar(_DB, "SELECT TOP 1 PartyAddressID FROM tblPartyAddress WHERE PartyID = @PartyID AND Active = 1 ORDER BY PartyAddressID DESC", "@PartyID", pPartyID))
        End Function

        ''' <summary>Relates the bond to another case (and its charge, 0 for none); saved with the bond.</summary>
        Public Function AddRelatedCaseBond(ByVal pCaseID As Integer, ByVal pCaseChargeID As Integer) As cRelatedCaseBond
            Dim lRelated As cRelatedCaseBond = RelatedCaseBonds.FirstOrDefault(Function(r) Not r.IsDeleted AndAlso r.CaseID = pCaseID AndAlso r.CaseChargeID = pCaseChargeID)
            If lRelated IsNot Nothing Then Return lRelated
            lRelated = RelatedCaseBonds.CreateNew()
            lRelated.CaseID = pCaseID
            lRelated.CaseChargeID = pCaseChargeID
            lRelated.CaseNumber = CStrFromObj(Scalar(_DB, "SELECT CaseNumber FROM tblCase WHERE CaseID = @CaseID", "@CaseID", pCaseID))
            Return lRelated
        End Function

    End Class

    Partial Public Class cBaseCaseBond
        ''' <summary>The bond's related cases (cCaseBond's), for callers that hold it as cBaseCaseBond.</summary>
        Public ReadOnly Property RelatedCaseBonds As cRelatedCaseBonds
            Get
                Return TryCast(Me, cCaseBond)?.RelatedCaseBonds
            End Get
        End Property
    End Class

    Partial Public Class cBondTypes
        ''' <summary>The type a new bond on a case starts with; Nothing when no type is marked so.</summary>
        Public Function DefaultInCaseBondType(ByVal pCase As cCase) As cBondType
            Return Me.FirstOrDefault(Function(t) t.DefaultInCase)
        End Function

        ''' <summary>The type a new bond outside a case starts with; Nothing when no type is marked so.</summary>
        Public ReadOnly Property DefaultOutOfCaseBondType As cBondType
            Get
                Return Me.FirstOrDefault(Function(t) t.DefaultOutOfCase)
            End Get
        End Property
    End Class

    Partial Public Class cBondType
        <DBColumn("bit")>
        Public Property DefaultInCase As Boolean
            Get
                Return CBoolFromObj(GetValue("DefaultInCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DefaultInCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property DefaultOutOfCase As Boolean
            Get
                Return CBoolFromObj(GetValue("DefaultOutOfCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DefaultOutOfCase", value)
            End Set
        End Property
    End Class

    Partial Public Class cJailBookingCharge
        ''' <summary>Takes the first row the stored procedure returns; the number of rows it returned.</summary>
        Public Function LoadProcedureWithParams(ByVal pProcedureName As String, ByVal ParamArray pParams() As KeyValuePair(Of String, Object)) As Integer
            Dim lTable As DataTable = _DB.GetDataSetFromProcedure(pProcedureName, pParams).Tables(0)
            If lTable.Rows.Count > 0 Then LoadFromRow(lTable.Rows(0))
            Return lTable.Rows.Count
        End Function
    End Class

End Namespace
