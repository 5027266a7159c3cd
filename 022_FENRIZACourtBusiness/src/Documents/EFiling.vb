' E-filings under review in the main program (010): whether one is pending, accepting and
' rejecting it, the notice of the decision, its dates and types as shown, its filing party and
' re-recordings; a filed party's addresses, aliases and the search for parties it may be.
Namespace FENRIZA.Court.Business

    Partial Public Class cEfile

        ''' <summary>Whether the e-filing is waiting for review: it exists and was neither accepted nor rejected.</summary>
        Public Shared Function Pending(ByVal pEfileID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Boolean
            ' Zero rows means the ID is unknown or the filing already carries an accepted or
            ' rejected date, and both cases report not pending.
            Return CIntFromObj(Scalar(DB(pDB), "SELECT COUNT(*) FROM tblEfile WHERE EfileID = @EfileID AND AcceptedDate IS NULL AND RejectedDate IS NULL", "@EfileID", pEfileID)) > 0
        End Function

        ''' <summary>
        ''' Accepts the filing into its case: each entry is docketed there with the docket code and
        ''' text chosen in the review, and its pages are filed under that docket.
        ''' </summary>
        Public Sub AcceptFiling()
            ' The acceptance date is saved before any docketing. Each docket below reuses it as
            ' DocketDate, so the filing and its dockets share one timestamp.
            AcceptedDate = _DB.GetCurrentDateTime
            Save()
            ' With no case the filing still stays accepted, but nothing is docketed and no pages
            ' move.
            If CaseID <= 0 Then Exit Sub
            For Each lEntry As cEfileDocument In EfileDocuments
                ' Each docket names the e-filed entry as its source table and ID, so it can be
                ' traced back to the entry it came from.
                Dim lDocket As New cCaseDocket(_DB, TryCast(GlobalClass, cGlobal)) With {.CaseID = CaseID, .DocketCodeID = CIntFromObj(lEntry.DocketCodeID), .DocketText = lEntry.DocketText, .DocketDate = AcceptedDate, .SourceTableName = lEntry.GetTableName, .SourceTableID = lEntry.ID}
                ' The pages below take lDocket.ID as their source, so the docket is saved first.
                lDocket.Save()
                For Each lPage As cDocument In lEntry.Documents
                    ' Pages are moved rather than copied: their source changes from the e-filed
                    ' entry to the new docket.
                    lPage.SourceTableName = lDocket.GetTableName : lPage.SourceTableID = lDocket.ID
                    lPage.Save()
                Next
            Next
        End Sub

        ''' <summary>
        ''' Pending is not checked here, and no notice is logged (see SendEmail). A second call
        ''' overwrites the date and the reason.
        ''' </summary>
        Public Sub RejectFiling(ByVal pReason As String)
            RejectedDate = _DB.GetCurrentDateTime
            RejectionReason = pReason
            Save()
        End Sub

        ''' <summary>
        ''' Puts the notice of the decision (accepted or rejected, with the reason) into the case's
        ''' mail log, addressed to the filed parties that gave an e-mail address.
        ''' </summary>
        Public Sub SendEmail(ByVal pAccepted As Boolean)
            Dim lTo As String = String.Join(";", EfilePartys.Select(Function(p) If(p.EmailAddress, "").Trim).Where(Function(a) a.Length > 0).Distinct)
            ' Nothing is logged when no filed party gave an address or the filing has no case.
            If lTo.Length = 0 OrElse CaseID <= 0 Then Exit Sub
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            ' The Replace closes the gap left by an empty case number, so "E-filing  accepted"
            ' becomes "E-filing accepted".
            Dim lSubject As String = String.Format("E-filing {0} {1}", If(CaseNumber, "").Trim, If(pAccepted, "accepted", "rejected")).Replace("  ", " ")
            ' The body reads the date strings, which are empty when the matching date was never
            ' set.
            Dim lBody As String = If(pAccepted, "Your e-filing was accepted on " & AcceptedDateString & ".", "Your e-filing was rejected on " & RejectedDateString & "." & vbCrLf & "Reason: " & RejectionReason)
            ' The notice is stored as a row in the case's mail log, not sent from here. The sender
            ' is empty when GlobalClass is not a cGlobal.
            Scalar(_DB, "INSERT INTO tblCaseEmail (CaseID, FromAddress, ToAddresses, Subject, Body, CreateDate) VALUES (@CaseID, @From, @To, @Subject, @Body, @Now)",
                   "@CaseID", CaseID, "@From", If(lGlobals Is Nothing, "", lGlobals.Settings.SmtpFromAddress), "@To", lTo, "@Subject", lSubject, "@Body", lBody, "@Now", _DB.GetCurrentDateTime)
        End Sub

        ''' <summary>
        ''' Date.MinValue stands for an unset date and shows as an empty string. Any other date uses
        ''' the general short date and time pattern of the current culture.
        ''' </summary>
        Private Shared Function DateString(ByVal pDate As Date) As String
            Return If(pDate > Date.MinValue, pDate.ToString("g"), "")
        End Function

        Public ReadOnly Property SubmissionDateString As String
            Get
                Return DateString(FACCSubmissionDate)
            End Get
        End Property

        Public ReadOnly Property AcceptedDateString As String
            Get
                Return DateString(AcceptedDate)
            End Get
        End Property

        Public ReadOnly Property RejectedDateString As String
            Get
                Return DateString(RejectedDate)
            End Get
        End Property

        Public ReadOnly Property CourtTypeDescription As String
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' The description is empty when GlobalClass is not a cGlobal.
                Return If(lGlobals Is Nothing, "", lGlobals.CourtTypes.GetDescriptionByID(CourtTypeId))
            End Get
        End Property

        Public ReadOnly Property CaseTypeDescription As String
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                ' A CaseTypeId of zero or less, a missing cGlobal, or an ID that GetByID does not
                ' resolve all give an empty description.
                Dim lType As cCaseType = If(lGlobals Is Nothing OrElse CaseTypeId <= 0, Nothing, lGlobals.CaseTypes.GetByID(CaseTypeId))
                Return If(lType Is Nothing, "", lType.CaseTypeWithDescription)
            End Get
        End Property

        ''' <summary>
        ''' This caches the loaded filing party. FilingParty reloads it whenever FilingPartyId no
        ''' longer matches it.
        ''' </summary>
        Private _FilingParty As cParty

        ''' <summary>The party that submitted the filing (FilingPartyId); Nothing when none is known.</summary>
        Public ReadOnly Property FilingParty As cParty
            Get
                Dim lID As Integer = CIntFromObj(GetValue("FilingPartyId"))
                If lID <= 0 Then Return Nothing
                ' The cache is reused only while it holds the party now named by FilingPartyId. A
                ' changed ID causes a fresh load.
                If _FilingParty Is Nothing OrElse _FilingParty.PartyID <> lID Then
                    _FilingParty = New cParty(_DB)
                    ' A load that returns 0 clears the cache, so the next read tries again instead
                    ' of returning an empty party.
                    If _FilingParty.Load(lID) = 0 Then _FilingParty = Nothing
                End If
                Return _FilingParty
            End Get
        End Property

        Private _EFileReRecordings As cEFileReRecordings

        <ForeignKeyTable("tblEFileReRecording")>
        Public ReadOnly Property EFileReRecordings As cEFileReRecordings
            Get
                Return ChildList(_EFileReRecordings, Me)
            End Get
        End Property

    End Class

    ''' <summary>A re-recording of the deed that a foreclosure filing names.</summary>
    <FENRIZATableInfo("tblEFileReRecording")>
    Public Class cEFileReRecording
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            MyBase.New(pDataBase)
        End Sub

        <DBColumn("int")>
        Public Property EfileID As Integer
            Get
                Return CIntFromObj(GetValue("EfileID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EfileID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ReRecordingNumber As String
            Get
                Return CStrFromObj(GetValue("ReRecordingNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ReRecordingNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ReRecordingDate As Date
            Get
                Return CDateFromObj(GetValue("ReRecordingDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is stored as Nothing, which keeps the column empty for an unset
                ' date, matching DateString's treatment of MinValue.
                SetValue("ReRecordingDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This holds the re-recordings of one filing. The parent constructor ties the list to the
    ''' filing that owns it.
    ''' </summary>
    Public Class cEFileReRecordings
        Inherits FENRIZABaseClassCollection(Of cEFileReRecording)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    ''' <summary>A further address that a party gave with an e-filing.</summary>
    <FENRIZATableInfo("tblEFilePartyAddress")>
    Public Class cEFilePartyAddress
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            MyBase.New(pDataBase)
        End Sub

        <DBColumn("int")>
        Public Property EfilePartyID As Integer
            Get
                Return CIntFromObj(GetValue("EfilePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EfilePartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Address1 As String
            Get
                Return CStrFromObj(GetValue("Address1"))
            End Get
            Set(ByVal value As String)
                SetValue("Address1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Address2 As String
            Get
                Return CStrFromObj(GetValue("Address2"))
            End Get
            Set(ByVal value As String)
                SetValue("Address2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property City As String
            Get
                Return CStrFromObj(GetValue("City"))
            End Get
            Set(ByVal value As String)
                SetValue("City", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property State As String
            Get
                Return CStrFromObj(GetValue("State"))
            End Get
            Set(ByVal value As String)
                SetValue("State", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Zip As String
            Get
                Return CStrFromObj(GetValue("Zip"))
            End Get
            Set(ByVal value As String)
                SetValue("Zip", value)
            End Set
        End Property
    End Class

    Public Class cEFilePartyAddresss
        Inherits FENRIZABaseClassCollection(Of cEFilePartyAddress)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The parent item is the e-filed party whose further addresses the list holds.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cEfileParty

        ''' <summary>
        ''' Both events are raised only by SearchForMatches. SearchComplete follows even when the
        ''' query throws.
        ''' </summary>
        Public Event SearchStarted(ByVal sender As Object, ByVal e As EventArgs)
        Public Event SearchComplete(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>True while SearchForMatches runs.</summary>
        Public Property Searching As Boolean

        ''' <summary>The parties the last SearchForMatches found.</summary>
        Public Property Matches As New cPartyResults

        ''' <summary>
        ''' This is the number of parties the last search found, and it is zero before any search.
        ''' </summary>
        Public ReadOnly Property PossibleMatches As Integer
            Get
                Return Matches.Count
            End Get
        End Property

        ''' <summary>"Last, First Middle".</summary>
        Public ReadOnly Property DisplayName As String
            Get
                ' For example, last "Smith", first "John" and empty middle give "Smith, John".
                ' With no given names only "Smith" is returned, without a comma.
                Dim lGiven As String = (If(FirstName, "").Trim & " " & If(MiddleName, "").Trim).Trim
                Return If(LastOrBusinessName, "").Trim & If(lGiven.Length > 0, ", " & lGiven, "")
            End Get
        End Property

        ''' <summary>The address on one line: "Address1 Address2, City, State Zip".</summary>
        Public ReadOnly Property DisplayAddress As String
            Get
                Dim lStreet As String = (If(Address1, "").Trim & " " & If(Address2, "").Trim).Trim
                ' Empty city or state parts are left out, so the comma appears only when both are
                ' present.
                Dim lCity As String = String.Join(", ", {If(City, "").Trim, If(State, "").Trim}.Where(Function(s) s.Length > 0))
                ' For example, Address1 "1 Main St", an empty Address2, City "Springfield", an
                ' empty State and Zip "12345" give "1 Main St, Springfield 12345".
                Return String.Join(", ", {lStreet, (lCity & " " & If(Zip, "").Trim).Trim}.Where(Function(s) s.Length > 0))
            End Get
        End Property

        Private _EFilePartyAddresss As cEFilePartyAddresss

        <ForeignKeyTable("tblEFilePartyAddress")>
        Public ReadOnly Property EFilePartyAddresss As cEFilePartyAddresss
            Get
                Return ChildList(_EFilePartyAddresss, Me)
            End Get
        End Property

        ''' <summary>
        ''' Looks for active parties with the filed last (or business) name and, when given, first
        ''' name; the result is in Matches. SearchStarted and SearchComplete tell a screen.
        ''' </summary>
        Public Sub SearchForMatches()
            ' The flag and the event come before the query so a screen can show that a search is
            ' running.
            Searching = True
            RaiseEvent SearchStarted(Me, EventArgs.Empty)
            ' Finally resets Searching and raises SearchComplete even if the query fails. Matches
            ' is assigned only after success, so a failed search leaves the previous result in
            ' place.
            Try
                Dim lResults As New cPartyResults
                ' Without a last or business name no query runs, and Matches becomes an empty
                ' list.
                If If(LastOrBusinessName, "").Trim.Length > 0 Then
                    ' The last name must match exactly, while the first name matches as a prefix:
                    ' "Jo" finds "John" and "Joan", and an empty first name matches all. DISTINCT
                    ' spans the name columns too, so a party with several matching names appears
                    ' once per name.
                    Dim lRows As DataTable = Table(_DB, "SELECT DISTINCT p.PartyID, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, p.DOB, p.SSN, p.Gender, p.PrimaryPartyType FROM tblParty p INNER JOIN tblPartyName pn ON pn.PartyID = p.PartyID WHERE p.Active = 1 AND pn.LastOrBusinessName = @Last AND (@First = '' OR pn.FirstName LIKE @First + '%')",
                                                  "@Last", LastOrBusinessName.Trim, "@First", If(FirstName, "").Trim)
                    For Each lRow As DataRow In lRows.Rows
                        ' PIN holds the party ID as text. Names, gender and party type are
                        ' upper-cased, while SSN and DOB are taken as read.
                        lResults.Add(New cPartyResult With {.PIN = CStrFromObj(lRow("PartyID")), .LastOrBusinessName = CStrFromObj(lRow("LastOrBusinessName")).ToUpper, .FirstName = CStrFromObj(lRow("FirstName")).ToUpper,
                                     .MiddleName = CStrFromObj(lRow("MiddleName")).ToUpper, .DOB = CDateFromObj(lRow("DOB")), .SSN = CStrFromObj(lRow("SSN")), .Gender = CStrFromObj(lRow("Gender")).ToUpper, .PartyType = CStrFromObj(lRow("PrimaryPartyType")).ToUpper})
                    Next
                End If
                ' The whole list is replaced rather than merged, so PossibleMatches always
                ' reflects only this search.
                Matches = lResults
            Finally
                Searching = False
                RaiseEvent SearchComplete(Me, EventArgs.Empty)
            End Try
        End Sub

    End Class

    Partial Public Class cAttribute
        ''' <summary>The value of the attribute's field for the record it is shown for; not a column (the record holds it).</summary>
        Public Property Value As Object
    End Class

    ''' <summary>The security a victim's case party is given as it is added to a case.</summary>
    Public Enum PartySecurityType
        ''' <summary>
        ''' The first four members take their values from CaseSecurity, so a cast between the two
        ''' enums keeps their meaning. Restricted has its own number.
        ''' </summary>
        Normal = Global.CourtConstants.CaseSecurity.Normal
        Sealed = Global.CourtConstants.CaseSecurity.Sealed
        Expunged = Global.CourtConstants.CaseSecurity.Expunged
        Confidential = Global.CourtConstants.CaseSecurity.Confidential
        ''' <summary>Chosen in the victim dialog; the party is then made confidential.</summary>
        Restricted = 6
    End Enum

End Namespace
