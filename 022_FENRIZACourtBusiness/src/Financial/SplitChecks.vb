' Splitting pending checks: of each detail of a check the clerk marks what is used for new
' checks, shares that out over payees (each a name and address, maybe a party, and an amount),
' and the split writes a new check per share, taking its amount off the original's details.
Namespace FENRIZA.Court.Business

    Partial Public Class cSplitCheckDetail

        ''' <summary>The split check this detail belongs to.</summary>
        Public Property Parent As cSplitCheck
        ''' <summary>The check's detail the amounts come from.</summary>
        Public Property CheckDetail As cCheckDetail

    End Class

    ''' <summary>One payee a split check's used amount is shared with.</summary>
    Public Class cSplitInfo

        Private _Party As cParty

        Public Sub New(ByVal pParent As cSplitCheck)
            Parent = pParent
        End Sub

        Public ReadOnly Property Parent As cSplitCheck
        Public Property CheckName As String = ""
        Public Property Address1 As String = ""
        Public Property Address2 As String = ""
        Public Property City As String = ""
        Public Property State As String = ""
        Public Property Zip As String = ""
        Public Property SplitAmount As Decimal

        ''' <summary>The payee's party; choosing one takes its name.</summary>
        Public Property Party As cParty
            Get
                Return _Party
            End Get
            Set(ByVal value As cParty)
                _Party = value
                If value IsNot Nothing Then CheckName = cParty.GetPartyDisplayName(value.PartyID, value._DB)
            End Set
        End Property

        Public ReadOnly Property PartyID As Integer
            Get
                Return If(_Party Is Nothing, 0, _Party.PartyID)
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Parent Is Nothing, 0, Parent.Splits.IndexOf(Me))
            End Get
        End Property

        ''' <summary>What of the check's used amount no share takes yet.</summary>
        Public ReadOnly Property AmountAvailable As Decimal
            Get
                Return If(Parent Is Nothing, 0D, Parent.TotalUsed - Parent.Splits.Sum(Function(s) s.SplitAmount))
            End Get
        End Property

        ''' <summary>The most this share can take: what is available and what it has.</summary>
        Public ReadOnly Property MaxSplitAmount As Decimal
            Get
                Return AmountAvailable + SplitAmount
            End Get
        End Property

        Public ReadOnly Property IsValid_CheckName As Boolean
            Get
                Return CheckName.Trim.Length > 0
            End Get
        End Property

        Public ReadOnly Property IsValid_Address1 As Boolean
            Get
                Return Address1.Trim.Length > 0
            End Get
        End Property

        ''' <summary>The second address line may be empty.</summary>
        Public ReadOnly Property IsValid_Address2 As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property IsValid_City As Boolean
            Get
                Return City.Trim.Length > 0
            End Get
        End Property

        Public ReadOnly Property IsValid_State As Boolean
            Get
                Return State.Trim.Length > 0
            End Get
        End Property

        Public ReadOnly Property IsValid_Zip As Boolean
            Get
                Return Zip.Trim.Length > 0
            End Get
        End Property

        Public ReadOnly Property IsValid_SplitAmount As Boolean
            Get
                Return SplitAmount > 0 AndAlso SplitAmount <= MaxSplitAmount
            End Get
        End Property

        Public Function IsValid() As Boolean
            Return IsValid_CheckName AndAlso IsValid_Address1 AndAlso IsValid_City AndAlso IsValid_State AndAlso IsValid_Zip AndAlso IsValid_SplitAmount
        End Function

    End Class

    ''' <summary>A pending check being split: its details with what of each is used, and the shares.</summary>
    Public Class cSplitCheck
        Implements IDisposable

        Public Event ValuesChanged(ByVal sender As cSplitCheck, ByVal e As EventArgs)
        Public Event ShowDetail(ByVal index As Integer, ByVal e As EventArgs)
        Public Event RefreshSplitInfo(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New(ByVal pCheck As cCheck)
            Check = pCheck
            For Each lDetail As cCheckDetail In pCheck.CheckDetails
                Details.Add(New cSplitCheckDetail(pCheck._DB) With {.CheckID = pCheck.CheckID, .InvoiceAmount = lDetail.InvoiceAmount, .UsedAmount = 0D, .Parent = Me, .CheckDetail = lDetail})
            Next
        End Sub

        Public ReadOnly Property Check As cCheck
        Public ReadOnly Property Details As New List(Of cSplitCheckDetail)
        Public ReadOnly Property Splits As New List(Of cSplitInfo)

        Public Function TotalAmountPossible() As Decimal
            Return Details.Sum(Function(d) d.InvoiceAmount)
        End Function

        Public Function TotalUsed() As Decimal
            Return Details.Sum(Function(d) d.UsedAmount)
        End Function

        ''' <summary>A new share, with what is still available.</summary>
        Public Function CreateSplit() As cSplitInfo
            Dim lSplit As New cSplitInfo(Me)
            lSplit.SplitAmount = Math.Max(0D, lSplit.AmountAvailable)
            Splits.Add(lSplit)
            RaiseEvent ShowDetail(Splits.Count - 1, EventArgs.Empty)
            RaiseEvent ValuesChanged(Me, EventArgs.Empty)
            Return lSplit
        End Function

        Public Sub DeleteSplit(ByVal pSplit As cSplitInfo)
            If pSplit Is Nothing OrElse Not Splits.Remove(pSplit) Then Exit Sub
            RaiseEvent ShowDetail(Splits.Count - 1, EventArgs.Empty)
            RaiseEvent ValuesChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>A used amount or a share changed.</summary>
        Public Sub UsedAmountChanged()
            RaiseEvent ValuesChanged(Me, EventArgs.Empty)
            RaiseEvent RefreshSplitInfo(Me, EventArgs.Empty)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Splits.Clear()
            Details.Clear()
        End Sub

    End Class

    Partial Public Class cCheck

        ''' <summary>Whether the check can be split; pMessage tells why not.</summary>
        Public Function IsSplitable(ByRef pMessage As String) As Boolean
            pMessage = ""
            If VoidDate <> Date.MinValue OrElse Status = eCheckStatus.Void Then
                pMessage = "Check " & CheckNumberString & " is void."
            ElseIf Status <> eCheckStatus.Pending Then
                pMessage = "Check " & CheckNumberString & " is already printed."
            ElseIf CheckAmount <= 0 Then
                pMessage = "Check " & CheckNumberString & " has no amount to split."
            End If
            Return pMessage = ""
        End Function

        ''' <summary>
        ''' Writes a pending check for each share of the split checks, from the same account, with
        ''' details taken in order from what was used of the original's details (each for the
        ''' same case, bond, restitution and transaction); the originals keep the rest.
        ''' </summary>
        Public Shared Sub SplitChecks(ByVal pSplitChecks As IEnumerable(Of cSplitCheck))
            For Each lSplitCheck As cSplitCheck In pSplitChecks
                Dim lOriginal As cCheck = lSplitCheck.Check
                Dim lLeft As Dictionary(Of cSplitCheckDetail, Decimal) = lSplitCheck.Details.ToDictionary(Function(d) d, Function(d) d.UsedAmount)
                Dim lDB As FENRIZADataBase = lOriginal._DB
                lDB.PushTrans("SplitChecks")
                Try
                    For Each lSplit As cSplitInfo In lSplitCheck.Splits.Where(Function(s) s.SplitAmount > 0)
                        Dim lNew As New cCheck(lDB) With {.CheckAccountID = lOriginal.CheckAccountID, .Status = eCheckStatus.Pending, .CheckNumber = "0", .CheckDate = lOriginal.CheckDate, .Description = lOriginal.Description,
                            .CheckName = lSplit.CheckName, .Address1 = lSplit.Address1, .Address2 = lSplit.Address2, .City = lSplit.City, .State = lSplit.State, .Zip = lSplit.Zip, .PartyID = lSplit.PartyID}
                        Dim lToTake As Decimal = lSplit.SplitAmount
                        For Each lDetail As cSplitCheckDetail In lSplitCheck.Details
                            If lToTake <= 0 Then Exit For
                            Dim lPart As Decimal = Math.Min(lToTake, lLeft(lDetail))
                            If lPart <= 0 Then Continue For
                            Dim lFrom As cCheckDetail = lDetail.CheckDetail
                            lNew.AddDetail(lFrom.CaseID, lFrom.BondID, lFrom.RestitutionDetailID, lPart, lFrom.Description, lFrom.OriginatingTransactionID, lFrom.CaseDocketID, lFrom.CaseHoldingAccountID, lFrom.RefundReason)
                            lFrom.InvoiceAmount -= lPart
                            lFrom.NetAmount -= lPart
                            lOriginal.CheckAmount -= lPart
                            lLeft(lDetail) -= lPart
                            lToTake -= lPart
                        Next
                        lNew.Save()
                    Next
                    lOriginal.Save()
                    lDB.PopTrans()
                Catch
                    lDB.RollbackTransNow()
                    Throw
                End Try
            Next
        End Sub

    End Class

End Namespace
