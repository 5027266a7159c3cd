' The money of a bond: how it behaves (cash or surety), the payments it was taken with, the
' checks written from it and what they still hold back, the other bonds of its number, its
' parties' names and the dates of what happened to it.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseBond

        Public ReadOnly Property SuretyBondBehavior As Boolean
            Get
                Return BondType IsNot Nothing AndAlso BondType.SuretyBondBehavior
            End Get
        End Property

        Public ReadOnly Property CashBondBehavior As Boolean
            Get
                Return Not SuretyBondBehavior
            End Get
        End Property

        ''' <summary>The status's code in the global list; "" when it has none.</summary>
        Public ReadOnly Property BondStatus As String
            Get
                Return If(CurrentBondStatus Is Nothing, "", CurrentBondStatus.BondStatus)
            End Get
        End Property

        ''' <summary>The depositor party's name; a depositor with no party has the name typed in.</summary>
        Public Property DepositorName As String
            Get
                Return If(DepositorPartyID > 0, cParty.GetPartyDisplayName(DepositorPartyID, _DB), CStrFromObj(GetValue("DepositorName")))
            End Get
            Set(ByVal value As String)
                SetValue("DepositorName", value)
            End Set
        End Property

        Public ReadOnly Property DefendantName As String
            Get
                Return If(DefendantPartyID > 0, cParty.GetPartyDisplayName(DefendantPartyID, _DB), "")
            End Get
        End Property

        Public ReadOnly Property AssignedToParty As cParty
            Get
                Return PartyOf(AssignedToPartyID)
            End Get
        End Property

        Private Function DateColumn(ByVal pName As String) As Date
            Return CDateFromObj(GetValue(pName))
        End Function

        <DBColumn("datetime")>
        Public Overridable Property RevokeDate As Date
            Get
                Return DateColumn("RevokeDate")
            End Get
            Set(ByVal value As Date)
                SetValue("RevokeDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SurrenderDate As Date
            Get
                Return DateColumn("SurrenderDate")
            End Get
            Set(ByVal value As Date)
                SetValue("SurrenderDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property JudgmentDate As Date
            Get
                Return DateColumn("JudgmentDate")
            End Get
            Set(ByVal value As Date)
                SetValue("JudgmentDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>The fee a forfeiture of the bond pays.</summary>
        <DBColumn("int")>
        Public Overridable Property ForfeitBondFeeID As Integer
            Get
                Return CIntFromObj(GetValue("ForfeitBondFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ForfeitBondFeeID", value)
            End Set
        End Property

        ''' <summary>The transaction that paid the forfeiture.</summary>
        <DBColumn("int")>
        Public Overridable Property ForfeitTransactionID As Integer
            Get
                Return CIntFromObj(GetValue("ForfeitTransactionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ForfeitTransactionID", value)
            End Set
        End Property

        Private _TransactionPayments As cTransactionPayments

        ''' <summary>The payments taken with the bond.</summary>
        <ForeignKeyTable("tblTransactionPayment")>
        Public ReadOnly Property TransactionPayments As cTransactionPayments
            Get
                Return ChildList(_TransactionPayments, Me)
            End Get
        End Property

        Private _Checks As cChecks

        ''' <summary>The checks written from the bond (their details name it).</summary>
        Public ReadOnly Property Checks As cChecks
            Get
                If _Checks Is Nothing Then
                    _Checks = New cChecks(_DB)
                    If Not IsNew Then _Checks.LoadBySQL("SELECT * FROM tblCheck WHERE CheckID IN (SELECT CheckID FROM tblCheckDetail WHERE BondID = @BondID) ORDER BY CheckID", _DB.Param("@BondID", CaseBondID))
                End If
                Return _Checks
            End Get
        End Property

        ''' <summary>The latest check written from the bond that is not void; Nothing when none.</summary>
        Public ReadOnly Property Check As cCheck
            Get
                Return Checks.Where(Function(c) c.VoidDate = Date.MinValue AndAlso c.Status <> eCheckStatus.Void).LastOrDefault
            End Get
        End Property

        ''' <summary>Forgets the bond's checks, so they are read again.</summary>
        Public Sub UnloadChecks()
            _Checks = Nothing
        End Sub

        ''' <summary>What the bond's checks that are not printed yet (nor void) hold back of it.</summary>
        Public ReadOnly Property AmountOfPendingChecks As Decimal
            Get
                Return CDecFromObj(Scalar(_DB, "SELECT SUM(d.InvoiceAmount) FROM tblCheckDetail d JOIN tblCheck c ON c.CheckID = d.CheckID WHERE d.BondID = @BondID AND c.Status = @Pending AND c.VoidDate IS NULL",
                    "@BondID", CaseBondID, "@Pending", CInt(eCheckStatus.Pending)))
            End Get
        End Property

        ''' <summary>Whether every check written from the bond is paid out (printed or later, not void).</summary>
        Public Function ChecksArePaid() As Boolean
            Return Checks.Where(Function(c) c.VoidDate = Date.MinValue AndAlso c.Status <> eCheckStatus.Void).All(Function(c) c.Status <> eCheckStatus.Pending)
        End Function

        Private _Siblings As List(Of cCaseBond)

        ''' <summary>The other bonds of the bond's number (on other cases).</summary>
        Public ReadOnly Property BondNumberSiblings As List(Of cCaseBond)
            Get
                If _Siblings Is Nothing Then
                    _Siblings = New List(Of cCaseBond)
                    If Not String.IsNullOrWhiteSpace(BondNumber) Then
                        For Each lID As Integer In CaseBondIDsByBondNumber(BondNumber, _DB).Where(Function(i) i <> CaseBondID)
                            Dim lBond As New cCaseBond(_DB)
                            If lBond.Load(lID) Then _Siblings.Add(lBond)
                        Next
                    End If
                End If
                Return _Siblings
            End Get
        End Property

        ''' <summary>How many other bonds carry the bond's number; pRefresh reads them again.</summary>
        Public ReadOnly Property BondNumberSiblingCount(Optional ByVal pRefresh As Boolean = False) As Integer
            Get
                If pRefresh Then _Siblings = Nothing
                Return BondNumberSiblings.Count
            End Get
        End Property

    End Class

    Partial Public Class cChecks

        ''' <summary>Whether every check of the list is stored.</summary>
        Public Function ChecksAreCreated() As Boolean
            Return Me.All(Function(c) Not c.IsNew)
        End Function

    End Class

End Namespace
