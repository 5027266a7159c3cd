' What the storage and checkout screens ask of stored items: another volume of a case file, where
' a case's files are, the items no case holds, the items checked out to (or requested of) a user,
' groups and their members, item numbers read from a swiped label, and the search of an item type.
Namespace FENRIZA.Court.Business

    Partial Public Class cStorageItems

        ''' <summary>The case numbers of the loaded items, by item (LoadUnassignedItems fills it).</summary>
        Public ReadOnly Property StorageItemCaseNumbers As New Dictionary(Of Integer, String)

        ''' <summary>Adds and stores another volume of the case's file (its description numbered on).</summary>
        Public Sub AddAdditionalVolume(ByVal pCaseID As Integer, ByVal pStorageItemTypeID As Integer)
            Dim lCaseNumber As String = cCase.CaseNumberFromCaseID(pCaseID)
            Dim lVolume As Integer = Me.Count(Function(i) i.StorageItemTypeID = pStorageItemTypeID) + 1
            Dim lItem As New cStorageItem(_DB, TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)) With {.CaseID = pCaseID, .CaseNumber = lCaseNumber,
                .StorageItemTypeID = pStorageItemTypeID, .Description = String.Format("{0} Volume {1}", lCaseNumber, lVolume)}
            Add(lItem)
            lItem.Save()
        End Sub

        ''' <summary>Where the items are now, the places joined ("" when none is known).</summary>
        Public ReadOnly Property CurrentLocationText As String
            Get
                Return String.Join(", ", Me.Where(Function(i) Not String.IsNullOrWhiteSpace(i.CurrentLocation)).Select(Function(i) i.CurrentLocation.Trim).Distinct)
            End Get
        End Property

        ''' <summary>Loads the items that no case holds, with the case numbers written on them.</summary>
        Public Sub LoadUnassignedItems()
            LoadBySQL("SELECT * FROM tblStorageItem WHERE CaseID IS NULL OR CaseID = 0")
            StorageItemCaseNumbers.Clear()
            For Each lItem As cStorageItem In Me
                StorageItemCaseNumbers(lItem.StorageItemID) = If(lItem.CaseNumber, "")
            Next
        End Sub

        ''' <summary>After the case's number changed: the items carry the new number, in their descriptions too (stored).</summary>
        Public Sub ResetStorageItemDescriptions()
            Dim lCase As cCase = TryCast(ParentItem, cCase)
            If lCase Is Nothing Then Exit Sub
            For Each lItem As cStorageItem In Me
                Dim lOld As String = If(lItem.CaseNumber, "")
                If lOld = lCase.CaseNumber Then Continue For
                If lOld <> "" AndAlso Not String.IsNullOrEmpty(lItem.Description) Then lItem.Description = lItem.Description.Replace(lOld, lCase.CaseNumber)
                lItem.CaseNumber = lCase.CaseNumber
                lItem.Save()
            Next
        End Sub

        ''' <summary>
        ''' The items checked out to the user (pRequests: requested of the user and not checked out
        ''' yet), by case (-1 for items of no case); pCaseIDs gets those cases.
        ''' </summary>
        Public Shared Function GetUserCheckouts(ByVal pPartyID As Integer, ByVal pCaseIDs As List(Of Integer), ByVal pRequests As Boolean) As Dictionary(Of Integer, List(Of Integer))
            Dim lDB As FENRIZADataBase = DB()
            Dim lLogin As String = CStrFromObj(Scalar(lDB, "SELECT UserLogin FROM tblParty WHERE PartyID = @ID", "@ID", pPartyID))
            Dim lSQL As String = "SELECT i.StorageItemID, i.CaseID FROM tblItemCheckout o INNER JOIN tblStorageItem i ON i.StorageItemID = o.StorageItemID WHERE o.CheckInDate IS NULL AND " &
                If(pRequests, "o.RequestTo_UserLogin = @Login AND o.CheckOutDate IS NULL", "o.CheckOutTo_UserLogin = @Login AND o.CheckOutDate IS NOT NULL")
            Dim lResult As New Dictionary(Of Integer, List(Of Integer))
            For Each lRow As DataRow In Table(lDB, lSQL, "@Login", lLogin).Rows
                Dim lCaseID As Integer = CIntFromObj(lRow("CaseID"))
                If lCaseID <= 0 Then lCaseID = -1
                If Not lResult.ContainsKey(lCaseID) Then
                    lResult(lCaseID) = New List(Of Integer)
                    If Not pCaseIDs.Contains(lCaseID) Then pCaseIDs.Add(lCaseID)
                End If
                If Not lResult(lCaseID).Contains(CIntFromObj(lRow("StorageItemID"))) Then lResult(lCaseID).Add(CIntFromObj(lRow("StorageItemID")))
            Next
            Return lResult
        End Function

    End Class

    Partial Public Class cStorageItem

        Private _EvidenceObject As cEvidence

        ''' <summary>The evidence the item stores.</summary>
        Public ReadOnly Property EvidenceObject As cEvidence
            Get
                If _EvidenceObject Is Nothing OrElse _EvidenceObject.EvidenceID <> EvidenceID Then
                    _EvidenceObject = New cEvidence(_DB, TryCast(GlobalClass, cGlobal))
                    If EvidenceID > 0 Then _EvidenceObject.Load(EvidenceID)
                End If
                Return _EvidenceObject
            End Get
        End Property

        ''' <summary>The exhibit the item's evidence is on a case ("" when none).</summary>
        Public ReadOnly Property Exhibit As String
            Get
                If EvidenceID <= 0 Then Return ""
                Return CStrFromObj(Scalar(_DB, "SELECT TOP 1 Exhibit FROM tblCaseEvidence WHERE EvidenceID = @ID ORDER BY CaseEvidenceID DESC", "@ID", EvidenceID))
            End Get
        End Property

        ''' <summary>The group items (those holding others).</summary>
        Public Shared Function GetGroups() As cStorageItems
            Dim lGroups As New cStorageItems(DB(), TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal))
            lGroups.LoadBySQL("SELECT * FROM tblStorageItem WHERE GroupType = @Group ORDER BY GroupName", DB().Param("@Group", enumGroupType.Group.ToString))
            Return lGroups
        End Function

        ''' <summary>Runs a storage item query (its text) and gives each item's case number and court type.</summary>
        Public Shared Function GetCaseNumbersFromStorageItemQuery(ByVal pQueryText As String) As IEnumerable(Of StorageItemCourtTypeSearchResult)
            Dim lDB As FENRIZADataBase = DB()
            Dim lItems As DataTable = lDB.GetDataSet(pQueryText, False).Tables(0)
            Dim lIDs As List(Of Integer) = lItems.Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r("StorageItemID"))).Where(Function(i) i > 0).Distinct.ToList
            If lIDs.Count = 0 Then Return New List(Of StorageItemCourtTypeSearchResult)
            Return Table(lDB, "SELECT i.StorageItemID, c.CaseNumber, t.CourtType FROM tblStorageItem i LEFT JOIN tblCase c ON c.CaseID = i.CaseID LEFT JOIN tblCourtType t ON t.CourtTypeID = c.CourtTypeID WHERE i.StorageItemID IN (" & String.Join(",", lIDs) & ")").
                Rows.Cast(Of DataRow).Select(Function(r) New StorageItemCourtTypeSearchResult With {.StorageItemID = CIntFromObj(r("StorageItemID")), .CaseNumber = CStrFromObj(r("CaseNumber")), .CourtType = CStrFromObj(r("CourtType"))}).ToList
        End Function

    End Class

    Partial Public Class cStorageItemGroup

        <DBColumn("nvarchar")>
        Public Overridable Property MemberDescription As String
            Get
                Return CStrFromObj(GetValue("MemberDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("MemberDescription", value)
            End Set
        End Property

        Public Property MemberStorageItem As cStorageItem

        ''' <summary>Makes pItem the group's member (the item is marked a group member).</summary>
        Public Sub SetMemberStorageItem(ByVal pItem As cStorageItem)
            MemberStorageItem = pItem
            MemberStorageItemID = pItem.StorageItemID
            If pItem.eGroupType <> enumGroupType.MainItem Then pItem.eGroupType = enumGroupType.GroupMember
        End Sub

    End Class

    Partial Public Class cStorageItemType

        ''' <summary>The fields a swiped label holds, in order, separated as the label separates them (e.g. "CaseNumber|EvidenceID").</summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SwipeFormat As String
            Get
                Return CStrFromObj(GetValue("SwipeFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("SwipeFormat", value)
            End Set
        End Property

        ''' <summary>The query (by key) that finds this type's items from swiped case numbers ("" when none).</summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SwipeQueryKey As String
            Get
                Return CStrFromObj(GetValue("SwipeQueryKey"))
            End Get
            Set(ByVal value As String)
                SetValue("SwipeQueryKey", value)
            End Set
        End Property

        ''' <summary>
        ''' A field's value from a swiped label: the element of that name when the label is XML,
        ''' else the part at the field's place in SwipeFormat; the whole label when it has no parts.
        ''' </summary>
        Public Function GetFieldValueFromSwipe(ByVal pFieldName As String, ByVal pSwipe As String) As String
            Dim lSwipe As String = If(pSwipe, "").Trim
            If lSwipe.StartsWith("<") Then
                Try
                    Dim lElement As XElement = XElement.Parse(lSwipe).DescendantsAndSelf.FirstOrDefault(Function(x) String.Equals(x.Name.LocalName, pFieldName, StringComparison.OrdinalIgnoreCase))
                    Return If(lElement Is Nothing, "", lElement.Value.Trim)
                Catch ex As Xml.XmlException
                    Return ""
                End Try
            End If
            Dim lFormat As String = If(SwipeFormat, "")
            Dim lSeparator As Char = lFormat.FirstOrDefault(Function(c) Not Char.IsLetterOrDigit(c) AndAlso c <> "_"c)
            If lSeparator = Nothing OrElse lSwipe.IndexOf(lSeparator) < 0 Then Return lSwipe.Replace("///", "")
            Dim lIndex As Integer = Array.FindIndex(lFormat.Split(lSeparator), Function(f) String.Equals(f.Trim, pFieldName, StringComparison.OrdinalIgnoreCase))
            Dim lParts() As String = lSwipe.Split(lSeparator)
            Return If(lIndex >= 0 AndAlso lIndex < lParts.Length, lParts(lIndex).Trim, "")
        End Function

        ''' <summary>
        ''' The search of this type's items in pTable by the entered text: by case number (with the
        ''' case and its court type when pWithCase), else by the item's label (its description).
        ''' The text is quoted for the query.
        ''' </summary>
        Public Function GetSearchSQL(ByVal pTable As String, ByVal pText As String, ByVal pWithCase As Boolean, ByVal pByCaseNumber As Boolean) As String
            Dim lText As String = "'" & If(pText, "").Trim.Replace("'", "''") & "'"
            Dim lSQL As New Text.StringBuilder("SELECT i.StorageItemID")
            If pWithCase Then lSQL.Append(", i.CaseID, c.CourtTypeID AS CSCFCourtTypeID")
            lSQL.Append(" FROM " & pTable & " i")
            If pWithCase Then lSQL.Append(" LEFT JOIN tblCase c ON c.CaseID = i.CaseID")
            lSQL.Append(" WHERE i.StorageItemTypeID = " & StorageItemTypeID.ToString)
            lSQL.Append(If(pByCaseNumber, " AND i.CaseNumber = " & lText, " AND i.Description = " & lText))
            Return lSQL.ToString
        End Function

    End Class

    Partial Public Class cComboItem
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
            Value = Nothing
        End Sub
    End Class

End Namespace
