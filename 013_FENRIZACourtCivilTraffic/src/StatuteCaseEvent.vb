' Lets the user pick one next event for a case, saves it as a new case event, and optionally
' prints a Notice To Appear. SetCaseEventWhenStatuteRequired drives the dialog and calls
' DisplayReport only when the NoticeToAppearCaseEvent query exists and the user answers Yes.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Data
Imports FENRIZA.Court.CourtFunctions
Imports System.Linq

Public Class StatuteCaseEvent

    Public Shared Function SetCaseEventWhenStatuteRequired(ByVal tCase As cCase) As Boolean

        Dim bRetVal As Boolean = False
        Dim oEventType As cEventType = Nothing

        Using frmNextEvent As frmNextEvent2 = New frmNextEvent2(tCase.Judge, oEventType, tCase.CourtTypeID)
            frmNextEvent.CaseToScheduleEventFor = tCase
            frmNextEvent.DisplayMode = frmNextEvent2.eDisplayMode.SelectSingleEvent
            ' Returns True only when the user confirms with at least one selection; only the first
            ' selected event is used, and cancelling creates nothing.
            If frmNextEvent.ShowDialog() = DialogResult.OK AndAlso frmNextEvent.SelectedEvents.Count > 0 Then

                bRetVal = True
                Dim oCaseEvent = tCase.CaseEvents.CreateNew()
                oCaseEvent.EventID = frmNextEvent.SelectedEvents.Items(0).EventID
                ' The event is saved before the notice prompt, so declining the notice, or the
                ' report throwing, still leaves the event saved.
                oCaseEvent.Save()
                Dim query As cQuery = CourtGlobals.Globals.Queries.GetQueryByKey("NoticeToAppearCaseEvent")
                If query IsNot Nothing Then
                    Dim result As DialogResult = MessageBox.Show("Would you like to print a Notice To Appear?", "Notice To Appear", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If result = DialogResult.Yes Then
                        DisplayReport(query, oCaseEvent, tCase)
                    End If
                End If

            End If

        End Using

        Return bRetVal

    End Function


    Public Shared Sub DisplayReport(ByVal tquery As cQuery, ByVal tcaseevent As cCaseEvent, ByVal tcase As cCase)

        ' The three lists are parallel: index 0 is the logged-in user's party under key
        ' LoggedInUserPartyID with isWorld True, and index 1 is the case event with an empty key
        ' and False.
        Dim values As List(Of FENRIZABaseClassItem) = New List(Of FENRIZABaseClassItem)
        Dim keys As List(Of String) = New List(Of String)
        Dim isWorld As List(Of Boolean) = New List(Of Boolean)
        Dim ptgparent = New cParty(Nothing, Nothing)

        ptgparent.Load(CourtGlobals.Globals.Database.CurrentUser.PartyID)
        values.Add(ptgparent)
        keys.Add("LoggedInUserPartyID")
        isWorld.Add(True)

        values.Add(tcaseevent)
        keys.Add(String.Empty)
        isWorld.Add(False)

        CourtGlobals.Globals.ShowReport(tquery.QueryID, values.ToArray(), keys.ToArray(), isWorld.ToArray(), tcase, tcaseevent.ParentEvent, Nothing)

    End Sub
End Class
