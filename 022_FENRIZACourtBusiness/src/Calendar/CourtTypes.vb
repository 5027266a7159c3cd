' The court type's settings that the case screens read (fees it adds, how many parties of a kind a
' case may have, the rules of closing and disposing cases), its presentation (which tabs show), its
' court results, judges, event types and process action types, and the lists of court types by
' the user's rights.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtType

        ''' <summary>
        ''' Each fee setting below holds a fee's ID. It is read with CIntFromObj and written with
        ''' SetValue under a column name given as a string, and that string must stay equal to the
        ''' table's column because GetValue and SetValue look the value up by it. The DBColumn
        ''' attribute gives the column's SQL type.
        ''' </summary>
        <DBColumn("int")>
        Public Property PartialPaymentFeeID As Integer
            Get
                Return CIntFromObj(GetValue("PartialPaymentFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartialPaymentFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' MaxForCasePartyType returns this for whatever code CasePartyTypeDEF resolves to. So it
        ''' limits the court type's defendant party type even when that type goes by a code other
        ''' than "DEF".
        ''' </summary>
        <DBColumn("int")>
        Public Property MaxDefendantCount As Integer
            Get
                Return CIntFromObj(GetValue("MaxDefendantCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MaxDefendantCount", value)
            End Set
        End Property

        ''' <summary>
        ''' The plaintiff counterpart of MaxDefendantCount, returned by MaxForCasePartyType for the
        ''' code CasePartyTypePLTF resolves to.
        ''' </summary>
        <DBColumn("int")>
        Public Property MaxPlaintiffCount As Integer
            Get
                Return CIntFromObj(GetValue("MaxPlaintiffCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MaxPlaintiffCount", value)
            End Set
        End Property

        ''' <summary>
        ''' Kept as a bare ID; nothing in this class looks the party up from it.
        ''' </summary>
        <DBColumn("int")>
        Public Property DefaultPlaintiffPartyID As Integer
            Get
                Return CIntFromObj(GetValue("DefaultPlaintiffPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultPlaintiffPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property AffidavitFeeID As Integer
            Get
                Return CIntFromObj(GetValue("AffidavitFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AffidavitFeeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ExtensionFeeID As Integer
            Get
                Return CIntFromObj(GetValue("ExtensionFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ExtensionFeeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property IssueBondsFeeID As Integer
            Get
                Return CIntFromObj(GetValue("IssueBondsFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("IssueBondsFeeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CollectionFeeID As Integer
            Get
                Return CIntFromObj(GetValue("CollectionFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CollectionFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Like the fee IDs, a stored number only; no member here resolves it to an agency.
        ''' </summary>
        <DBColumn("int")>
        Public Property DefaultAgencyID As Integer
            Get
                Return CIntFromObj(GetValue("DefaultAgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultAgencyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property NumberSummonsFeeID As Integer
            Get
                Return CIntFromObj(GetValue("NumberSummonsFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("NumberSummonsFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' NumberPagesLisPendensFee turns this ID into the fee object through the global fee list.
        ''' It is the only fee ID in this class that is resolved this way; the others are handed
        ''' back as stored numbers.
        ''' </summary>
        <DBColumn("int")>
        Public Property NumberPagesLisPendensFeeID As Integer
            Get
                Return CIntFromObj(GetValue("NumberPagesLisPendensFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("NumberPagesLisPendensFeeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property NumberDefendantsFeeID As Integer
            Get
                Return CIntFromObj(GetValue("NumberDefendantsFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("NumberDefendantsFeeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property GarnishmentCheckAccountID As Integer
            Get
                Return CIntFromObj(GetValue("GarnishmentCheckAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("GarnishmentCheckAccountID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property D6LateFeeID As Integer
            Get
                Return CIntFromObj(GetValue("D6LateFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("D6LateFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' cCourtTypes.IsRestitutionFee compares fees against this ID. A court type left at 0 never
        ''' marks any fee, because that check rejects IDs of 0 or below before comparing.
        ''' </summary>
        <DBColumn("int")>
        Public Property RestitutionFeeID As Integer
            Get
                Return CIntFromObj(GetValue("RestitutionFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RestitutionFeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' The bit settings from here on follow the same pattern with CBoolFromObj and a Boolean
        ''' SetValue, keyed by the column name string.
        ''' </summary>
        <DBColumn("bit")>
        Public Property FilterStatutes As Boolean
            Get
                Return CBoolFromObj(GetValue("FilterStatutes"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("FilterStatutes", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowCodefendants As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowCodefendants"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowCodefendants", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property UseAgencyAsPlaintiff As Boolean
            Get
                Return CBoolFromObj(GetValue("UseAgencyAsPlaintiff"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseAgencyAsPlaintiff", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowSchoolElection As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowSchoolElection"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowSchoolElection", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowCloseCaseWithUndisposedCharges As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowCloseCaseWithUndisposedCharges"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowCloseCaseWithUndisposedCharges", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AutoAssignCollectionAgency As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoAssignCollectionAgency"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoAssignCollectionAgency", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property CloseCaseIfChargesDisposed As Boolean
            Get
                Return CBoolFromObj(GetValue("CloseCaseIfChargesDisposed"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CloseCaseIfChargesDisposed", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property NewMenuItem As Boolean
            Get
                Return CBoolFromObj(GetValue("NewMenuItem"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewMenuItem", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property UseOpenCaseJudge As Boolean
            Get
                Return CBoolFromObj(GetValue("UseOpenCaseJudge"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseOpenCaseJudge", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowDisposeCaseBeforeParties As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowDisposeCaseBeforeParties"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowDisposeCaseBeforeParties", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowDispsOnCaseReOpenClose As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowDispsOnCaseReOpenClose"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowDispsOnCaseReOpenClose", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property CashierWarningFutureEvent As Boolean
            Get
                Return CBoolFromObj(GetValue("CashierWarningFutureEvent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CashierWarningFutureEvent", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AddSchoolEvent As Boolean
            Get
                Return CBoolFromObj(GetValue("AddSchoolEvent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AddSchoolEvent", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowCancelNewCase As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowCancelNewCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowCancelNewCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowPaymentsPriorToDisposition As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPaymentsPriorToDisposition"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPaymentsPriorToDisposition", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AllowSRSCategoryOnCaseReopen As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowSRSCategoryOnCaseReopen"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowSRSCategoryOnCaseReopen", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AutoCashierCase As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoCashierCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoCashierCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property AutomaticallyAddAffadavitFeeWhenSchoolElected As Boolean
            Get
                Return CBoolFromObj(GetValue("AutomaticallyAddAffadavitFeeWhenSchoolElected"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutomaticallyAddAffadavitFeeWhenSchoolElected", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property UpdateOnArrestDateCaseOpenDate As Boolean
            Get
                Return CBoolFromObj(GetValue("UpdateOnArrestDateCaseOpenDate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UpdateOnArrestDateCaseOpenDate", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property UseArrestNameAsDisplayName As Boolean
            Get
                Return CBoolFromObj(GetValue("UseArrestNameAsDisplayName"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UseArrestNameAsDisplayName", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ValidateOBTS As Boolean
            Get
                Return CBoolFromObj(GetValue("ValidateOBTS"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ValidateOBTS", value)
            End Set
        End Property

        ''' <summary>
        ''' The string passed to GetValue and SetValue is the exact column name, lower-case first
        ''' letter included.
        ''' </summary>
        <DBColumn("bit")>
        Public Property eRecordAllowSingleParty As Boolean
            Get
                Return CBoolFromObj(GetValue("eRecordAllowSingleParty"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("eRecordAllowSingleParty", value)
            End Set
        End Property

        ''' <summary>
        ''' Text settings are stored as nvarchar and read back through CStrFromObj.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property Category As String
            Get
                Return CStrFromObj(GetValue("Category"))
            End Get
            Set(ByVal value As String)
                SetValue("Category", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property FirstDefendantIdentifier As String
            Get
                Return CStrFromObj(GetValue("FirstDefendantIdentifier"))
            End Get
            Set(ByVal value As String)
                SetValue("FirstDefendantIdentifier", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property CaseStyleFormat As String
            Get
                Return CStrFromObj(GetValue("CaseStyleFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseStyleFormat", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property DocketCodeGroup As String
            Get
                Return CStrFromObj(GetValue("DocketCodeGroup"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketCodeGroup", value)
            End Set
        End Property

        ''' <summary>
        ''' TryCast yields Nothing, rather than throwing, when GlobalClass is Nothing or is not a
        ''' cGlobal. Every member here that reads Globals checks for Nothing first and falls back to
        ''' Nothing or an empty list, so a court type still answers without the application's global
        ''' lists. The cast is repeated on every read, and each If below reads it twice.
        ''' </summary>
        Private ReadOnly Property Globals As cGlobal
            Get
                Return TryCast(GlobalClass, cGlobal)
            End Get
        End Property

        ''' <summary>The court type's presentation (which tabs and fields its cases show).</summary>
        Public ReadOnly Property CourtTypePresentation As cCourtTypePresentation
            Get
                ' Looks the presentation up by CourtTypePresentationID in the global list, so no
                ' query runs. When the global lists are missing the result is Nothing, and callers
                ' must allow for that.
                Return If(Globals Is Nothing, Nothing, Globals.CourtTypePresentations.GetByID(CourtTypePresentationID))
            End Get
        End Property

        ''' <summary>The presentation a case of the court type shows.</summary>
        Public Function Presentation(ByVal pCase As cCase) As cCourtTypePresentation
            ' The case does not enter the choice. Every case gets the court type's single
            ' presentation, so this returns what CourtTypePresentation returns, and passing
            ' Nothing changes nothing.
            Return CourtTypePresentation
        End Function

        ''' <summary>The presentation for a case type: the court type's one.</summary>
        Public Function Presentation(ByVal pCaseTypeID As Integer) As cCourtTypePresentation
            ' Likewise the case type ID is not consulted; any ID, 0 included, yields the court
            ' type's presentation.
            Return CourtTypePresentation
        End Function

        ''' <summary>The court type's presentation as a list (of one, or none).</summary>
        Public ReadOnly Property CourtTypePresentations As cCourtTypePresentations
            Get
                ' Unlike CourtTypePresentation, this queries the database on every read and builds
                ' a fresh list, so changes made to one returned list are not seen by the next
                ' read. The ID goes in as the @ID parameter, and the list is empty when no row has
                ' that ID.
                Dim lList As New cCourtTypePresentations(_DB)
                lList.LoadBySQL("SELECT * FROM tblCourtTypePresentation WHERE CourtTypePresentationID = @ID", _DB.Param("@ID", CourtTypePresentationID))
                Return lList
            End Get
        End Property

        ''' <summary>The court type's case party type of that special use (a defendant, plaintiff or judge); the default code when it has none.</summary>
        Private Function CasePartyTypeOf(ByVal pSpecialUse As String, ByVal pDefault As String) As String
            ' Takes the first party type, in CasePartyTypes order, that either carries the special
            ' use code or is already named the default code, both compared without regard to case.
            ' So a type named "DEF" listed before one whose special use is "Defendant" wins.
            ' Example: if the only type is "D" with special use "defendant", the result is "D".
            Dim lType As cCasePartyType = CasePartyTypes.FirstOrDefault(Function(t) String.Equals(CStrFromObj(t.SpecialUseCode), pSpecialUse, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(t.CasePartyType, pDefault, StringComparison.OrdinalIgnoreCase))
            ' With no match the default code itself comes back, so the result is never Nothing
            ' while pDefault is not.
            Return If(lType Is Nothing, pDefault, lType.CasePartyType)
        End Function

        ''' <summary>
        ''' Each read rescans CasePartyTypes through CasePartyTypeOf; nothing is cached.
        ''' </summary>
        Public ReadOnly Property CasePartyTypeDEF As String
            Get
                Return CasePartyTypeOf("Defendant", "DEF")
            End Get
        End Property

        ''' <summary>
        ''' Resolved the same way with the "Plaintiff" special use and "PLTF" as the fallback.
        ''' </summary>
        Public ReadOnly Property CasePartyTypePLTF As String
            Get
                Return CasePartyTypeOf("Plaintiff", "PLTF")
            End Get
        End Property

        ''' <summary>
        ''' Resolved the same way with the "Judge" special use and "JDG" as the fallback.
        ''' </summary>
        Public ReadOnly Property CasePartyTypeJDG As String
            Get
                Return CasePartyTypeOf("Judge", "JDG")
            End Get
        End Property

        ''' <summary>How many parties of the type a case may have: the defendant and plaintiff limits; 0 for no limit.</summary>
        Public Function MaxForCasePartyType(ByVal pCasePartyType As String) As Integer
            ' Both sides are compared without regard to case, so "def" matches "DEF". The
            ' defendant test runs first, so if the defendant and plaintiff codes resolved to the
            ' same string, the defendant limit would be returned.
            If String.Equals(pCasePartyType, CasePartyTypeDEF, StringComparison.OrdinalIgnoreCase) Then Return MaxDefendantCount
            If String.Equals(pCasePartyType, CasePartyTypePLTF, StringComparison.OrdinalIgnoreCase) Then Return MaxPlaintiffCount
            ' Every other party type, judges included, gets 0, which the summary reads as no
            ' limit.
            Return 0
        End Function

        ''' <summary>The fee a lis pendens is charged by the number of its pages.</summary>
        Public ReadOnly Property NumberPagesLisPendensFee As cFee
            Get
                ' The fee comes from the global fee list by NumberPagesLisPendensFeeID; without
                ' the globals this is Nothing.
                Return If(Globals Is Nothing, Nothing, Globals.Fees.GetByID(NumberPagesLisPendensFeeID))
            End Get
        End Property

        ''' <summary>
        ''' Filled on the first read of CourtTypeCourtResults and kept for the life of this object.
        ''' </summary>
        Private _CourtTypeCourtResults As cCourtTypeCourtResults

        ''' <summary>The court results a hearing of the court type can have.</summary>
        Public ReadOnly Property CourtTypeCourtResults As cCourtTypeCourtResults
            Get
                ' Loads only once. Rows added to tblCourtTypeCourtResult afterwards, or a later
                ' change of CourtTypeID on this object, are not reflected; a new cCourtType is
                ' needed to see them.
                If _CourtTypeCourtResults Is Nothing Then
                    _CourtTypeCourtResults = New cCourtTypeCourtResults(_DB)
                    ' Sorted by CourtResultDescription so lists built from it come alphabetical;
                    ' CourtTypeID goes in as a parameter.
                    _CourtTypeCourtResults.LoadBySQL("SELECT * FROM tblCourtTypeCourtResult WHERE CourtTypeID = @ID ORDER BY CourtResultDescription", _DB.Param("@ID", CourtTypeID))
                End If
                Return _CourtTypeCourtResults
            End Get
        End Property

        ''' <summary>The court type's fees (their fee, special use and automatic assessment).</summary>
        Public ReadOnly Property CourtTypeFees As List(Of cCourtTypeFee)
            Get
                ' Filters the global court type fee list on its CourtTypeID column, read by name
                ' through FieldByName. A new list is built on each read, so adding to or removing
                ' from it changes neither the globals nor later reads. It is empty without the
                ' globals.
                Return If(Globals Is Nothing, New List(Of cCourtTypeFee), Globals.CourtTypeFees.Where(Function(f) CIntFromObj(f.FieldByName("CourtTypeID")) = CourtTypeID).ToList)
            End Get
        End Property

        ''' <summary>The judges who sit for the court type.</summary>
        Public ReadOnly Property Judges As cPartyJudges
            Get
                ' Here the collection gets its _DB through the initializer rather than a
                ' constructor argument.
                Dim lJudges As New cPartyJudges With {._DB = _DB}
                ' Each read queries anew, joining tblCourtTypeJudge's JudgeID to the party's
                ' PartyID so only parties listed as this court type's judges come back.
                lJudges.LoadBySQL("SELECT p.* FROM tblParty p INNER JOIN tblCourtTypeJudge j ON j.JudgeID = p.PartyID WHERE j.CourtTypeID = @ID", _DB.Param("@ID", CourtTypeID))
                Return lJudges
            End Get
        End Property

        ''' <summary>The IDs of the event types the court type schedules (tblCourtTypeEventType).</summary>
        Public ReadOnly Property EventTypes As List(Of Integer)
            Get
                ' Runs the query through Table and converts the first column of each row to an
                ' Integer. Each read is a fresh query, in the order the database returns the rows.
                Return Table(_DB, "SELECT EventTypeID FROM tblCourtTypeEventType WHERE CourtTypeID = @ID", "@ID", CourtTypeID).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
            End Get
        End Property

        ''' <summary>The process action types the court type issues.</summary>
        Public ReadOnly Property ProcessActionTypes As cProcessActionTypes
            Get
                Dim lTypes As New cProcessActionTypes(_DB)
                ' Each read queries anew, keeping only process action types linked to this court
                ' type through tblCourtTypeProcessActionType.
                lTypes.LoadBySQL("SELECT t.* FROM tblProcessActionType t INNER JOIN tblCourtTypeProcessActionType c ON c.ProcessActionTypeID = t.ProcessActionTypeID WHERE c.CourtTypeID = @ID", _DB.Param("@ID", CourtTypeID))
                Return lTypes
            End Get
        End Property

        ''' <summary>The court type's case types that the user may add cases of (the right "CaseType" and its ID, where the right exists).</summary>
        Public ReadOnly Property CaseTypesByPermissions As cCaseTypes
            Get
                ' With no current user, the filter below lets every case type of the court type
                ' through.
                Dim lUser As FENRIZALib.FENRIZAUser = _DB.CurrentUser
                Dim lTypes As New cCaseTypes(_DB)
                ' A case type passes when there is no user, when no right named "CaseType" plus
                ' its ID exists, or when the user may add under that right. Example: with case
                ' types 3 and 7, a right "CaseType7" without add and no right "CaseType3", the
                ' list is {3}.
                Dim lIDs As List(Of Integer) = CaseTypes.Where(Function(t) lUser Is Nothing OrElse Not lUser.Rights.Exists("CaseType" & t.CaseTypeID) OrElse lUser.Rights.CanAdd("CaseType" & t.CaseTypeID)).Select(Function(t) t.CaseTypeID).ToList
                ' Without this the query below would end in "IN ()", which SQL rejects, so an
                ' empty collection is returned without querying.
                If lIDs.Count = 0 Then Return lTypes
                ' The list holds only Integers, so the joined text is digits and commas, e.g. "IN
                ' (3,7)". The case types are reloaded from tblCaseType rather than taken from
                ' CaseTypes.
                lTypes.LoadBySQL("SELECT * FROM tblCaseType WHERE CaseTypeID IN (" & String.Join(",", lIDs) & ")")
                Return lTypes
            End Get
        End Property

        ''' <summary>Whether the user may add cases of the court type.</summary>
        Public ReadOnly Property CanAdd As Boolean
            Get
                ' False when there is no current user; otherwise the add right named by
                ' GetRightName decides.
                Return _DB.CurrentUser IsNot Nothing AndAlso _DB.CurrentUser.Rights.CanAdd(GetRightName)
            End Get
        End Property

    End Class

    Partial Public Class cCourtTypes

        ''' <summary>
        ''' Returns pDefault, "" unless given, for an ID not in this list.
        ''' </summary>
        Public Function GetCodeByID(ByVal pCourtTypeID As Integer, Optional ByVal pDefault As String = "") As String
            Dim lType As cCourtType = GetByID(pCourtTypeID)
            Return If(lType Is Nothing, pDefault, lType.CourtTypeCode)
        End Function

        ''' <summary>
        ''' An ID not in this list yields "".
        ''' </summary>
        Public Function GetDescriptionByID(ByVal pCourtTypeID As Integer) As String
            Dim lType As cCourtType = GetByID(pCourtTypeID)
            Return If(lType Is Nothing, "", lType.CourtTypeDescription)
        End Function

        Public Function CanAddAtLeastOneCourtType() As Boolean
            ' Only active court types count; an empty list gives False.
            Return Me.Any(Function(c) c.Active AndAlso c.CanAdd)
        End Function

        ''' <summary>"id,id,..." of the court types the user may open; "0" for none.</summary>
        Public Function GetCommaDelimitedListOfAccesibleCourtTypeIDs() As String
            ' Example: with court types 2, 5 and 9 and access to 2 and 9, the result is "2,9".
            ' Inactive court types are included here, unlike in GetDataTableByReadPermissions.
            ' With no current user nothing passes.
            Dim lUser As FENRIZALib.FENRIZAUser = _DB.CurrentUser
            Dim lIDs As List(Of String) = Me.Where(Function(c) lUser IsNot Nothing AndAlso lUser.Rights.CanAccess(c.GetRightName)).Select(Function(c) c.CourtTypeID.ToString).ToList
            ' Returning "0" for none means the result is never an empty string.
            Return If(lIDs.Count = 0, "0", String.Join(",", lIDs))
        End Function

        ''' <summary>"id,id,..." of the court types the user may change; "0" for none.</summary>
        Public Function GetCommaDelimitedListOfEditableCourtTypes() As String
            Dim lUser As FENRIZALib.FENRIZAUser = _DB.CurrentUser
            ' Built the same way as the accessible list but tested with the update right; inactive
            ' court types count, and no current user gives "0".
            Dim lIDs As List(Of String) = Me.Where(Function(c) lUser IsNot Nothing AndAlso lUser.Rights.CanUpdate(c.GetRightName)).Select(Function(c) c.CourtTypeID.ToString).ToList
            Return If(lIDs.Count = 0, "0", String.Join(",", lIDs))
        End Function

        ''' <summary>The court types the user may open, as a table (CourtTypeID, CourtTypeCode, CourtTypeDescription, CourtType), sorted by pSortField and filtered by pRowFilter.</summary>
        Public Function GetDataTableByReadPermissions(Optional ByVal pSortField As String = "", Optional ByVal pRowFilter As String = "") As DataTable
            ' These four columns are the only names that pSortField and pRowFilter can refer to.
            Dim lTable As New DataTable
            lTable.Columns.Add("CourtTypeID", GetType(Integer))
            lTable.Columns.Add("CourtTypeCode", GetType(String))
            lTable.Columns.Add("CourtTypeDescription", GetType(String))
            lTable.Columns.Add("CourtType", GetType(String))
            Dim lUser As FENRIZALib.FENRIZAUser = _DB.CurrentUser
            ' Only active court types the current user may access are added; with no current user
            ' the table stays empty.
            For Each lType As cCourtType In Me.Where(Function(c) c.Active AndAlso lUser IsNot Nothing AndAlso lUser.Rights.CanAccess(c.GetRightName))
                lTable.Rows.Add(lType.CourtTypeID, lType.CourtTypeCode, lType.CourtTypeDescription, lType.CourtType)
            Next
            ' The view applies the filter and sort, and ToTable copies its rows, in view order,
            ' into a new table. Empty strings for both leave every row in the order it was added.
            ' Example: pSortField "CourtTypeDescription DESC" returns the rows in reverse
            ' alphabetical order of description.
            Return New DataView(lTable, pRowFilter, pSortField, DataViewRowState.CurrentRows).ToTable
        End Function

        ''' <summary>Whether the fee is one of the court types' restitution fees.</summary>
        Public Function IsRestitutionFee(ByVal pFeeID As Integer) As Boolean
            ' The pFeeID > 0 test means 0 or a negative ID is never a restitution fee, even though
            ' court types with no restitution fee hold 0. Example: with court types holding 12 and
            ' 0, IsRestitutionFee(12) is True and IsRestitutionFee(0) is False.
            Return pFeeID > 0 AndAlso Me.Any(Function(c) c.RestitutionFeeID = pFeeID)
        End Function

    End Class

    Partial Public Class cBaseCourtTypePresentation

        ''' <summary>
        ''' Each presentation flag is a bit column read through CBoolFromObj and written through
        ''' SetValue, keyed by a column name string that must match the table exactly.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Bonds As Boolean
            Get
                Return CBoolFromObj(GetValue("Bonds"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Bonds", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property CaseAdditionalFields As Boolean
            Get
                Return CBoolFromObj(GetValue("CaseAdditionalFields"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CaseAdditionalFields", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property CaseExports As Boolean
            Get
                Return CBoolFromObj(GetValue("CaseExports"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CaseExports", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property CivilDisposition As Boolean
            Get
                Return CBoolFromObj(GetValue("CivilDisposition"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CivilDisposition", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ComplexCase As Boolean
            Get
                Return CBoolFromObj(GetValue("ComplexCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ComplexCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Divorce As Boolean
            Get
                Return CBoolFromObj(GetValue("Divorce"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Divorce", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Dockets As Boolean
            Get
                Return CBoolFromObj(GetValue("Dockets"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Dockets", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Emails As Boolean
            Get
                Return CBoolFromObj(GetValue("Emails"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Emails", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Evidence As Boolean
            Get
                Return CBoolFromObj(GetValue("Evidence"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Evidence", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Foreclosure As Boolean
            Get
                Return CBoolFromObj(GetValue("Foreclosure"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Foreclosure", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ForeclosureCure As Boolean
            Get
                Return CBoolFromObj(GetValue("ForeclosureCure"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ForeclosureCure", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ForeclosureRedemption As Boolean
            Get
                Return CBoolFromObj(GetValue("ForeclosureRedemption"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ForeclosureRedemption", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Garnishment As Boolean
            Get
                Return CBoolFromObj(GetValue("Garnishment"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Garnishment", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property General As Boolean
            Get
                Return CBoolFromObj(GetValue("General"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property IsProbationCase As Boolean
            Get
                Return CBoolFromObj(GetValue("IsProbationCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsProbationCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Motions As Boolean
            Get
                Return CBoolFromObj(GetValue("Motions"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Motions", value)
            End Set
        End Property

        ''' <summary>
        ''' The NewCase_ prefix is part of the column name itself and must appear in the string just
        ''' as it does in the table.
        ''' </summary>
        <DBColumn("bit")>
        Public Property NewCase_ShowForeclosure As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_ShowForeclosure"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_ShowForeclosure", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property NewCase_ShowOBTS As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_ShowOBTS"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_ShowOBTS", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property NewCase_ShowProcessActions As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_ShowProcessActions"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_ShowProcessActions", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Notifications As Boolean
            Get
                Return CBoolFromObj(GetValue("Notifications"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Notifications", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property PartiesHistory As Boolean
            Get
                Return CBoolFromObj(GetValue("PartiesHistory"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PartiesHistory", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Petitions As Boolean
            Get
                Return CBoolFromObj(GetValue("Petitions"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Petitions", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Programs As Boolean
            Get
                Return CBoolFromObj(GetValue("Programs"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Programs", value)
            End Set
        End Property

        ''' <summary>
        ''' Registry and General_Registry are separate columns, each read and set on its own; one
        ''' does not imply the other.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Registry As Boolean
            Get
                Return CBoolFromObj(GetValue("Registry"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Registry", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property SupremeCourtReport As Boolean
            Get
                Return CBoolFromObj(GetValue("SupremeCourtReport"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SupremeCourtReport", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Tasks As Boolean
            Get
                Return CBoolFromObj(GetValue("Tasks"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Tasks", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property UniformCaseReporting As Boolean
            Get
                Return CBoolFromObj(GetValue("UniformCaseReporting"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("UniformCaseReporting", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ForeclosureParcel As Boolean
            Get
                Return CBoolFromObj(GetValue("ForeclosureParcel"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ForeclosureParcel", value)
            End Set
        End Property

        ''' <summary>
        ''' General_Garnishment is its own column, independent of the Garnishment flag above.
        ''' </summary>
        <DBColumn("bit")>
        Public Property General_Garnishment As Boolean
            Get
                Return CBoolFromObj(GetValue("General_Garnishment"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_Garnishment", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property NewCase_LowerTribunal As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_LowerTribunal"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_LowerTribunal", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property NewCase_ShowAttorneys As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_ShowAttorneys"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_ShowAttorneys", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property NewCase_ShowCaseFees As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_ShowCaseFees"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_ShowCaseFees", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property NewCase_ShowEvents As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_ShowEvents"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_ShowEvents", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ProsecutorRecommendation As Boolean
            Get
                Return CBoolFromObj(GetValue("ProsecutorRecommendation"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ProsecutorRecommendation", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property General_Registry As Boolean
            Get
                Return CBoolFromObj(GetValue("General_Registry"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_Registry", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property LowerTribunal As Boolean
            Get
                Return CBoolFromObj(GetValue("LowerTribunal"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("LowerTribunal", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Marriage As Boolean
            Get
                Return CBoolFromObj(GetValue("Marriage"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Marriage", value)
            End Set
        End Property

        ''' <summary>
        ''' The Menu_ prefix belongs to the column name, like the NewCase_ and General_ prefixes.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Menu_ReSendToTCATS As Boolean
            Get
                Return CBoolFromObj(GetValue("Menu_ReSendToTCATS"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Menu_ReSendToTCATS", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property General_ActiveProcess As Boolean
            Get
                Return CBoolFromObj(GetValue("General_ActiveProcess"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_ActiveProcess", value)
            End Set
        End Property

        ''' <summary>
        ''' General_Charges and the Charges flag further down are separate columns; setting one
        ''' leaves the other as it was.
        ''' </summary>
        <DBColumn("bit")>
        Public Property General_Charges As Boolean
            Get
                Return CBoolFromObj(GetValue("General_Charges"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_Charges", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property General_Compliances As Boolean
            Get
                Return CBoolFromObj(GetValue("General_Compliances"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_Compliances", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property General_Dockets As Boolean
            Get
                Return CBoolFromObj(GetValue("General_Dockets"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_Dockets", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property General_Events As Boolean
            Get
                Return CBoolFromObj(GetValue("General_Events"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_Events", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property General_Parties As Boolean
            Get
                Return CBoolFromObj(GetValue("General_Parties"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("General_Parties", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property NewCase_ShowCaseCharges As Boolean
            Get
                Return CBoolFromObj(GetValue("NewCase_ShowCaseCharges"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("NewCase_ShowCaseCharges", value)
            End Set
        End Property

        ''' <summary>
        ''' The plain Charges column, independent of General_Charges and NewCase_ShowCaseCharges.
        ''' </summary>
        <DBColumn("bit")>
        Public Property Charges As Boolean
            Get
                Return CBoolFromObj(GetValue("Charges"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Charges", value)
            End Set
        End Property

        ''' <summary>
        ''' The only text setting of the presentation, stored as nvarchar and read back through
        ''' CStrFromObj.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Property GeneralPresentationKey As String
            Get
                Return CStrFromObj(GetValue("GeneralPresentationKey"))
            End Get
            Set(ByVal value As String)
                SetValue("GeneralPresentationKey", value)
            End Set
        End Property

    End Class

End Namespace
