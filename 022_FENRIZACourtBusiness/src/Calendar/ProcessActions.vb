' Rules of a case's process actions that the screens call: the party and case event they are
' issued to, the action's status (active, cancelled), its defaults from the court type's process
' action type (reason, minimum bond, warrant numbers from a sequence), copies for other cases and
' the warrant's auto docket.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseProcessAction

        ''' <summary>The warrant as the consolidation wizard lists it: its type, number and order date.</summary>
        Public Overrides Function ToString() As String
            Return If(ProcessActionType Is Nothing, "", ProcessActionType.ProcessActionTypeDescription & " ") & WarrantNumber & " " & If(OrderDate = Date.MinValue, "", OrderDate.ToShortDateString)
        End Function

        <DBColumn("nvarchar")>
        Public Property ArrestOBTSNumber As String
            Get
                Return CStrFromObj(GetValue("ArrestOBTSNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("ArrestOBTSNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property IssuanceNotes As String
            Get
                Return CStrFromObj(GetValue("IssuanceNotes"))
            End Get
            Set(ByVal value As String)
                SetValue("IssuanceNotes", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property OriginatingCaseNumber As String
            Get
                Return CStrFromObj(GetValue("OriginatingCaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("OriginatingCaseNumber", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ArrestPartyAgencyID As Integer
            Get
                Return CIntFromObj(GetValue("ArrestPartyAgencyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ArrestPartyAgencyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>The cases (and their new actions) the action is being copied to.</summary>
        Public Property CloneCaseIDsList As List(Of Integer)
        Public Property CloneCPAsList As List(Of cCaseProcessAction)

        Private _CaseEvent As cCaseEvent

        ''' <summary>The case event the action was issued at; set Nothing to read it again from CaseEventID.</summary>
        Public Property CaseEvent As cCaseEvent
            Get
                If _CaseEvent Is Nothing OrElse _CaseEvent.CaseEventID <> CaseEventID Then
                    _CaseEvent = Nothing
                    If CaseEventID > 0 Then
                        _CaseEvent = If(ParentCase Is Nothing, Nothing, ParentCase.CaseEvents.GetByID(CaseEventID))
                        If _CaseEvent Is Nothing Then
                            Dim lEvent As New cCaseEvent(_DB)
                            If lEvent.Load(CaseEventID) Then _CaseEvent = lEvent
                        End If
                    End If
                End If
                Return _CaseEvent
            End Get
            Set(ByVal value As cCaseEvent)
                _CaseEvent = value
                If value IsNot Nothing Then CaseEventID = value.CaseEventID
            End Set
        End Property

        ''' <summary>The party the action is issued to.</summary>
        Public ReadOnly Property IssuedToParty As cParty
            Get
                If IssuedToPartyID <= 0 Then Return Nothing
                Dim lParty As New cParty(_DB)
                Return If(lParty.Load(IssuedToPartyID), lParty, Nothing)
            End Get
        End Property

        ''' <summary>The case party the action is issued to.</summary>
        Public ReadOnly Property IssuedToCaseParty As cCaseParty
            Get
                If IssuedToPartyID <= 0 OrElse ParentCase Is Nothing Then Return Nothing
                Return ParentCase.CaseParties.FirstOrDefault(Function(p) p.PartyID = IssuedToPartyID)
            End Get
        End Property

        ''' <summary>Whether the process is still out: it has no execute status yet.</summary>
        Public ReadOnly Property ActiveProcess As Boolean
            Get
                Return String.IsNullOrEmpty(If(ExecuteStatusCode, "").Trim)
            End Get
        End Property

        Private Function ExecuteStatusLookup() As cLookup
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing OrElse String.IsNullOrEmpty(ExecuteStatusCode) Then Return Nothing
            Return lGlobals.Lookups.GetByCodeLookupGroup(ExecuteStatusCode.Trim, "ExecuteStatus")
        End Function

        Public ReadOnly Property ExecuteStatusDescription As String
            Get
                Dim lStatus As cLookup = ExecuteStatusLookup()
                Return If(lStatus Is Nothing, "", lStatus.Description)
            End Get
        End Property

        ''' <summary>Whether the execute status is a cancelling one (its lookup key is "Cancel").</summary>
        Public Function CheckForCancelStatus() As Boolean
            Dim lStatus As cLookup = ExecuteStatusLookup()
            Return lStatus IsNot Nothing AndAlso CStrFromObj(lStatus.LookupKey).Trim.StartsWith("CANCEL", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>The court type's settings of the action's type (tblCourtTypeProcessActionType).</summary>
        Private Function CourtTypeActionType() As cCourtTypeProcessActionType
            If ParentCase Is Nothing Then Return Nothing
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals Is Nothing Then Return Nothing
            Return lGlobals.CourtTypeProcessActionTypes.FirstOrDefault(Function(t) t.CourtTypeID = ParentCase.CourtTypeID AndAlso t.ProcessActionTypeID = ProcessActionTypeID)
        End Function

        ''' <summary>The default reason code of the action's type in the case's court type.</summary>
        Public Function Parse() As String
            Dim lType As cCourtTypeProcessActionType = CourtTypeActionType()
            Return If(lType Is Nothing, "", If(lType.DefaultProcessActionReasonCode, ""))
        End Function

        ''' <summary>The least bond of the action's type in the case's court type.</summary>
        Public Function GetMinBondAmount() As Decimal
            Dim lType As cCourtTypeProcessActionType = CourtTypeActionType()
            Return If(lType Is Nothing, 0D, lType.BondAmount)
        End Function

        ''' <summary>
        ''' Whether the action's warrant number comes from the court type's sequence for its type;
        ''' with pAssign, an action without a number takes the sequence's next one.
        ''' </summary>
        Public Function CheckToUseSequenceNumber(ByVal pAssign As Boolean) As Boolean
            Dim lType As cCourtTypeProcessActionType = CourtTypeActionType()
            If lType Is Nothing OrElse lType.WarrantSequenceNumberID <= 0 Then Return False
            If pAssign AndAlso String.IsNullOrEmpty(If(WarrantNumber, "").Trim) Then
                Dim lSequence As New cSequenceNumber(_DB)
                If lSequence.Load(lType.WarrantSequenceNumberID) Then WarrantNumber = lSequence.GetNextSequenceNumber.ToString
            End If
            Return True
        End Function

        ''' <summary>The docket of the warrant that was generated for the action; 0 when there is none.</summary>
        Public Function GetGeneratedWarrantCaseDocketID() As Integer
            If ParentCase Is Nothing OrElse IsNew Then Return 0
            Dim lDocket As cCaseDocket = ParentCase.CaseDockets.FindAutoDocket(Me, If(ProcessActionType Is Nothing, "", ProcessActionType.ProcessActionTypeCode))
            Return If(lDocket Is Nothing, 0, lDocket.CaseDocketID)
        End Function

        ''' <summary>A copy of the action for another case (not saved): its type, dates, status, bond and issuing.</summary>
        Public Function CloneCaseProcessAction(ByVal pSource As cCaseProcessAction, ByVal pCaseID As Integer) As cCaseProcessAction
            Dim lCopy As New cCaseProcessAction(_DB)
            pSource.CopyTo(lCopy, {pSource.IDFieldName, "CaseID", "CaseEventID", "StatusCaseDocketID", "WarrantNumber", "CreateDate", "CreateByUserID", "ModifyDate", "ModifyByUserID"})
            lCopy.CaseID = pCaseID
            Return lCopy
        End Function

    End Class

    Partial Public Class cCourtTypeProcessActionType
        <DBColumn("int")>
        Public Property WarrantSequenceNumberID As Integer
            Get
                Return CIntFromObj(GetValue("WarrantSequenceNumberID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("WarrantSequenceNumberID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseProcessActions

        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property

        ''' <summary>A new action of the type issued at the case event, with the comment as its issuance notes and the type's defaults.</summary>
        Public Function AddProcessAction(ByVal pType As cProcessActionType, ByVal pCaseEvent As cCaseEvent, ByVal pComment As String) As cCaseProcessAction
            Dim lAction As cCaseProcessAction = CreateNew()
            lAction.ProcessActionTypeID = pType.ProcessActionTypeID
            If ParentCase IsNot Nothing Then lAction.CaseID = ParentCase.CaseID
            If pCaseEvent IsNot Nothing Then lAction.CaseEvent = pCaseEvent
            lAction.IssueDate = _DB.GetCurrentDateTime
            lAction.IssuanceNotes = pComment
            lAction.ProcessActionReasonCode = lAction.Parse
            If lAction.SetBondAmount = 0D Then lAction.SetBondAmount = lAction.GetMinBondAmount
            Return lAction
        End Function

    End Class

End Namespace
