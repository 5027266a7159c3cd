' What the main program (010) handles of the business objects' events: a case's, a charge's,
' an evidence item's and an appeal record's changes. The column events are raised by the
' setters in Generated/, the others by the members that make the change.
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseCase
        ''' <summary>
        ''' Handlers of these events take the usual sender and EventArgs pair.
        ''' </summary>
        Public Event CaseStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CaseNumberChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event JudgeIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event DispositionCodeChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CaseCloseDateChanged(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' cCase handles this event and FirstPlaintiffIDChanged itself, in RaiseMyCaseStyleChanged,
        ''' and answers each with MyCaseStyleChanged, because the case's style is made from the
        ''' first plaintiff and defendant.
        ''' </summary>
        Public Event FirstDefendantIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CaseTypeIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event AgencyIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event DivisionIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event DefendantAttorneyIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event PlaintiffAttorneyIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event FirstPlaintiffIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' ActiveProcess is reassigned by cCase.SetActiveProcessFlag. That runs whenever a process
        ''' action's type or execute status changes or an action is removed, so this event follows
        ''' the case's process actions.
        ''' </summary>
        Public Event ActiveProcessChanged(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' cCase's seal, expunge, confidential, hide-from-web and VOR members each assign
        ''' CaseSecurity and then save the case; every member that undoes one of them goes back to
        ''' Normal.
        ''' </summary>
        Public Event CaseSecurityChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CaseStyleChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Class

    Partial Public Class cCase
        Public Event ActiveProbationChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CaseFileLocation_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' Unlike CaseFileLocation_Changed, this passes the location text in the sender's place, so
        ''' a handler gets it without reading the case.
        ''' </summary>
        Public Event CaseFileLocation_Changed2(ByVal location As String, ByVal e As EventArgs)
        Public Event SchoolElectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event TCATSFlags_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' cCase raises this with EventArgs.Empty when the first plaintiff or defendant ID changes;
        ''' it is separate from cBaseCase's CaseStyleChanged.
        ''' </summary>
        Public Event MyCaseStyleChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event JudgeAssignedReason_Changed(ByVal sender As Object, ByVal e As EventArgs)
        Public Event RecusalText_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' The sender is typed as the reopening record itself, not as the case, so handlers get the
        ''' cCaseReopen directly.
        ''' </summary>
        Public Event CaseReopened(ByVal sender As cCaseReopen, ByVal e As EventArgs)
        Public Event D6Cleared(ByVal sender As Object, ByVal e As EventArgs)
    End Class

    Partial Public Class cBaseCaseCharge
        Public Event CourtStatuteIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CourtChargeStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CourtFinalPleaChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CourtDecisionDateChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event DispositionPartyNameIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ProsecutorFinalActionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ProsecutorStatuteIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ArrestDateChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CourtActionTakenChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Class

    Partial Public Class cCaseCharge
        Public Event CitationNeeded(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' Carries the added citation together with the docket entry of its image, in
        ''' CitationAddedEventArgs.
        ''' </summary>
        Public Event CitationAdded(ByVal sender As Object, ByVal e As CitationAddedEventArgs)
        ''' <summary>
        ''' The argument order differs from the usual pattern: the title comes first, then the
        ''' sender, and the message text is passed as e.
        ''' </summary>
        Public Event ValidationError(ByVal pTitle As String, ByVal sender As Object, ByVal e As String)
    End Class

    Partial Public Class cBaseEvidence
        Public Event EvidenceIDChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event EvidenceTypeIDChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Class

    Partial Public Class cParty
        Public Event PartyAvailabilityChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Class

    ''' <summary>A citation added to a charge, with the docket entry of its image.</summary>
    Public Class CitationAddedEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Both values are stored as given, and the properties are read-only, so a handler cannot
        ''' swap them.
        ''' </summary>
        Public Sub New(ByVal pCitation As cCitation, ByVal pCaseDocket As cCaseDocket)
            Citation = pCitation
            CaseDocket = pCaseDocket
        End Sub
        Public ReadOnly Property Citation As cCitation
        Public ReadOnly Property CaseDocket As cCaseDocket
    End Class

    ''' <summary>An image about to be deleted, with the case it belongs to.</summary>
    Public Class DeletingImageEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Stores the case as given; ParentCase is read-only afterwards.
        ''' </summary>
        Public Sub New(ByVal pParentCase As cCase)
            ParentCase = pParentCase
        End Sub
        Public ReadOnly Property ParentCase As cCase
    End Class

End Namespace
