' A bond on a case (or not yet on one): who posted it, for whom, its status and what of it is
' still available to pay fees with.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond

        Public Enum eBondStatus
            NewBondNotPosted = 0
            FilingPending = 1
            Issued = 2
            eIssued = Issued
            Receipted = 3
            Posted = 4
            Active = 5
            [Partial] = 6
            Released = 7
        End Enum

        ''' <summary>What of the bond is still available to pay fees with (stored, as the screens that void checks save it).</summary>
        <DBColumn("decimal")>
        Public Overridable Property BondAmountAvailable As Decimal
            Get
                Return CDecFromObj(GetValue("BondAmountAvailable"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("BondAmountAvailable", value)
            End Set
        End Property

        ''' <summary>The bond as the consolidation wizard lists it: number, amount and status.</summary>
        Public Overrides Function ToString() As String
            Return BondNumber & " - " & BondAmount.ToString("N2") & " " & BondStatus
        End Function

        ''' <summary>The bond's status in the global list.</summary>
        Public Property CurrentBondStatus As cBondStatus
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing, Nothing, lGlobals.BondStatuses.GetByID(CurrentBondStatusID))
            End Get
            Set(ByVal value As cBondStatus)
                CurrentBondStatusID = If(value Is Nothing, 0, value.BondStatusID)
                ' The bond screens follow the status by its text (BondStatus).
                RaiseThePropertyChangedEvent(Me, New ComponentModel.PropertyChangedEventArgs("BondStatus"))
            End Set
        End Property

        Private Function PartyOf(ByVal pPartyID As Integer) As cParty
            If pPartyID <= 0 Then Return Nothing
            Dim lParty As New cParty(_DB)
            Return If(lParty.Load(pPartyID), lParty, Nothing)
        End Function

        ''' <summary>Setting a party sets its ID; Nothing clears it.</summary>
        Public Property Defendant As cParty
            Get
                Return PartyOf(DefendantPartyID)
            End Get
            Set(ByVal value As cParty)
                DefendantPartyID = If(value Is Nothing, 0, value.PartyID)
            End Set
        End Property

        Public Property Depositor As cParty
            Get
                Return PartyOf(DepositorPartyID)
            End Get
            Set(ByVal value As cParty)
                DepositorPartyID = If(value Is Nothing, 0, value.PartyID)
            End Set
        End Property

        Public Property Insurer As cParty
            Get
                Return PartyOf(InsurerPartyID)
            End Get
            Set(ByVal value As cParty)
                InsurerPartyID = If(value Is Nothing, 0, value.PartyID)
            End Set
        End Property

        Public Shared Function CaseIDFromCaseBondID(ByVal pCaseBondID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CaseID FROM tblCaseBond WHERE CaseBondID = @CaseBondID", "@CaseBondID", pCaseBondID))
        End Function

        Public Shared Function BondNumberFromCaseBondID(ByVal pCaseBondID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As String
            Return CStrFromObj(Scalar(DB(pDB), "SELECT BondNumber FROM tblCaseBond WHERE CaseBondID = @CaseBondID", "@CaseBondID", pCaseBondID))
        End Function

        Public Shared Function CaseBondIDsByBondNumber(ByVal pBondNumber As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As List(Of Integer)
            Return Table(DB(pDB), "SELECT CaseBondID FROM tblCaseBond WHERE BondNumber = @BondNumber", "@BondNumber", If(pBondNumber, "").Trim).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
        End Function

        Public Shared Function CaseBondIDsByBookingNumber(ByVal pBookingNumber As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As List(Of Integer)
            Return Table(DB(pDB), "SELECT CaseBondID FROM tblCaseBond WHERE BookingNumber = @BookingNumber", "@BookingNumber", If(pBookingNumber, "").Trim).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
        End Function

    End Class

    Partial Public Class cBondStatuses

        ''' <summary>The status of that code; Nothing if there is none.</summary>
        Public Function GetByBondStatus(ByVal pBondStatus As String) As cBondStatus
            Return Me.FirstOrDefault(Function(s) String.Equals(s.BondStatus, pBondStatus, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetByBondStatus(ByVal pBondStatus As cCaseBond.eBondStatus) As cBondStatus
            Return Me.FirstOrDefault(Function(s) s.EnumBondStatus = pBondStatus)
        End Function

    End Class

End Namespace
