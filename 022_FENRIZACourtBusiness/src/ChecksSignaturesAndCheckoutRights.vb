' Members that 010's bond release, remote signature, document package and special checkout
' rights screens call.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheckRecipient
        ''' <summary>A check made out to the party of a case party.</summary>
        Public Sub New(ByVal pCaseParty As cCaseParty, ByVal pAmount As Decimal)
            Me.New(pCaseParty.Party, pAmount)
        End Sub
    End Class

    Partial Public Class cRemoteSignature
        ''' <summary>The signature the signing device stored; Nothing while there is none.</summary>
        Public Function GetSignatureByteArray() As Byte()
            If Signature Is Nothing OrElse Signature.Length = 0 Then Return Nothing
            Return Signature
        End Function

        Public Function GetSignatureImage() As Drawing.Image
            Dim lBytes As Byte() = GetSignatureByteArray()
            If lBytes Is Nothing Then Return Nothing
            Return Drawing.Image.FromStream(New IO.MemoryStream(lBytes))
        End Function
    End Class

    Partial Public Class cPackage
        ''' <summary>The stored Status of a document package.</summary>
        Public NotInheritable Class PackageStatuses
            Public Const Submitted As String = "Submitted"
        End Class
    End Class

    Partial Public Class cStorageSpecialCheckoutRights
        ''' <summary>
        ''' Makes the object's own rights (the inherited ones stay) the rights of pRightIDs: a
        ''' right no longer named is removed, a new one added; then stores them. True when any changed.
        ''' </summary>
        Friend Function EditFor(ByVal pObject As FENRIZABaseClassItem, ByVal pRightIDs As List(Of Integer)) As Boolean
            For Each lRight As cStorageSpecialCheckoutRight In Me.Where(Function(r) Not r.Inherited AndAlso Not pRightIDs.Contains(r.RightID)).ToList
                Remove(lRight)
            Next
            For Each lRightID As Integer In pRightIDs.Distinct
                If Not Me.Any(Function(r) Not r.Inherited AndAlso r.RightID = lRightID) Then CreateNew().RightID = lRightID
            Next
            Return SaveFor(pObject)
        End Function
    End Class

    Partial Public Class cStorageLocation
        ''' <summary>Sets the object's own special checkout rights to pRightIDs; a change is told by RightsEdited.</summary>
        Public Sub EditRights(ByVal pRightIDs As List(Of Integer), ByVal pParent As IStorage) Implements IStorage.EditRights
            If SpecialCheckoutRights.EditFor(Me, pRightIDs) Then RaiseEvent RightsEdited(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class cStorageContainer
        Public Sub EditRights(ByVal pRightIDs As List(Of Integer), ByVal pParent As IStorage) Implements IStorage.EditRights
            If SpecialCheckoutRights.EditFor(Me, pRightIDs) Then RaiseEvent RightsEdited(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class cStorageItem
        Public Sub EditRights(ByVal pRightIDs As List(Of Integer), ByVal pParent As IStorage) Implements IStorage.EditRights
            If SpecialCheckoutRights.EditFor(Me, pRightIDs) Then RaiseEvent RightsEdited(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class cCourtType
        ''' <summary>The fee groups that hold fees of the court type.</summary>
        Public ReadOnly Property FeeGroups As cFeeGroups
            Get
                Return New cFeeGroups With {._DB = _DB}.GetByCourtType(Me)
            End Get
        End Property
    End Class

    Partial Public Class cCheck
        ''' <summary>A pending check of the account to the party (an agency).</summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, ByVal pGlobals As cGlobal, ByVal pCheckAccountID As Integer, ByVal pPartyID As Integer, ByVal pDisburseImmediately As Boolean)
            Me.New(pDataBase, pGlobals)
            CheckAccountID = pCheckAccountID
            PartyID = pPartyID
            DisburseImmediately = pDisburseImmediately
            Status = eCheckStatus.Pending
            CheckNumber = "0"
            CheckDate = pDataBase.GetCurrentDateTime
        End Sub

        ''' <summary>A pending check of the account made out to a name and address.</summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, ByVal pGlobals As cGlobal, ByVal pCheckAccountID As Integer, ByVal pName As String, ByVal pAddress1 As String, ByVal pAddress2 As String, ByVal pCity As String, ByVal pState As String, ByVal pZip As String)
            Me.New(pDataBase, pGlobals)
            CheckAccountID = pCheckAccountID
            CheckName = pName
            Address1 = pAddress1
            Address2 = pAddress2
            City = pCity
            State = pState
            Zip = pZip
            Status = eCheckStatus.Pending
            CheckNumber = "0"
            CheckDate = pDataBase.GetCurrentDateTime
        End Sub
    End Class

    Partial Public Class cParty
        ''' <summary>The party's stored signature as an image; Nothing when there is none.</summary>
        Public Function GetSignatureImage() As Drawing.Image
            If Signature Is Nothing OrElse Signature.Length = 0 Then Return Nothing
            Return Drawing.Image.FromStream(New IO.MemoryStream(Signature))
        End Function
    End Class

End Namespace
