' Groups general-ledger amounts into agency checks. AgencyCheckManager keeps one
' AgencyCheckCheckAccount per check account ID, each account keeps one AgencyCheckParty per payee
' agency ID, and each party holds the GLAmount items it will be paid. When an agency has a
' positive yearly cap and a separate overflow agency, an amount that would take the agency past
' its cap is either sent to the overflow agency whole or split in two through cGLDetail.SplitGL.
' Parties total their amounts and build a cached per-master-GL summary, which is dropped each time
' an amount is added. Disposal runs downward from the manager through accounts and parties to each
' GLAmount, which disposes the cParty objects it holds.
Imports FENRIZA.Court.Business


''' <summary>
''' One ledger detail amount, together with its payee agency, check account and yearly-cap data; it
''' disposes the cParty objects it references.
''' </summary>
Public Class GLAmount
    Implements IDisposable
    Public Property GLDetailID As Integer = 0
    Public Property GLNumber As String = String.Empty
    Public Property Amount As Decimal = 0
    Public Property CheckAccountID As Integer = 0
    Public Property AgencyID As Integer = 0
    Public Property AgencyName As String = String.Empty
    Public Property CheckAccountName As String
    ''' <summary>
    ''' The yearly cap for the agency. Payees and AgencyCheckCheckAccount.AddGLAmount apply it only
    ''' when it is greater than zero and PayAmountExceededAgencyID is also set.
    ''' </summary>
    Public Property AgencyYearlyPayAmount As Decimal = 0
    Public Property PayAmountExceededAgencyID As Integer = 0
    Public Property ExceedAgencyName As String = String.Empty
    ''' <summary>
    ''' Year-to-date amount already paid to the agency, compared against AgencyYearlyPayAmount to
    ''' decide where this amount goes.
    ''' </summary>
    Public Property AmountPaidToAgencyThisYear As Decimal = 0
    Public Property PaymentAmountExceededAgency As cParty = Nothing
    Public Property Agency As cParty = Nothing
    Public Property MasterGLID As Integer = 0


    ''' <summary>
    ''' The display names are copied from the cParty arguments when these are given; otherwise
    ''' AgencyName and ExceedAgencyName stay String.Empty.
    ''' </summary>
    Public Sub New(ByVal glid As Integer, ByVal gl As String, ByVal caID As Integer, ByVal a As Decimal,
                   ByVal agcyID As Integer, ByVal checkAccntName As String, ByVal yearPayAmount As Decimal,
                   ByVal exceedAgencyID As Integer, ByVal ytd As Decimal, ByVal exceedAgency As cParty,
                   ByVal mglID As Integer, ByVal pAgency As cParty)

        GLDetailID = glid
        GLNumber = gl
        CheckAccountID = caID
        Amount = a
        AgencyID = agcyID
        Agency = pAgency
        If Agency IsNot Nothing Then AgencyName = Agency.DisplayName
        CheckAccountName = checkAccntName
        AgencyYearlyPayAmount = yearPayAmount
        PayAmountExceededAgencyID = exceedAgencyID
        If exceedAgency IsNot Nothing Then ExceedAgencyName = exceedAgency.DisplayName
        AmountPaidToAgencyThisYear = ytd
        PaymentAmountExceededAgency = exceedAgency
        MasterGLID = mglID

    End Sub
    ''' <summary>
    ''' Splits Amount into at most two payee lines using the yearly cap. A zero or negative Amount
    ''' gives an empty list. Unlike AgencyCheckCheckAccount.AddGLAmount, this method does not count
    ''' amounts already routed earlier in the same run, and it does not compare AgencyID with the
    ''' overflow ID.
    ''' </summary>
    Public Function Payees() As List(Of AgencyCheckPayee)

        Dim payeeList As New List(Of AgencyCheckPayee)

        If Amount > 0 Then
            If PayAmountExceededAgencyID > 0 AndAlso AgencyYearlyPayAmount > 0 Then
                ' The cap is already reached, so the whole amount goes to the overflow agency. For
                ' example, with a cap of 1000 and 1000 paid so far, an amount of 200 goes entirely
                ' to the overflow agency.
                If AmountPaidToAgencyThisYear >= AgencyYearlyPayAmount Then
                    payeeList.Add(New AgencyCheckPayee(PayAmountExceededAgencyID, ExceedAgencyName, Amount, MasterGLID, CheckAccountID))
                Else
                    ' The amount crosses the cap. With a cap of 1000, 900 paid and an amount of
                    ' 250, the agency gets 100 and the overflow agency gets the remaining 150.
                    If AmountPaidToAgencyThisYear + Amount > AgencyYearlyPayAmount Then
                        Dim lastBitToAgency As Decimal = AgencyYearlyPayAmount - AmountPaidToAgencyThisYear
                        payeeList.Add(New AgencyCheckPayee(AgencyID, AgencyName, lastBitToAgency, MasterGLID, CheckAccountID))
                        Dim remainder As Decimal = Amount - lastBitToAgency
                        payeeList.Add(New AgencyCheckPayee(PayAmountExceededAgencyID, ExceedAgencyName, remainder, MasterGLID, CheckAccountID))
                    Else
                        payeeList.Add(New AgencyCheckPayee(AgencyID, AgencyName, Amount, MasterGLID, CheckAccountID))
                    End If
                End If
            Else
                payeeList.Add(New AgencyCheckPayee(AgencyID, AgencyName, Amount, MasterGLID, CheckAccountID))
            End If
        End If


        Return payeeList
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' SplitGL passes the same Agency and PaymentAmountExceededAgency instances to the GLAmount
        ' it creates, so the original and its split copy both call Dispose on those cParty
        ' objects.
        If Not Me.disposedValue Then
            If Me.Agency IsNot Nothing Then
                Me.Agency.Dispose()
                Me.Agency = Nothing
            End If

            If Me.PaymentAmountExceededAgency IsNot Nothing Then
                Me.PaymentAmountExceededAgency.Dispose()
                Me.PaymentAmountExceededAgency = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

''' <summary>
''' A plain result record for one payee line produced by GLAmount.Payees.
''' </summary>
Public Class AgencyCheckPayee
    Public Sub New(ByVal pagencyID As Integer, ByVal pname As String, ByVal pamount As Decimal, ByVal mglid As Integer, ByVal chkaccountid As Integer)
        AgencyID = pagencyID
        DisplayName = pname
        Amount = pamount
        MasterGLID = mglid
        CheckAccountID = chkaccountid
    End Sub

    Public Property AgencyID As Integer = 0
    Public Property DisplayName As String = String.Empty
    Public Property Amount As Decimal = 0
    Public Property MasterGLID As Integer = 0
    Public Property CheckAccountID As Integer = 0

End Class

''' <summary>
''' The entry point for building agency checks: callers feed GLAmount items in through AddGLAmount
''' and then read the accounts, parties and totals.
''' </summary>
Public Class AgencyCheckManager
    Implements IDisposable

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The list is keyed and sorted by check account ID, so enumeration follows ascending ID order.
    ''' </summary>
    Public Property CheckAccounts As New SortedList(Of Integer, AgencyCheckCheckAccount)

    ''' <summary>
    ''' Creates the check account the first time its ID is seen, so the account name comes from the
    ''' first GLAmount for that ID. Later names for the same ID are ignored.
    ''' </summary>
    Public Sub AddGLAmount(ByVal gla As GLAmount)
        If Not CheckAccounts.ContainsKey(gla.CheckAccountID) Then
            CheckAccounts.Add(gla.CheckAccountID, New AgencyCheckCheckAccount(gla.CheckAccountID, gla.CheckAccountName))
        End If
        CheckAccounts(gla.CheckAccountID).AddGLAmount(gla)
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Disposes every account before clearing the list. The keys can be enumerated safely here
        ' because the list itself is only changed after the loop.
        If Not Me.disposedValue Then
            If CheckAccounts IsNot Nothing Then
                For Each cid As Integer In CheckAccounts.Keys
                    CheckAccounts(cid).Dispose()
                Next
                CheckAccounts.Clear()
                CheckAccounts = Nothing
            End If

        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

''' <summary>
''' Holds the payees for one check account and decides, for each added amount, which agency receives
''' it or how the amount is split.
''' </summary>
Public Class AgencyCheckCheckAccount
    Implements IDisposable

    Public Property CheckaccountID As Integer
    Public Property CheckAccountName As String
    Public Property AgencyCheckParties As SortedList(Of Integer, AgencyCheckParty)

    Public Sub New(ByVal chkactID As Integer, ByVal chkAccountName As String)
        AgencyCheckParties = New SortedList(Of Integer, AgencyCheckParty)
        CheckaccountID = chkactID
        CheckAccountName = chkAccountName
    End Sub

    ''' <summary>
    ''' The order in which amounts are added matters. totalPrevAgencyAddedInLoop is the sum already
    ''' routed to this agency on this account for the same MasterGLID, so earlier additions use up
    ''' the cap for later ones. Assigning Nothing to a Decimal gives 0.
    ''' </summary>
    Public Sub AddGLAmount(ByVal gla As GLAmount)
        Dim totalPrevAgencyAddedInLoop As Decimal = Nothing
        If AgencyCheckParties.Count > 0 Then
            If AgencyCheckParties.ContainsKey(gla.AgencyID) Then
                totalPrevAgencyAddedInLoop = AgencyCheckParties.Item(gla.AgencyID).TotalAmountPerGLID(gla.MasterGLID)
            End If
        End If

        ' The cap logic applies only when an overflow agency is set, that agency differs from the
        ' payee agency, and the cap is positive. Otherwise the whole amount goes to the agency.
        If gla.PayAmountExceededAgencyID > 0 AndAlso gla.AgencyID <> gla.PayAmountExceededAgencyID AndAlso gla.AgencyYearlyPayAmount > 0 Then 'Max amount is set, need to check if agency is exceeding it for that year

            ' For example, with a cap of 1000, 800 paid this year and 200 already routed in this
            ' run, the total reaches 1000, so this amount goes to the overflow agency.
            If gla.AmountPaidToAgencyThisYear + totalPrevAgencyAddedInLoop >= gla.AgencyYearlyPayAmount Then 'amount is paid to agency already this year that or more, so pay all fines to Exceed agency (State)

                If Not AgencyCheckParties.ContainsKey(gla.PayAmountExceededAgencyID) Then
                    AgencyCheckParties.Add(gla.PayAmountExceededAgencyID, New AgencyCheckParty(gla.PaymentAmountExceededAgency, gla.PayAmountExceededAgencyID, gla.ExceedAgencyName, CheckaccountID, CheckAccountName))
                End If
                AgencyCheckParties.Item(gla.PayAmountExceededAgencyID).AddGLAmount(gla)
            Else
                'already paid some to agency, now need to check the amount is enough to cross over to the exceed agency  and still be below the threshold
                If gla.AmountPaidToAgencyThisYear + gla.Amount + totalPrevAgencyAddedInLoop > gla.AgencyYearlyPayAmount Then
                    ' For example, with a cap of 1000, 700 paid, 200 routed earlier and an amount
                    ' of 250, the total of 1150 exceeds the cap. The agency gets 1000 - 700 - 200
                    ' = 100 and the overflow agency gets the remaining 150.
                    Dim lastBitToAgency As Decimal = (gla.AgencyYearlyPayAmount - gla.AmountPaidToAgencyThisYear) - totalPrevAgencyAddedInLoop
                    Dim remainder As Decimal = gla.Amount - lastBitToAgency
                    ' The caller's GLAmount is changed in place to the agency's share. The
                    ' original Amount survives only as the sum of this share and the split copy.
                    gla.Amount = lastBitToAgency
                    'create split GL for the remainder
                    Dim remainderGL As GLAmount = SplitGL(gla, lastBitToAgency, remainder)

                    'now add the last bit to the Agency
                    If Not AgencyCheckParties.ContainsKey(gla.AgencyID) Then
                        AgencyCheckParties.Add(gla.AgencyID, New AgencyCheckParty(gla.Agency, gla.AgencyID, gla.AgencyName, CheckaccountID, CheckAccountName))
                    End If
                    AgencyCheckParties.Item(gla.AgencyID).AddGLAmount(gla)

                    'Add the remainder to the Exceed (State) Agency check
                    If Not AgencyCheckParties.ContainsKey(gla.PayAmountExceededAgencyID) Then
                        ' The key read from remainderGL equals gla.PayAmountExceededAgencyID,
                        ' because SplitGL copies that value into the new GLAmount.
                        AgencyCheckParties.Add(remainderGL.PayAmountExceededAgencyID, New AgencyCheckParty(gla.PaymentAmountExceededAgency, gla.PayAmountExceededAgencyID, gla.ExceedAgencyName, CheckaccountID, CheckAccountName))
                    End If
                    AgencyCheckParties.Item(gla.PayAmountExceededAgencyID).AddGLAmount(remainderGL)

                Else
                    'still under, so add it to the Agency check.
                    If Not AgencyCheckParties.ContainsKey(gla.AgencyID) Then
                        AgencyCheckParties.Add(gla.AgencyID, New AgencyCheckParty(gla.Agency, gla.AgencyID, gla.AgencyName, CheckaccountID, CheckAccountName))
                    End If
                    AgencyCheckParties.Item(gla.AgencyID).AddGLAmount(gla)

                End If

            End If
        Else
            'add the fine to the agencycheck
            If Not AgencyCheckParties.ContainsKey(gla.AgencyID) Then
                AgencyCheckParties.Add(gla.AgencyID, New AgencyCheckParty(gla.Agency, gla.AgencyID, gla.AgencyName, CheckaccountID, CheckAccountName))
            End If
            AgencyCheckParties.Item(gla.AgencyID).AddGLAmount(gla)
        End If
    End Sub

    ''' <summary>
    ''' Loads the ledger detail from the database and asks cGLDetail to split it into the two
    ''' amounts. It then returns a new GLAmount for the remainder that carries the new detail ID and
    ''' copies every other field, including the same cParty references.
    ''' </summary>
    Private Function SplitGL(ByVal gla As GLAmount, ByVal lastBitToAgency As Decimal, ByVal remainder As Decimal) As GLAmount

        Dim splitDetail As cGLDetail = Nothing

        Dim glD As New cGLDetail(CourtGlobal.Database, CourtGlobal.Globals)
        glD.Load(gla.GLDetailID)
        splitDetail = glD.SplitGL(lastBitToAgency, remainder)

        Return New GLAmount(splitDetail.GLDetailID, gla.GLNumber, gla.CheckAccountID, remainder,
                            gla.AgencyID, gla.CheckAccountName, gla.AgencyYearlyPayAmount,
                            gla.PayAmountExceededAgencyID, gla.AmountPaidToAgencyThisYear,
                            gla.PaymentAmountExceededAgency, gla.MasterGLID, gla.Agency)

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If AgencyCheckParties IsNot Nothing Then
                For Each aID As Integer In AgencyCheckParties.Keys
                    AgencyCheckParties(aID).Dispose()
                Next
                AgencyCheckParties.Clear()
                AgencyCheckParties = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

''' <summary>
''' One payee on one check account, with the GLAmount items that make up its check.
''' </summary>
Public Class AgencyCheckParty
    Implements IDisposable


    Property AgencyID As Integer
    Property AgencyName As String
    Property CheckAccountID As Integer
    Property CheckAccountName As String
    ''' <summary>
    ''' When greater than zero and present in the agency's addresses, PartyAddressToUse uses this
    ''' address instead of the current one.
    ''' </summary>
    Property OverrideAddressID As Integer = 0
    Property Agency As cParty = Nothing
    Public Sub New(ByVal agncy As cParty, ByVal agncyID As Integer, ByVal pname As String, ByVal chkactid As Integer, ByVal chkactname As String)
        AgencyID = agncyID
        AgencyName = pname
        CheckAccountID = chkactid
        CheckAccountName = chkactname
        Agency = agncy
    End Sub

    ''' <summary>
    ''' A set of GLAmounts associated with this party
    ''' </summary>
    Private _gLAmounts As New List(Of GLAmount)
    ''' <summary>
    ''' A set of GLAmounts associated with this party
    ''' </summary>
    Public Property GLAmounts As List(Of GLAmount)
        Get
            ' The getter never returns Nothing. Even after Dispose sets the list to Nothing, the
            ' next read creates an empty list.
            If _gLAmounts Is Nothing Then _gLAmounts = New List(Of GLAmount)
            Return _gLAmounts
        End Get
        Set(ByVal value As List(Of GLAmount))
            _gLAmounts = value
        End Set
    End Property

    ''' <summary>
    ''' Dropping the cached summary makes the next MasterGLAmounts read rebuild it with the new
    ''' amount included.
    ''' </summary>
    Public Sub AddGLAmount(ByVal gla As GLAmount)
        Me.GLAmounts.Add(gla)
        If _masterglamounts IsNot Nothing Then
            _masterglamounts.Clear()
            _masterglamounts = Nothing
        End If
    End Sub

    Public ReadOnly Property TotalAmount As Decimal
        Get
            Return GLAmounts.Sum(Function(x) x.Amount)
        End Get
    End Property
    ''' <summary>
    ''' AgencyCheckCheckAccount.AddGLAmount uses this to find how much has already been routed to
    ''' this party for one master GL.
    ''' </summary>
    Public Function TotalAmountPerGLID(ByVal MGLID As Integer) As Decimal
        Return GLAmounts.Where(Function(x) x.MasterGLID = MGLID).Sum(Function(x) x.Amount)
    End Function

    ''' <summary>
    ''' Lists the detail IDs in insertion order; for example, IDs 12 and 15 give "12, 15", and an
    ''' empty list gives an empty string.
    ''' </summary>
    Public ReadOnly Property CommaDelimitedListOfGlDetailIDS As String
        Get
            Dim sb As New System.Text.StringBuilder
            For Each gla As GLAmount In GLAmounts
                sb.AppendFormat("{0}{1}", If(sb.Length > 0, ", ", ""), gla.GLDetailID)
            Next
            Return sb.ToString
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing when there is no Agency. Otherwise it returns the override address if it is
    ''' valid, or the agency's current address.
    ''' </summary>
    Public ReadOnly Property PartyAddressToUse As cPartyAddress
        Get
            If Me.Agency IsNot Nothing Then
                If Me.OverrideAddressID > 0 AndAlso Agency.PartyAddresses.Contains(Me.OverrideAddressID) Then
                    Return Me.Agency.PartyAddresses(Me.OverrideAddressID)
                Else
                    Return Me.Agency.CurrentAddress
                End If
            End If
            Return Nothing
        End Get
    End Property
    Private _masterglamounts As List(Of AgencyCheckMasterGL) = Nothing
    ''' <summary>
    ''' Built on first read by grouping GLAmounts by MasterGLID in first-seen order, with the
    ''' GLNumber taken from the first amount in each group. For example, amounts of 100 (master 1),
    ''' 50 (master 2) and 25 (master 1) give master 1 = 125 and master 2 = 50.
    ''' </summary>
    Public ReadOnly Property MasterGLAmounts As List(Of AgencyCheckMasterGL)
        Get
            If _masterglamounts Is Nothing Then
                _masterglamounts = New List(Of AgencyCheckMasterGL)
                ' The loop variable is copied into mglid so that the lambda below compares against
                ' the current item's MasterGLID.
                Dim mglid As Integer = 0
                Dim cmg As AgencyCheckMasterGL = Nothing
                For Each gla In Me.GLAmounts
                    mglid = gla.MasterGLID
                    cmg = _masterglamounts.Where(Function(x) x.MasterGLID = mglid).FirstOrDefault
                    If cmg Is Nothing Then
                        cmg = New AgencyCheckMasterGL(mglid, gla.GLNumber)
                        _masterglamounts.Add(cmg)
                    End If
                    With cmg
                        .Amount += gla.Amount
                    End With
                Next
            End If
            Return _masterglamounts
        End Get
    End Property

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Disposes each GLAmount, and through it that amount's cParty objects, before clearing the
        ' list. Setting the property to Nothing goes through the setter, and the getter then
        ' supplies a fresh empty list.
        If Not Me.disposedValue Then
            If Me.GLAmounts IsNot Nothing Then
                For i As Integer = Me.GLAmounts.Count - 1 To 0 Step -1
                    Me.GLAmounts.ElementAt(i).Dispose()
                Next
                Me.GLAmounts.Clear()
                Me.GLAmounts = Nothing
            End If
            If Me._masterglamounts IsNot Nothing Then
                Me._masterglamounts.Clear()
                Me._masterglamounts = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

''' <summary>
''' A per-master-GL total shown on a party's check, built by AgencyCheckParty.MasterGLAmounts.
''' </summary>
Public Class AgencyCheckMasterGL
    Public Property MasterGLID As Integer = 0
    Public Property GLNumber As String = String.Empty
    Public Property GLDescription As String = String.Empty
    Public Property Amount As Decimal
    Public Sub New(ByVal mglid As Integer, ByVal glnum As String)
        MasterGLID = mglid
        GLNumber = glnum
        ' Requires an entry for this MasterGLID in CourtGlobal.Globals.MasterGLs. Without one,
        ' FirstOrDefault yields Nothing and reading GLDescription throws.
        GLDescription = CourtGlobal.Globals.MasterGLs.Where(Function(x) x.MasterGLID = Me.MasterGLID).FirstOrDefault.GLDescription
    End Sub
End Class
