' What 010's storage screens call of storage objects: a container's sub-containers listed by
' description, a checkout request's state and fulfilment, and where a special checkout right
' comes from when a parent storage object passes it on.
Namespace FENRIZA.Court.Business

    ''' <summary>The kinds of storage object, named by their tables (tblStorageSpecialCheckoutRight.StorageType).</summary>
    Public Enum enumStorageType
        tblStorageLocation
        tblStorageContainer
        tblStorageItem
    End Enum

    Partial Public Class cChildContainers
        Private _Descriptions As New Dictionary(Of Integer, String)
        Private _SortOrder As List(Of cChildContainer)

        ''' <summary>Reads the descriptions of the sub-containers held (by SubContainerID) in one query.</summary>
        Public Sub SetSubContainers()
            _Descriptions.Clear()
            Dim lIDs As List(Of Integer) = Me.Where(Function(c) c.SubContainerID > 0).Select(Function(c) c.SubContainerID).Distinct.ToList
            If lIDs.Count = 0 Then Exit Sub
            Dim lArgs As New List(Of Object)
            For i As Integer = 0 To lIDs.Count - 1
                lArgs.Add("@ID" & i)
                lArgs.Add(lIDs(i))
            Next
            Dim lSQL As String = "SELECT StorageContainerID, Description FROM tblStorageContainer WHERE StorageContainerID IN (" & String.Join(", ", lIDs.Select(Function(x, i) "@ID" & i)) & ")"
            For Each lRow As DataRow In Table(_DB, lSQL, lArgs.ToArray).Rows
                _Descriptions(CIntFromObj(lRow("StorageContainerID"))) = CStrFromObj(lRow("Description"))
            Next
        End Sub

        ''' <summary>Orders the sub-containers by their description for SortOrderItem; the list itself keeps its order.</summary>
        Public Sub SortByChildContainerDescription()
            If _Descriptions.Count = 0 Then SetSubContainers()
            _SortOrder = Me.OrderBy(Function(c) If(_Descriptions.ContainsKey(c.SubContainerID), _Descriptions(c.SubContainerID), ""), StringComparer.OrdinalIgnoreCase).ToList
        End Sub

        ''' <summary>The child at that place in the description order (the list's own order before it is sorted).</summary>
        Public Function SortOrderItem(ByVal pIndex As Integer) As cChildContainer
            If _SortOrder Is Nothing OrElse _SortOrder.Count <> Count Then Return Me(pIndex)
            Return _SortOrder(pIndex)
        End Function
    End Class

    Partial Public Class cItemCheckout
        ''' <summary>A request made of a user that is neither checked out nor closed yet.</summary>
        Public ReadOnly Property RequestNotProcessed As Boolean
            Get
                Return Not String.IsNullOrWhiteSpace(RequestTo_UserLogin) AndAlso CheckOutDate = Date.MinValue AndAlso CheckInDate = Date.MinValue
            End Get
        End Property

        ''' <summary>Who the item is requested for (the requested user; else the user who asked).</summary>
        Public ReadOnly Property RequestorText As String
            Get
                If Not String.IsNullOrWhiteSpace(RequestTo_UserLogin) Then Return RequestTo_UserLogin
                If RequestMadeByPartyID <= 0 Then Return ""
                Return CStrFromObj(Scalar(_DB, "SELECT UserLogin FROM tblParty WHERE PartyID = @ID", "@ID", RequestMadeByPartyID))
            End Get
        End Property

        ''' <summary>Fulfils the request: the item is checked out at pDate to the requested user by the signed-in user, and the item is at the requested location.</summary>
        Public Sub FulfillRequest(ByVal pDate As Date)
            If Not RequestNotProcessed Then Exit Sub
            CheckOutDate = pDate
            CheckOutBy_UserLogin = If(_DB.CurrentUser Is Nothing, "", CStrFromObj(Scalar(_DB, "SELECT UserLogin FROM tblParty WHERE PartyID = @ID", "@ID", _DB.CurrentUser.PartyID)))
            CheckOutTo_UserLogin = RequestTo_UserLogin
            Save()
            If Not String.IsNullOrWhiteSpace(ToLocation) Then
                _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblStorageItem SET CurrentLocation = @Location WHERE StorageItemID = @ID", "@Location", ToLocation, "@ID", StorageItemID))
            End If
        End Sub
    End Class

    Partial Public Class cStorageSpecialCheckoutRight
        ''' <summary>The storage object a right passed on from a parent belongs to; 0 for the object's own right.</summary>
        Public Property ParentStorageID As Integer

        ''' <summary>The table of that parent (an enumStorageType name); "" for an own right.</summary>
        Public Property ParentStorageType As String = ""

        ''' <summary>The parent's description, as shown.</summary>
        Public Property ParentDescription As String = ""

        ''' <summary>A right passed on from a parent storage object, which is edited there.</summary>
        Public ReadOnly Property Inherited As Boolean
            Get
                Return ParentStorageID > 0
            End Get
        End Property
    End Class

End Namespace
