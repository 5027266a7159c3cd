' What the main program's (010) party and case list screens call: a new address made the default
' of the party's case parties, the case list locks' case and user, a judge's court events and a
' party's notification made apart from its list.
Namespace FENRIZA.Court.Business

    Partial Public Class cPartyAddress
        ''' <summary>The court types the current user may work in (an AccessCourtType_ right).</summary>
        Public Function GetListOfCourtTypeIDSThatTheCurrentUserHasAccessTo() As List(Of Integer)
            Dim lRights = _DB.CurrentUser?.Rights
            Dim lGlobals As cGlobal = If(TryCast(GlobalClass, cGlobal), CourtDataLayer.GlobalsShared)
            If lGlobals Is Nothing Then Return New List(Of Integer)
            Return lGlobals.CourtTypes.Where(Function(t) lRights Is Nothing OrElse lRights.CanAccess(t.GetRightName)).Select(Function(t) t.CourtTypeID).ToList
        End Function

        ''' <summary>The party's case parties (on its cases) that the address may become the default address of, none checked.</summary>
        Public Function GetPartyAddressToUpdate() As List(Of PartyAddressUpdateResult)
            Return Table(_DB, "SELECT cp.CasePartyID, c.CaseNumber, cp.CasePartyType, c.CourtTypeID FROM tblCaseParty cp INNER JOIN tblCase c ON c.CaseID = cp.CaseID WHERE cp.PartyID = @PartyID ORDER BY c.CaseNumber, cp.CasePartyID",
                         "@PartyID", PartyID).Rows.Cast(Of DataRow).Select(Function(r) New PartyAddressUpdateResult With {.CasePartyID = CIntFromObj(r("CasePartyID")), .CaseNumber = CStrFromObj(r("CaseNumber")),
                                                                                                                          .PartyType = CStrFromObj(r("CasePartyType")), .CourtTypeID = CIntFromObj(r("CourtTypeID"))}).ToList
        End Function

        ''' <summary>Makes the address the one each of the case parties uses (tblCasePartyAddress).</summary>
        Public Sub MakeCasePartiesUseThisAsTheDefaultAddress(ByVal pCasePartyIDs As IEnumerable(Of Integer))
            If IsNew Then Save()
            Dim lNow As Date = _DB.GetCurrentDateTime
            Dim lUser As String = If(_DB.CurrentUser?.UserName, "")
            For Each lID As Integer In pCasePartyIDs.ToList
                Dim lArgs As Object() = {"@CasePartyID", lID, "@PartyAddressID", ID, "@Now", lNow, "@User", lUser}
                If CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblCasePartyAddress WHERE CasePartyID = @CasePartyID", lArgs)) = 0 Then
                    _DB.ExecuteNonQuery(Command(_DB, "INSERT INTO tblCasePartyAddress (CasePartyID, PartyAddressID, ModifyDate, ModifiedByDisplayName) VALUES (@CasePartyID, @PartyAddressID, @Now, @User)", lArgs))
                Else
                    _DB.ExecuteNonQuery(Command(_DB, "UPDATE tblCasePartyAddress SET PartyAddressID = @PartyAddressID, ModifyDate = @Now, ModifiedByDisplayName = @User WHERE CasePartyID = @CasePartyID", lArgs))
                End If
            Next
        End Sub
    End Class

    Partial Public Class cCaseListPartyTracker
        ''' <summary>The number of the case the user holds.</summary>
        Public ReadOnly Property CaseNumber As String
            Get
                Return If(CaseID > 0, cCase.CaseNumberFromCaseID(CaseID, _DB), "")
            End Get
        End Property

        ''' <summary>The login of the user who holds the case.</summary>
        Public ReadOnly Property PartyLogin As String
            Get
                Return CStrFromObj(Scalar(_DB, "SELECT UserLogin FROM tblParty WHERE PartyID = @ID", "@ID", PartyID)).Trim
            End Get
        End Property
    End Class

    Partial Public Class cPartyJudge
        ''' <summary>The judge's active court events of the type from today on: EventID, StartDateTime.</summary>
        Public Function CalendarEventsForEventType(ByVal pEventTypeID As Integer) As DataTable
            Return Table(_DB, "SELECT EventID, StartDateTime FROM tblEvent WHERE JudgeID = @JudgeID AND EventTypeID = @EventTypeID AND Active = 1 AND StartDateTime >= @Today ORDER BY StartDateTime",
                         "@JudgeID", ID, "@EventTypeID", pEventTypeID, "@Today", _DB.GetCurrentDateTime.Date)
        End Function
    End Class

    Partial Public Class cPartyNotifications
        ''' <summary>A new notification of the party that is not in the list (it is stored on its own).</summary>
        Public Function CreateNewNoAdd() As cPartyNotification
            Return New cPartyNotification(_DB) With {.PartyID = If(ParentItem Is Nothing, 0, ParentItem.ID)}
        End Function
    End Class

End Namespace
