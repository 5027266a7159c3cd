' Members that the main program's (010) screens call: a query's program controls, lookups by
' their state (OBTS) code, a party's active address, a judge's name, an exhibit's presenter,
' hearing and index text, and a defendant's traffic school elections.
Namespace FENRIZA.Court.Business

    Partial Public Class cQuery
        ''' <summary>The query's program controls: entries "Name" or "Name=Value", separated by semicolons, commas or lines.</summary>
        Private Function ProgramControls() As IEnumerable(Of String())
            Return If(ProgramControl, "").Split({";"c, ","c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(c) c.Split({"="c}, 2)).Where(Function(c) c(0).Trim.Length > 0)
        End Function

        ''' <summary>Whether the query has the program control (e.g. "NoAdd").</summary>
        Public Function ProgramControlExists(ByVal pName As String) As Boolean
            Return ProgramControls().Any(Function(c) String.Equals(c(0).Trim, pName, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>The value of the program control (e.g. "Filter=..."); empty when it has none.</summary>
        Public Function GetProgramControlValue(ByVal pName As String) As String
            Dim lControl As String() = ProgramControls().FirstOrDefault(Function(c) String.Equals(c(0).Trim, pName, StringComparison.OrdinalIgnoreCase))
            Return If(lControl Is Nothing OrElse lControl.Length < 2, "", lControl(1))
        End Function

        ''' <summary>The tables whose records the query's printed image is appended to (names separated by commas).</summary>
        <DBColumn("nvarchar")>
        Public Property AppendToImage As String
            Get
                Return CStrFromObj(GetValue("AppendToImage"))
            End Get
            Set(ByVal value As String)
                SetValue("AppendToImage", value)
            End Set
        End Property
    End Class

    Partial Public Class cLookup
        ''' <summary>The code the state's offender-based tracking system (OBTS) reports the lookup with.</summary>
        <DBColumn("nvarchar")>
        Public Property OBTSCode As String
            Get
                Return CStrFromObj(GetValue("OBTSCode"))
            End Get
            Set(ByVal value As String)
                SetValue("OBTSCode", value)
            End Set
        End Property
    End Class

    Partial Public Class cLookups
        Public Function GetByLookupGroup_OBTSCode(ByVal pLookupGroup As String, ByVal pOBTSCode As String) As cLookup
            Return Me.FirstOrDefault(Function(l) String.Equals(If(l.LookupGroup, "").Trim, If(pLookupGroup, "").Trim, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(If(l.OBTSCode, "").Trim, If(pOBTSCode, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPartyAddresses
        ''' <summary>The party's active address (the newest of them); Nothing when it has none.</summary>
        Public ReadOnly Property ActivePartyAddress As cPartyAddress
            Get
                Return Me.Where(Function(a) Not a.IsDeleted AndAlso a.Active).OrderByDescending(Function(a) If(a.ID > 0, a.ID, Integer.MaxValue)).FirstOrDefault
            End Get
        End Property
    End Class

    Partial Public Class cPartyJudges
        Public Function GetDisplayNameForID(ByVal pJudgeID As Integer) As String
            Dim lJudge As cPartyJudge = GetByID(pJudgeID)
            Return If(lJudge Is Nothing, "", lJudge.DisplayName)
        End Function
    End Class

    Partial Public Class cCaseEvidence
        ''' <summary>The case party that submitted the exhibit.</summary>
        Public Function GetPresenter() As cCaseParty
            If SubmitByCasePartyID <= 0 OrElse ParentCase Is Nothing Then Return Nothing
            Return ParentCase.CaseParties.GetByCasePartyID(SubmitByCasePartyID)
        End Function

        ''' <summary>The hearing the exhibit was entered at.</summary>
        Public Function GetCaseEvent() As cCaseEvent
            If CaseEventID <= 0 OrElse ParentCase Is Nothing Then Return Nothing
            Return ParentCase.CaseEvents.GetByID(CaseEventID)
        End Function

        ''' <summary>The exhibit's line in an appeal record's index: "EXHIBIT id - description".</summary>
        Public Function GetAppealEntryText() As String
            Dim lExhibit As String = String.Join(" ", {CStrFromObj(Exhibit), CStrFromObj(ExhibitID)}.Where(Function(s) s.Trim.Length > 0)).Trim
            Dim lText As String = If(lExhibit.Length > 0, "EXHIBIT " & lExhibit, "EXHIBIT")
            If Not String.IsNullOrWhiteSpace(Description) Then lText &= " - " & Description.Trim
            Return lText
        End Function
    End Class

    Partial Public Class cCase

        ''' <summary>Set once the clerk was asked to print the school affidavit of the case.</summary>
        Public Property PromptedToPrintSchoolAffidavit As Boolean

        ''' <summary>When the school election of the case was made.</summary>
        <DBColumn("datetime")>
        Public Property SchoolElectionDate As Date
            Get
                Return CDateFromObj(GetValue("SchoolElectionDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("SchoolElectionDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        Private Sub StampSchoolElection() Handles Me.SchoolElectionChanged
            SchoolElectionDate = If(String.IsNullOrWhiteSpace(SchoolElection), Date.MinValue, Now)
        End Sub

        ''' <summary>When the case's defendant last elected a traffic school in another case; MinValue when never.</summary>
        Public Function DateLastElectedTrafficSchool() As Date
            If FirstDefendantID <= 0 Then Return Date.MinValue
            Return CDateFromObj(Scalar(_DB, "SELECT MAX(SchoolElectionDate) FROM tblCase WHERE FirstDefendantID = @PartyID AND CaseID <> @CaseID AND SchoolElection IS NOT NULL AND SchoolElection <> ''", "@PartyID", FirstDefendantID, "@CaseID", CaseID))
        End Function

        ''' <summary>Whether the defendant elected a traffic school in another case within the last year.</summary>
        Public ReadOnly Property ElectedSchoolInLastYear As Boolean
            Get
                Dim lLast As Date = DateLastElectedTrafficSchool()
                Return lLast > Date.MinValue AndAlso lLast > Date.Today.AddYears(-1)
            End Get
        End Property

        ''' <summary>A reopening of the case, once it is stored, is told as CaseReopened.</summary>
        Private Sub RaiseCaseReopened(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles MyBase.NewChildSaved
            Dim lReopen As cCaseReopen = TryCast(e.ItemAdded, cCaseReopen)
            If lReopen IsNot Nothing Then RaiseEvent CaseReopened(lReopen, EventArgs.Empty)
        End Sub

        ''' <summary>Whether the case's defendant may elect a traffic school: the case has a defendant and is not closed.</summary>
        Public Function CanElectDrivingSchool(ByVal pShowMessages As Boolean) As Boolean
            Return FirstDefendantID > 0 AndAlso CaseCloseDate = Date.MinValue
        End Function

    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCase

        ''' <summary>Set once the case style was typed by hand; a generated style is then no longer put in its place.</summary>
        <DBColumn("bit")>
        Public Property CaseStyleEdited As Boolean
            Get
                Return CBoolFromObj(GetValue("CaseStyleEdited"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CaseStyleEdited", value)
            End Set
        End Property

        ''' <summary>The case style made from the first plaintiff's and the first defendant's shown names ("P vs. D").</summary>
        Public Function GetCaseStyle() As String
            Dim lNames As String() = {If(FirstPlaintiff?.DisplayName, ""), If(FirstDefendant?.DisplayName, "")}.Select(Function(n) n.Trim).Where(Function(n) n.Length > 0).ToArray
            Return String.Join(" vs. ", lNames)
        End Function

        ''' <summary>The close date a reopening is given while its screen edits it.</summary>
        Public Property TempReopenCloseDate As Date

        ''' <summary>Whether the user may change the case (it is not shown read-only).</summary>
        Public Function CanUpdate() As Boolean
            Return Not IsReadOnly AndAlso Not BaseObjectReadOnly
        End Function

        ''' <summary>The first defendant's driver's license number; setting it changes the party's.</summary>
        Public Property FirstDefendantDLNumber As String
            Get
                Return If(FirstDefendant?.Party?.DriversLicenseNumber, "")
            End Get
            Set(ByVal value As String)
                Dim lParty As cParty = FirstDefendant?.Party
                If lParty Is Nothing Then Exit Property
                lParty.DriversLicenseNumber = value
                lParty.Save()
            End Set
        End Property

        Public ReadOnly Property ActiveProcessDescription As String
            Get
                Return ActiveProcessText
            End Get
        End Property

        ''' <summary>Gives every charge of the case the case's open date as its arrest date.</summary>
        Public Sub UpdateCaseChargesArrestDateToCaseOpenDate()
            For Each lCharge As cCaseCharge In CaseCharges.Where(Function(c) Not c.IsDeleted)
                lCharge.ArrestDate = CaseOpenDate
            Next
        End Sub

        ''' <summary>Notes that the user has the case open on this machine (tblUserActiveCase).</summary>
        Public Sub AddUserActiveCase()
            If IsNew OrElse _DB.CurrentUser Is Nothing Then Exit Sub
            ClearUserActiveCase()
            _DB.ExecuteNonQuery(Command(_DB, "INSERT INTO tblUserActiveCase (PartyID, CaseID, MachineName, CreateDate) VALUES (@PartyID, @CaseID, @MachineName, GETDATE())",
                                        "@PartyID", _DB.CurrentUser.PartyID, "@CaseID", CaseID, "@MachineName", Environment.MachineName))
        End Sub

        ''' <summary>Notes that the user closed the case.</summary>
        Public Sub ClearUserActiveCase()
            If IsNew OrElse _DB.CurrentUser Is Nothing Then Exit Sub
            _DB.ExecuteNonQuery(Command(_DB, "DELETE FROM tblUserActiveCase WHERE PartyID = @PartyID AND CaseID = @CaseID", "@PartyID", _DB.CurrentUser.PartyID, "@CaseID", CaseID))
        End Sub

    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cRights
        Public Function GetByRightCategoryRightDescription(ByVal pRightDescription As String, ByVal pRightCategory As String) As cRight
            Return Me.FirstOrDefault(Function(r) String.Equals(If(r.RightDescription, "").Trim, If(pRightDescription, "").Trim, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(If(r.RightCategory, "").Trim, If(pRightCategory, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPaymentPlanAction
        ''' <summary>The name of the screen's tool that takes the action.</summary>
        <DBColumn("nvarchar")>
        Public Property Action As String
            Get
                Return CStrFromObj(GetValue("Action"))
            End Get
            Set(ByVal value As String)
                SetValue("Action", value)
            End Set
        End Property

        ''' <summary>The name of the screen's tool that undoes the action.</summary>
        <DBColumn("nvarchar")>
        Public Property UndoAction As String
            Get
                Return CStrFromObj(GetValue("UndoAction"))
            End Get
            Set(ByVal value As String)
                SetValue("UndoAction", value)
            End Set
        End Property
    End Class

    Partial Public Class cPaymentPlanActions
        ''' <summary>The action taken, or undone, by the tool of that name.</summary>
        Public Function GetByAction(ByVal pToolName As String) As cPaymentPlanAction
            Return Me.FirstOrDefault(Function(a) String.Equals(If(a.Action, "").Trim, If(pToolName, "").Trim, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(If(a.UndoAction, "").Trim, If(pToolName, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cPartyAddress
        ''' <summary>The address as a label prints it: street lines, then "City, State  Zip".</summary>
        Public ReadOnly Property DisplayAddressAsLabel As String
            Get
                Dim lCity As String = (If(City, "").Trim & If(State, "").Trim.Insert(0, If(If(City, "").Trim.Length > 0 AndAlso If(State, "").Trim.Length > 0, ", ", "")) & "  " & If(Zip, "").Trim).Trim
                Return String.Join(vbCrLf, {If(Address1, "").Trim, If(Address2, "").Trim, lCity}.Where(Function(l) l.Length > 0))
            End Get
        End Property
    End Class

    Partial Public Class cEvidence
        ''' <summary>The cases the evidence item is filed in.</summary>
        Public Shared Function GetCaseIDs(ByVal pEvidenceID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As List(Of Integer)
            Return Table(DB(pDB), "SELECT DISTINCT CaseID FROM tblCaseEvidence WHERE EvidenceID = @EvidenceID AND CaseID IS NOT NULL", "@EvidenceID", pEvidenceID).Rows.Cast(Of DataRow).Select(Function(r) CIntFromObj(r(0))).ToList
        End Function
    End Class

    Partial Public Class cCaseNotes
        ''' <summary>The note of the docket entry; Nothing when it has none.</summary>
        Public Function GetNote(ByVal pCaseDocketID As Integer) As cCaseNote
            Return Me.FirstOrDefault(Function(n) Not n.IsDeleted AndAlso n.CaseDocketID = pCaseDocketID)
        End Function
    End Class

    Partial Public Class cCaseNote
        ''' <summary>Whether the logged-in user wrote the note (or nobody is known to have).</summary>
        Public ReadOnly Property LoggedInUserCanDelete As Boolean
            Get
                Return CreateByUserID <= 0 OrElse (_DB.CurrentUser IsNot Nothing AndAlso _DB.CurrentUser.PartyID = CreateByUserID)
            End Get
        End Property
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCase
        ''' <summary>The logins of the users who have the case open (tblUserActiveCase), the current user only with pIncludeMe.</summary>
        Public Function GetActiveUsersInCase(ByVal pIncludeMe As Boolean) As List(Of String)
            If IsNew Then Return New List(Of String)
            Dim lMe As Integer = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            Return Table(_DB, "SELECT DISTINCT p.UserLogin FROM tblUserActiveCase u INNER JOIN tblParty p ON p.PartyID = u.PartyID WHERE u.CaseID = @CaseID AND (u.PartyID <> @Me OR @IncludeMe = 1) ORDER BY p.UserLogin",
                         "@CaseID", CaseID, "@Me", lMe, "@IncludeMe", If(pIncludeMe, 1, 0)).Rows.Cast(Of DataRow).Select(Function(r) CStrFromObj(r(0))).Where(Function(l) l.Length > 0).ToList
        End Function

        Public Function GetOtherActiveUsersChecker() As CaseOtherActiveUsersChecker
            Return New CaseOtherActiveUsersChecker(Me)
        End Function
    End Class

    ''' <summary>Asks, each time, which other users have a case open (the case screen's timer).</summary>
    Public Class CaseOtherActiveUsersChecker
        Private ReadOnly _Case As cCase

        Public Sub New(ByVal pCase As cCase)
            _Case = pCase
        End Sub

        Public Function GetOtherActiveCaseUsers() As List(Of String)
            Return _Case.GetActiveUsersInCase(False)
        End Function
    End Class

End Namespace
