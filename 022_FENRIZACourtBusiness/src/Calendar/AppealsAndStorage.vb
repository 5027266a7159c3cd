' Appeals (their disposition and higher tribunal, the cases appealed) and stored items (evidence
' and files kept in storage): where they live, who has them checked out, requests for them.
Namespace FENRIZA.Court.Business

    Partial Public Class cAppeal

        <DBColumn("nvarchar")>
        Public Property AppealDisposition As String
            Get
                Return CStrFromObj(GetValue("AppealDisposition"))
            End Get
            Set(ByVal value As String)
                SetValue("AppealDisposition", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property HigherTribunal As String
            Get
                Return CStrFromObj(GetValue("HigherTribunal"))
            End Get
            Set(ByVal value As String)
                SetValue("HigherTribunal", value)
            End Set
        End Property

    End Class

    Partial Public Class cAppealCases

        ''' <summary>The appealed case the appeal is filed on (the appeal's own case), else the first.</summary>
        Public Function PrimaryAppealCase() As cAppealCase
            Dim lAppeal As cAppeal = TryCast(ParentItem, cAppeal)
            Return If(Me.FirstOrDefault(Function(c) lAppeal IsNot Nothing AndAlso c.CaseID = lAppeal.CaseID), Me.FirstOrDefault)
        End Function

        Public Function ContainsCaseID(ByVal pCaseID As Integer) As Boolean
            Return Me.Any(Function(c) Not c.IsDeleted AndAlso c.CaseID = pCaseID)
        End Function

    End Class

    Partial Public Class cStorageItem

        Private Function LoginOf(ByVal pPartyID As Integer) As String
            If pPartyID <= 0 Then Return ""
            Return CStrFromObj(Scalar(_DB, "SELECT UserLogin FROM tblParty WHERE PartyID = @PartyID", "@PartyID", pPartyID))
        End Function

        Private ReadOnly Property CurrentLogin As String
            Get
                Return If(_DB.CurrentUser Is Nothing, "", _DB.CurrentUser.UserLogin)
            End Get
        End Property

        ''' <summary>The item's checkout that is not checked in yet, read from the database; Nothing when it is in.</summary>
        Private Function OpenCheckout() As cItemCheckout
            Dim lCheckouts As New cItemCheckouts(_DB)
            lCheckouts.LoadBySQL("SELECT * FROM tblItemCheckout WHERE StorageItemID = @ID AND CheckOutDate IS NOT NULL AND CheckInDate IS NULL ORDER BY CheckOutDate DESC", _DB.Param("@ID", StorageItemID))
            Return lCheckouts.FirstOrDefault
        End Function

        Public ReadOnly Property IsCheckedOut As Boolean
            Get
                Return Not IsNew AndAlso OpenCheckout() IsNot Nothing
            End Get
        End Property

        ''' <summary>
        ''' Checks the item out to a party at a location; False when it is already out (another
        ''' user took it meanwhile).
        ''' </summary>
        Public Function Checkout(ByVal pBarcode As String, ByVal pLocation As String, ByVal pPartyID As Integer, ByVal pDate As Date, ByVal pComment As String) As Boolean
            If IsCheckedOut Then Return False
            CurrentLocation = pLocation
            Save()
            ' Made among the item's checkouts, so that the screens listing them hear of it.
            With ItemCheckouts.CreateNew
                .CheckOutDate = pDate : .CheckOutBy_UserLogin = CurrentLogin : .CheckOutTo_UserLogin = LoginOf(pPartyID) : .ToLocation = pLocation : .Comment = pComment
                .Save()
            End With
            Return True
        End Function

        ''' <summary>Checks the item in: at the location given, else (or with pToHome) at its home location.</summary>
        Public Sub Checkin(ByVal pLocation As String, ByVal pPartyID As Integer, ByVal pDate As Date, ByVal pComment As String, ByVal pToHome As Boolean)
            Dim lCheckout As cItemCheckout = OpenCheckout()
            CurrentLocation = If(pToHome OrElse String.IsNullOrEmpty(pLocation), HomeLocationFull, pLocation)
            Save()
            If lCheckout IsNot Nothing Then
                ' The item's own checkout, where it holds it, so that the screens listing them hear of it.
                lCheckout = If(ItemCheckouts.GetByID(lCheckout.ItemCheckoutID), lCheckout)
                lCheckout.CheckInBy_UserLogin = If(pPartyID > 0, LoginOf(pPartyID), CurrentLogin)
                If Not String.IsNullOrEmpty(pComment) Then lCheckout.Comment = pComment
                lCheckout.CheckInDate = pDate
                lCheckout.Save()
            End If
        End Sub

        ''' <summary>Asks for the item to be brought to a party at a location, with a priority.</summary>
        Public Sub MakeRequest(ByVal pDate As Date, ByVal pByPartyID As Integer, ByVal pToPartyID As Integer, ByVal pToLocation As String, ByVal pPriority As Integer, ByVal pComment As String, ByVal pSave As Boolean)
            ' A stored request is made among the item's checkouts, so that the screens listing them hear of it.
            Dim lRequest As cItemCheckout = If(pSave, ItemCheckouts.CreateNew, New cItemCheckout(_DB) With {.StorageItemID = StorageItemID})
            With lRequest
                .RequestTo_UserLogin = LoginOf(pToPartyID) : .ToLocation = pToLocation : .RequestPriority = pPriority
                .Comment = If(String.IsNullOrEmpty(pComment), "Requested by " & LoginOf(pByPartyID) & " on " & pDate.ToString("g"), pComment)
            End With
            If pSave Then lRequest.Save()
        End Sub

        ''' <summary>The home location as shown: its path ("A~~B~~Shelf") as "A / B / Shelf".</summary>
        Public ReadOnly Property HomeLocationFull As String
            Get
                Return If(Location, "").Replace("~~", " / ")
            End Get
        End Property

        Public Sub SetHomeLocation(ByVal pStorageContainerID As Integer, ByVal pPath As String)
            StorageContainerID = pStorageContainerID
            Location = pPath
        End Sub

        ''' <summary>Whether the user holds the right of the item's type to work with such items.</summary>
        Public ReadOnly Property CanBeCheckedOutByUser As Boolean
            Get
                Dim lType As cStorageItemType = StorageItemType
                Return lType Is Nothing OrElse String.IsNullOrEmpty(lType.ItemAccessRightName) OrElse (_DB.CurrentUser IsNot Nothing AndAlso _DB.CurrentUser.Rights.CanAccess(lType.ItemAccessRightName))
            End Get
        End Property

        ''' <summary>The case the item belongs to.</summary>
        Public ReadOnly Property CaseObject As cCase
            Get
                If CaseID <= 0 Then Return Nothing
                Dim lCase As New cCase(_DB)
                Return If(lCase.Load(CaseID), lCase, Nothing)
            End Get
        End Property

        ''' <summary>The court type code of the item's case.</summary>
        Public Property CourtType As String
            Get
                If _CourtType Is Nothing AndAlso CaseID > 0 Then _CourtType = CStrFromObj(Scalar(_DB, "SELECT t.CourtTypeCode FROM tblCase c INNER JOIN tblCourtType t ON t.CourtTypeID = c.CourtTypeID WHERE c.CaseID = @ID", "@ID", CaseID))
                Return If(_CourtType, "")
            End Get
            Set(ByVal value As String)
                _CourtType = value
            End Set
        End Property

        Private _CourtType As String

    End Class

End Namespace
