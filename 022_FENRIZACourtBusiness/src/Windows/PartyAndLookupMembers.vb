' Members that the main program's (010) screens call: a party's check name, phone and
' addresses, attorneys turned on and off for a case party, lookups as tables, who made or changed
' a record, reopenings' charges and parties, a court type's fees.
Namespace FENRIZA.Court.Business

    ''' <summary>How a party's name is written on a check.</summary>
    Public Enum enumCheckNameFormat
        ''' <summary>
        ''' Worked examples use first "Ann", middle "Beth", last "Cole", suffix "Jr". This value
        ''' gives "Ann Beth Cole Jr", which is also the result for any value not listed in
        ''' GetFormattedCheckName.
        ''' </summary>
        FirstMiddleLast = 0
        ''' <summary>
        ''' Despite its name, this value still writes the middle initial: "Ann B. Cole".
        ''' </summary>
        FirstLast = 1
        FirstLastNoMiddle = 2
        ''' <summary>
        ''' Takes the same branch as FirstLastNoMiddle, so both give "Ann Cole".
        ''' </summary>
        First_Last = 3
        ''' <summary>
        ''' Last name first: "Cole, Ann Beth".
        ''' </summary>
        LFM = 4
    End Enum

    Partial Public Class cParty
        ''' <summary>The party's newest name as a check is made out to it; a business's name alone.</summary>
        Public Function GetFormattedCheckName(ByVal pFormat As enumCheckNameFormat) As String
            Dim lName As cPartyName = PrimaryPartyName
            ' With no name the result is an empty string, never Nothing.
            If lName Is Nothing Then Return ""
            ' Each part is made null-safe and trimmed, so the length tests below treat a blank
            ' part as missing.
            Dim lLast As String = If(lName.LastOrBusinessName, "").Trim, lFirst As String = If(lName.FirstName, "").Trim, lMiddle As String = If(lName.MiddleName, "").Trim
            ' With no first name (a business), every format returns the last-or-business name
            ' alone, and any suffix is dropped.
            If lFirst.Length = 0 Then Return lLast
            Select Case pFormat
                Case enumCheckNameFormat.LFM
                    ' The suffix is left out. With no middle name the trailing space is trimmed
                    ' away, giving "Cole, Ann".
                    Return (lLast & ", " & lFirst & " " & lMiddle).Trim
                Case enumCheckNameFormat.FirstLast
                    ' An empty middle name yields an empty entry, which the Where removes, so no
                    ' double space appears: "Ann Cole".
                    Return String.Join(" ", {lFirst, If(lMiddle.Length > 0, lMiddle.Substring(0, 1) & ".", ""), lLast}.Where(Function(s) s.Length > 0))
                Case enumCheckNameFormat.FirstLastNoMiddle, enumCheckNameFormat.First_Last
                    ' Plain concatenation, so neither middle name nor suffix appears.
                    Return lFirst & " " & lLast
                Case Else
                    ' Empty parts are filtered out before the join, so a missing middle name or
                    ' suffix leaves single spaces.
                    Return String.Join(" ", {lFirst, lMiddle, lLast, If(lName.SuffixName, "").Trim}.Where(Function(s) s.Length > 0))
            End Select
        End Function

        ''' <summary>The party's phone number to show (the latest primary, else home, else any phone); empty when none.</summary>
        Public ReadOnly Property DisplayPhone As String
            Get
                Dim lPhone As cPartyPhone = PartyPhones.GetLatestPrimaryPhoneHomePhoneAnyPhone
                ' No phone at all gives an empty string. The number is trimmed before it is shown.
                Return If(lPhone Is Nothing, "", If(lPhone.PhoneNumber, "").Trim)
            End Get
        End Property

        ''' <summary>The party's newest address of the type (e.g. "MAILING"), active ones first; Nothing when it has none.</summary>
        Public Function MostRecentAddress(ByVal pAddressType As String) As cPartyAddress
            ' Deleted addresses are skipped, and types are compared trimmed and case-insensitive.
            ' Descending on Active puts active addresses first, then the highest PartyAddressID
            ' wins. Example: an inactive ID 9 and an active ID 4 give ID 4.
            Return PartyAddresses.Where(Function(a) Not a.IsDeleted AndAlso String.Equals(If(a.AddressType, "").Trim, If(pAddressType, "").Trim, StringComparison.OrdinalIgnoreCase)).OrderByDescending(Function(a) a.Active).ThenByDescending(Function(a) a.PartyAddressID).FirstOrDefault
        End Function
    End Class

    Partial Public Class cPartyPhones
        Public Function GetLatestPrimaryPhoneHomePhoneAnyPhone() As cPartyPhone
            ' Deleted phones and blank numbers are dropped, and the highest PartyPhoneID comes
            ' first, standing for the latest.
            Dim lPhones = Me.Where(Function(p) Not p.IsDeleted AndAlso Not String.IsNullOrWhiteSpace(p.PhoneNumber)).OrderByDescending(Function(p) p.PartyPhoneID).ToList
            ' Picks the first PRIMARY, else the first HOME, else the first remaining phone; an
            ' empty list gives Nothing. Example: HOME 7 and MOBILE 9 give 7, because HOME outranks
            ' the newer phone.
            Return If(If(lPhones.FirstOrDefault(Function(p) String.Equals(If(p.PhoneType, "").Trim, "PRIMARY", StringComparison.OrdinalIgnoreCase)),
                         lPhones.FirstOrDefault(Function(p) String.Equals(If(p.PhoneType, "").Trim, "HOME", StringComparison.OrdinalIgnoreCase))), lPhones.FirstOrDefault)
        End Function
    End Class

    Partial Public Class cCaseParty
        ''' <summary>Makes the attorney's case party active again for this party.</summary>
        Public Sub ActivateAttorney(ByVal pAttorney As cCaseParty)
            ' Date.MinValue serves as "no deactivate date". DateText and MadeBy below treat that
            ' value as empty as well.
            If pAttorney IsNot Nothing Then pAttorney.DeactivateDate = Date.MinValue
        End Sub

        ''' <summary>Ends the attorney's representation of this party today.</summary>
        Public Sub DeactivateAttorney(ByVal pAttorney As cCaseParty)
            ' Date.Today carries no time of day. A Nothing attorney is ignored here and in
            ' ActivateAttorney.
            If pAttorney IsNot Nothing Then pAttorney.DeactivateDate = Date.Today
        End Sub
    End Class

    Partial Public Class cCasePartyRelationships
        Public Function ContainsRelationship(ByVal pRelatedCasePartyID As Integer) As Boolean
            ' Deleted relationships do not count.
            Return Me.Any(Function(r) Not r.IsDeleted AndAlso r.RelatedCasePartyID = pRelatedCasePartyID)
        End Function
    End Class

    Partial Public Class cCasePartyTypes
        ''' <summary>The party types as a table (CasePartyTypeID, CasePartyType, Description) for a list.</summary>
        Public Function GetDataTable() As DataTable
            ' The table takes the database table's name, and its three columns are what list
            ' controls bind to.
            Dim lTable As New DataTable("tblCasePartyType")
            lTable.Columns.Add("CasePartyTypeID", GetType(Integer))
            lTable.Columns.Add("CasePartyType", GetType(String))
            lTable.Columns.Add("Description", GetType(String))
            ' Deleted types are skipped, and rows keep the collection's order.
            For Each lType As cCasePartyType In Me.Where(Function(t) Not t.IsDeleted)
                lTable.Rows.Add(lType.CasePartyTypeID, lType.CasePartyType, lType.Description)
            Next
            Return lTable
        End Function
    End Class

    Partial Public Class cLookups
        ''' <summary>The group's lookup whose code or description is the value.</summary>
        Public Function GetByCodeOrDescription(ByVal pValue As String, ByVal pLookupGroup As String) As cLookup
            ' A code match from GetByCode wins. Only when there is none does the first record of
            ' the group whose description equals the value get returned, trimmed and
            ' case-insensitive; Nothing when neither matches.
            Return If(GetByCode(pValue, pLookupGroup), Me.FirstOrDefault(Function(l) String.Equals(If(l.LookupGroup, "").Trim, If(pLookupGroup, "").Trim, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(If(l.Description, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase)))
        End Function

        ''' <summary>The group's lookups as a table of Code and Description, in display order.</summary>
        Public Function GetCodeDescriptionTable(ByVal pLookupGroup As String) As DataTable
            Return CodeDescriptionTable(pLookupGroup, False)
        End Function

        Public Function GetActiveCodeDescriptionTable(ByVal pLookupGroup As String) As DataTable
            ' Like GetCodeDescriptionTable, but inactive lookups are left out.
            Return CodeDescriptionTable(pLookupGroup, True)
        End Function

        ''' <summary>
        ''' Builds a table named after the group. Deleted lookups are always skipped; inactive ones
        ''' only when pActiveOnly is True.
        ''' </summary>
        Private Function CodeDescriptionTable(ByVal pLookupGroup As String, ByVal pActiveOnly As Boolean) As DataTable
            Dim lTable As New DataTable(pLookupGroup)
            lTable.Columns.Add("Code", GetType(String))
            lTable.Columns.Add("Description", GetType(String))
            ' Rows are ordered by DisplayOrder, and lookups with equal DisplayOrder fall back to
            ' alphabetical order by description.
            For Each lLookup As cLookup In Me.Where(Function(l) Not l.IsDeleted AndAlso (l.Active OrElse Not pActiveOnly) AndAlso String.Equals(If(l.LookupGroup, "").Trim, If(pLookupGroup, "").Trim, StringComparison.OrdinalIgnoreCase)).OrderBy(Function(l) l.DisplayOrder).ThenBy(Function(l) l.Description)
                lTable.Rows.Add(lLookup.Code, lLookup.Description)
            Next
            Return lTable
        End Function

        ''' <summary>Whether the database holds lookups of the group (asked of tblLookup, not of the loaded list).</summary>
        Public Function LookupGroupExistsSQL(ByVal pLookupGroup As String) As Boolean
            ' A Nothing group is sent as an empty string. Because the count comes from tblLookup,
            ' rows the loaded collection has not read still count.
            Return CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblLookup WHERE LookupGroup = @LookupGroup", "@LookupGroup", If(pLookupGroup, ""))) > 0
        End Function
    End Class

    Partial Public Class cGlobal
        ''' <summary>"name on date" of who made the record (its CreateByUserID and CreateDate).</summary>
        Public Function CreatedBy(ByVal pItem As FENRIZABaseClassItem) As String
            Return MadeBy(pItem, "CreateByUserID", "CreateDate")
        End Function

        ''' <summary>"name on date" of who changed the record last (its ModifyByUserID and ModifyDate).</summary>
        Public Function ModifiedBy(ByVal pItem As FENRIZABaseClassItem) As String
            Return MadeBy(pItem, "ModifyByUserID", "ModifyDate")
        End Function

        Private Function MadeBy(ByVal pItem As FENRIZABaseClassItem, ByVal pUserField As String, ByVal pDateField As String) As String
            ' A Nothing item gives an empty string.
            If pItem Is Nothing Then Return ""
            ' The fields are read by column name, so any record carrying these columns works,
            ' whatever its class.
            Dim lUserID As Integer = CIntFromObj(pItem.FieldByName(pUserField))
            Dim lDate As Date = CDateFromObj(pItem.FieldByName(pDateField))
            ' A user ID of 0 or less gives no name, and no lookup is made.
            Dim lName As String = If(lUserID > 0, cParty.GetPartyDisplayName(lUserID, Database), "")
            ' A user and a date give "name on date". A date alone gives "on date", because Trim
            ' removes the leading space. Without a date the name alone is returned, possibly
            ' empty.
            Return If(lDate > Date.MinValue, (lName & " on " & lDate.ToShortDateString).Trim, lName)
        End Function
    End Class

    Partial Public Class cCaseReopenCaseCharges
        Public ReadOnly Property ParentCaseReopen As cCaseReopen
            Get
                ' Nothing when the collection has no parent or the parent is not a reopening.
                Return TryCast(ParentItem, cCaseReopen)
            End Get
        End Property

        Public Function GetByCaseReopenIDCaseChargeID(ByVal pCaseReopenID As Integer, ByVal pCaseChargeID As Integer) As cCaseReopenCaseCharge
            ' The first non-deleted record matching both keys, or Nothing.
            Return Me.FirstOrDefault(Function(c) Not c.IsDeleted AndAlso c.CaseReopenID = pCaseReopenID AndAlso c.CaseChargeID = pCaseChargeID)
        End Function
    End Class

    Partial Public Class cCaseReopenCasePartys
        Public ReadOnly Property ParentCaseReopen As cCaseReopen
            Get
                Return TryCast(ParentItem, cCaseReopen)
            End Get
        End Property
    End Class

    Partial Public Class cCourtTypeFees
        Public Function GetByCourtTypeIDFeeID(ByVal pCourtTypeID As Integer, ByVal pFeeID As Integer) As cCourtTypeFee
            ' The first non-deleted fee matching both the court type and the fee, or Nothing.
            Return Me.FirstOrDefault(Function(f) Not f.IsDeleted AndAlso f.CourtTypeID = pCourtTypeID AndAlso f.FeeID = pFeeID)
        End Function
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCaseParty
        ''' <summary>
        ''' Date.MinValue, the empty date, becomes an empty string; any other date is shown in the
        ''' short date format.
        ''' </summary>
        Private Shared Function DateText(ByVal pDate As Date) As String
            Return If(pDate > Date.MinValue, pDate.ToShortDateString, "")
        End Function

        Public ReadOnly Property DLRevokedText As String
            Get
                Return DateText(DrivingPrivilegesRevokedDate)
            End Get
        End Property

        Public ReadOnly Property DLReStoredText As String
            Get
                Return DateText(DrivingPrivilegesRestoredDate)
            End Get
        End Property

        Public ReadOnly Property VotingRevokedText As String
            Get
                Return DateText(VotingPrivilegesRevokedDate)
            End Get
        End Property

        Public ReadOnly Property VotingRestoredText As String
            Get
                Return DateText(VotingPrivilegesRestoredDate)
            End Get
        End Property

        Public ReadOnly Property ExaminingDoctorAssgnedDateText As String
            Get
                Return DateText(ExaminingDoctorAssignedDate)
            End Get
        End Property

        Public ReadOnly Property ExaminingPsychiatristAssignedDateText As String
            Get
                Return DateText(ExaminingPsychiatristAssignedDate)
            End Get
        End Property

        Public ReadOnly Property ExaminingNeutralPartyAssignedDateText As String
            Get
                Return DateText(ExaminingNuetralPartyAssignedDate)
            End Get
        End Property
    End Class

    Partial Public Class cCaseParties
        Public ReadOnly Property JudgeCount As Integer
            Get
                ' When the case has no court type, or that type sets no judge party type, "JDG" is
                ' counted instead.
                Return CountByPartyType(If(CaseCourtType?.CasePartyTypeJDG, "JDG"))
            End Get
        End Property

        ''' <summary>The case's party of the type that is the party, or was it before a merge (OriginalPartyID).</summary>
        Public Function GetByPartyIDOrOriginalPartyIDAndCasePartyType(ByVal pPartyID As Integer, ByVal pCasePartyType As String) As cCaseParty
            ' The first non-deleted case party of the type, compared trimmed and case-insensitive,
            ' whose current or original party ID matches.
            Return Me.FirstOrDefault(Function(p) Not p.IsDeleted AndAlso (p.PartyID = pPartyID OrElse p.OriginalPartyID = pPartyID) AndAlso String.Equals(If(p.CasePartyType, "").Trim, If(pCasePartyType, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cCaseMarriages
        Public ReadOnly Property ParentCase As cCase
            Get
                ' Nothing when the collection has no parent or the parent is not a case.
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCaseParties
        ''' <summary>A record of one of the case's parties changed (an address, a name).</summary>
        Public Event ChildPartyChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        ''' <summary>A record further down one of the case's parties changed.</summary>
        Public Event ChildOfChildPartyChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)

        ''' <summary>
        ''' The sender is the collection that changed, so its parent tells how far down the change
        ''' happened.
        ''' </summary>
        Private Sub TellChildPartyChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles Me.ChildChanged
            ' A sender that is not a collection gives Nothing here, and the change is then
            ' reported as ChildOfChildPartyChanged.
            Dim lOwner As Object = TryCast(sender, IPTGBaseClassCollection)?.ParentItem
            ' A collection owned directly by a case party or a party counts as a direct child; any
            ' other owner is further down.
            If TypeOf lOwner Is cCaseParty OrElse TypeOf lOwner Is cParty Then
                RaiseEvent ChildPartyChanged(sender, e)
            Else
                RaiseEvent ChildOfChildPartyChanged(sender, e)
            End If
        End Sub
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cPartyName
        ''' <summary>"First Middle Last Suffix" (a business's name alone).</summary>
        Public ReadOnly Property ProperName As String
            Get
                ' Nothing parts become empty and are dropped, so a name with only a last name
                ' gives "Cole".
                Return String.Join(" ", {FirstName, MiddleName, LastOrBusinessName, SuffixName}.Select(Function(n) If(n, "").Trim).Where(Function(n) n.Length > 0))
            End Get
        End Property
    End Class

    Partial Public Class cPartyMarriage
        <DBColumn("nvarchar")>
        Public Property SpouseName As String
            Get
                Return CStrFromObj(GetValue("SpouseName"))
            End Get
            Set(ByVal value As String)
                SetValue("SpouseName", value)
            End Set
        End Property
    End Class

    Partial Public Class cPartyJudges
        ''' <summary>The judge whose newest name is that first, last and middle name.</summary>
        Public Function GetByName(ByVal pFirstName As String, ByVal pLastName As String, ByVal pMiddleName As String) As cPartyJudge
            ' Judges without a name never match. Each part is trimmed and compared
            ' case-insensitive, so a Nothing middle name matches an empty one. The first match in
            ' collection order is returned.
            Return Me.FirstOrDefault(Function(j) j.PrimaryPartyName IsNot Nothing AndAlso
                String.Equals(If(j.PrimaryPartyName.FirstName, "").Trim, If(pFirstName, "").Trim, StringComparison.OrdinalIgnoreCase) AndAlso
                String.Equals(If(j.PrimaryPartyName.LastOrBusinessName, "").Trim, If(pLastName, "").Trim, StringComparison.OrdinalIgnoreCase) AndAlso
                String.Equals(If(j.PrimaryPartyName.MiddleName, "").Trim, If(pMiddleName, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cTransactionDetails
        Public Function ByIndex(ByVal pIndex As Integer) As cTransactionDetail
            ' Reads Items by position with no IsDeleted filter, unlike the lookups in this file.
            Return Items(pIndex)
        End Function
    End Class

    Partial Public Class cCaseCharges
        Private Function CitationCharges() As List(Of cCaseCharge)
            ' Rebuilt on every call, so the neighbours below follow the current charges.
            ' ChargeCount orders the charges, and CaseChargeID breaks ties.
            Return Me.Where(Function(c) Not c.IsDeleted AndAlso Not String.IsNullOrWhiteSpace(c.CitationNumber)).OrderBy(Function(c) c.ChargeCount).ThenBy(Function(c) c.CaseChargeID).ToList
        End Function

        ''' <summary>The charge with a citation before pCharge (the last one for Nothing); Nothing at the first.</summary>
        Public Function GetPreviousCitationCharge(ByVal pCharge As cCaseCharge) As cCaseCharge
            Dim lCharges As List(Of cCaseCharge) = CitationCharges()
            ' With no charge given, the last citation charge comes back, or Nothing when there is
            ' none.
            If pCharge Is Nothing Then Return lCharges.LastOrDefault
            Dim lIndex As Integer = lCharges.IndexOf(pCharge)
            ' IndexOf gives -1 for a charge not in the list (deleted or without a citation), which
            ' returns Nothing, as does the first charge. Example: counts 1, 2, 3; before 2 comes
            ' 1.
            Return If(lIndex > 0, lCharges(lIndex - 1), Nothing)
        End Function

        ''' <summary>The charge with a citation after pCharge (the first one for Nothing); Nothing at the last.</summary>
        Public Function GetNextCitationCharge(ByVal pCharge As cCaseCharge) As cCaseCharge
            Dim lCharges As List(Of cCaseCharge) = CitationCharges()
            If pCharge Is Nothing Then Return lCharges.FirstOrDefault
            Dim lIndex As Integer = lCharges.IndexOf(pCharge)
            ' The -1 of a missing charge and the last position both return Nothing. Example:
            ' counts 1, 2, 3; after 2 comes 3, after 3 Nothing.
            Return If(lIndex >= 0 AndAlso lIndex < lCharges.Count - 1, lCharges(lIndex + 1), Nothing)
        End Function
    End Class

    Partial Public Class cCaseJudgeAssignmentHistorys
        ''' <summary>The judge assignments of the case, loaded.</summary>
        Public Shared Function ForCase(ByVal pCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As cCaseJudgeAssignmentHistorys
            ' A new collection is built on each call, then filled with only the rows whose CaseID
            ' equals the key.
            Dim lHistory As New cCaseJudgeAssignmentHistorys(DB(pDB))
            lHistory.LoadByFieldValue("CaseID", pCaseID)
            Return lHistory
        End Function
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCaseParties
        Public Function ContainsCasePartyType(ByVal pCasePartyType As String) As Boolean
            ' True when CountByPartyType finds at least one party of the type.
            Return CountByPartyType(pCasePartyType) > 0
        End Function

        ''' <summary>Whether any party of the case has a confidential address.</summary>
        Public Shared Function HasConfidentialAddress(ByVal pCaseID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Boolean
            ' Asks the database, not a loaded list. Any address with Confidential = 1 of any party
            ' joined to the case counts; the query filters on nothing else.
            Return CIntFromObj(Scalar(DB(pDB), "SELECT COUNT(*) FROM tblPartyAddress a INNER JOIN tblCaseParty cp ON cp.PartyID = a.PartyID WHERE cp.CaseID = @CaseID AND a.Confidential = 1", "@CaseID", pCaseID)) > 0
        End Function
    End Class

    Partial Public Class cParty
        ''' <summary>"F. Last" of the party's newest name; a business's name alone.</summary>
        Public ReadOnly Property DisplayName_FirstInitialLastName As String
            Get
                Dim lName As cPartyName = PrimaryPartyName
                If lName Is Nothing Then Return ""
                Dim lFirst As String = If(lName.FirstName, "").Trim
                ' With no first name, the last-or-business name alone. Otherwise the first letter
                ' of the trimmed first name: "Ann Cole" gives "A. Cole".
                Return If(lFirst.Length = 0, If(lName.LastOrBusinessName, "").Trim, lFirst.Substring(0, 1) & ". " & If(lName.LastOrBusinessName, "").Trim)
            End Get
        End Property
    End Class

End Namespace
