' A court result chosen for a case's event (010's case and event screens): the process action its
' process-action reports need is made and handed to the screen to complete, and a result that
' asks for the next event lets the screen pick and add it.
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtTypeCourtResult

        Public Delegate Sub PresentCPADelegate(ByVal pCPA As cCaseProcessAction)
        Public Delegate Sub SelectNextEventDelegate(ByVal pCase As cCase, ByVal pJudge As cPartyJudge, ByVal pCurrentEvent As cEvent, ByRef pSelectedEvents As List(Of cEvent), ByRef pContinuedCases As List(Of cCase))

        Private _PresentCPA As PresentCPADelegate
        Private _SelectNextEvent As SelectNextEventDelegate

        ''' <summary>Whether choosing the result goes on to pick the case's next event.</summary>
        <DBColumn("bit")>
        Public Property SelectNextEvent As Boolean
            Get
                Return CBoolFromObj(GetValue("SelectNextEvent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SelectNextEvent", value)
            End Set
        End Property

        ''' <summary>The screen's routine that shows a new process action to be completed.</summary>
        Public Sub SetDelegatePresentCPA(ByVal pDelegate As PresentCPADelegate)
            _PresentCPA = pDelegate
        End Sub

        ''' <summary>The screen's routine that picks and adds the next event of a case.</summary>
        Public Sub SetDelegateSelectNextEvent(ByVal pDelegate As SelectNextEventDelegate)
            _SelectNextEvent = pDelegate
        End Sub

        ''' <summary>
        ''' Carries out the result for the case of the event pEvent: pCurrentCase becomes the case;
        ''' the first process-action report whose query names a process action type gets a new
        ''' action of that type on the case (shown through the PresentCPA routine, else saved),
        ''' returned in pCPA; a result that selects the next event calls that routine, which fills
        ''' pChosenEvents and pCasesSentToOtherCourt. The last two values are the callers' own
        ''' counters and are handed back unchanged.
        ''' </summary>
        Public Sub ProcessSelectedCourtResult(ByVal pCase As cCase, ByVal pEvent As cEvent, ByRef pChosenEvents As List(Of cEvent), ByRef pCasesSentToOtherCourt As List(Of cCase),
                                              ByRef pCPA As cCaseProcessAction, ByRef pCurrentCase As cCase, ByRef pValue1 As Integer, ByRef pValue2 As Integer)
            If pCase Is Nothing Then Exit Sub
            pCurrentCase = pCase
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lGlobals IsNot Nothing Then
                For Each lReport As cCourtTypeCourtResultReport In CourtTypeCourtResultReports.Where(Function(r) r.IsProcessAction)
                    Dim lQuery As cQuery = lGlobals.Queries.GetByID(lReport.QueryID)
                    If lQuery Is Nothing OrElse String.IsNullOrWhiteSpace(lQuery.ProcessActionTypeCode) Then Continue For
                    Dim lType As cProcessActionType = lGlobals.ProcessActionTypes.GetByProcessActionTypeCode(lQuery.ProcessActionTypeCode.Trim)
                    If lType Is Nothing Then Continue For
                    Dim lCPA As cCaseProcessAction = pCase.CaseProcessActions.CreateNew()
                    lCPA.ProcessActionTypeID = lType.ProcessActionTypeID
                    lCPA.SetDefaultValues()
                    lCPA.ProcessActionReasonCode = lCPA.Parse
                    lCPA.SetBondAmount = lCPA.GetMinBondAmount
                    If _PresentCPA IsNot Nothing Then _PresentCPA(lCPA) Else lCPA.Save()
                    pCPA = lCPA
                    Exit For
                Next
            End If
            If SelectNextEvent AndAlso _SelectNextEvent IsNot Nothing Then
                If pChosenEvents Is Nothing Then pChosenEvents = New List(Of cEvent)
                If pCasesSentToOtherCourt Is Nothing Then pCasesSentToOtherCourt = New List(Of cCase)
                _SelectNextEvent(pCase, If(pEvent Is Nothing, Nothing, pEvent.Judge), pEvent, pChosenEvents, pCasesSentToOtherCourt)
            End If
        End Sub

    End Class

End Namespace
