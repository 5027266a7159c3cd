' Tests of what the in-court window rests on: which presentation's buttons it shows, and a
' charge's fine change that it copies to the case's other charges.
Imports FENRIZA.Court.Business

Public Class InCourtTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    ''' <summary>
    ''' Inserts a presentation row and returns its new identity. Passing Nothing for the event type
    ''' makes it a presentation for every event type of the court type.
    ''' </summary>
    Private Function AddPresentation(ByVal pCourtTypeID As Integer, ByVal pEventTypeID As Object) As Integer
        Dim lCmd = _DL.DataBase.GetCommand("INSERT INTO tblIcpPresentation (CourtTypeID, EventTypeID) VALUES (@CourtTypeID, @EventTypeID); SELECT CAST(SCOPE_IDENTITY() AS int)")
        lCmd.Parameters.Add(_DL.DataBase.Param("@CourtTypeID", pCourtTypeID))
        lCmd.Parameters.Add(_DL.DataBase.Param("@EventTypeID", pEventTypeID))
        Return CInt(_DL.DataBase.ExecuteScalar(lCmd))
    End Function

    <Fact>
    Public Sub ButtonsComeFromTheEventTypesPresentationThenTheCourtTypesThenTheDefaults()
        ' A random court type matches no presentation, so the defaults are used and the
        ' presentation ID is 0.
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CourtTypeID = New Random().Next(100000, 900000)}
        Using lDefault As New ICPButtons(lCase, 5, _DL.Globals)
            Assert.Equal(0, lDefault.ICPPresentationID)
            ' The window finds a quick link's button by the identity of its Tag string.
            Assert.Same("Sentencing", lDefault.QuickLinkButtons.Single(Function(b) b.ControlName = "Sentencing").ControlName)
            ' The defaults show 12 quick link buttons.
            Assert.Equal(12, lDefault.QuickLinkButtons.Where(Function(b) b.Visible).Count)
        End Using

        Dim lAny As Integer = AddPresentation(lCase.CourtTypeID, Nothing)
        ' The presentation tied to event 5 is chosen over the one for every event type.
        Dim lOfEvent As Integer = AddPresentation(lCase.CourtTypeID, 5)
        Dim lCmd = _DL.DataBase.GetCommand("INSERT INTO tblIcpPresentationSentencingTab (IcpPresentationID, TabName, Caption, Sequence, Visible) VALUES (@ID, 'Confinement (Max)', 'Jail', 1, 1)")
        lCmd.Parameters.Add(_DL.DataBase.Param("@ID", lOfEvent))
        _DL.DataBase.ExecuteNonQuery(lCmd)

        Using lButtons As New ICPButtons(lCase, 5, _DL.Globals)
            Assert.Equal(lOfEvent, lButtons.ICPPresentationID)
            ' Tab names match regardless of case. A tab with no row of its own keeps the name it
            ' was asked for.
            Assert.Equal("Jail", lButtons.SentencingTabText("CONFINEMENT (MAX)"))
            Assert.Equal("Probation", lButtons.SentencingTabText("Probation"))
            Assert.Empty(lButtons.QuickLinkButtons)
        End Using
        Using lButtons As New ICPButtons(lCase, 6, _DL.Globals)
            ' Event 6 has no presentation of its own, so the court type's presentation for every
            ' event type is used.
            Assert.Equal(lAny, lButtons.ICPPresentationID)
        End Using
    End Sub

    <Fact>
    Public Sub ChargeAnnouncesAChangedFineAndProsecutorStatusOnly()
        Dim lCharge As New cCaseCharge(_DL.DataBase, _DL.Globals)
        Dim lFines As Integer = 0, lStatuses As Integer = 0
        AddHandler lCharge.FineAmountChanged, Sub() lFines += 1
        AddHandler lCharge.ChargeStatusChanged_Prosecutor, Sub() lStatuses += 1
        ' Setting the same fine twice raises FineAmountChanged once. Changing the count raises
        ' neither event.
        lCharge.FineAmount = 150D
        lCharge.FineAmount = 150D
        lCharge.FieldByName("ProsecutorChargeStatus") = "A"
        lCharge.ChargeCount = 2
        Assert.Equal(1, lFines)
        Assert.Equal(1, lStatuses)
    End Sub

End Class
