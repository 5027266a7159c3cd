' Tests of the case rules that 010's case screens call (022's src/CaseRules.vb and the party
' and charge members beside it).
Imports FENRIZA.Court.Business

Public Class CaseRulesTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    Private Function NewCase() As cCase
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CaseNumber = "C-" & Guid.NewGuid.ToString("N").Substring(0, 12), .CourtTypeID = 1}
        lCase.Save()
        Return lCase
    End Function

    ''' <summary>An auto disposition sets its field on the chosen charges only, and on the case where the charges lack the field.</summary>
    <Fact>
    Public Sub AutoDispositionSetsItsFieldsOnTheChosenChargesAndTheCase()
        Dim lType As String = "T" & Guid.NewGuid.ToString("N").Substring(0, 8)
        For Each lRow As String() In {({"CourtActionTaken", "GUILTY"}), ({"DispositionCode", "PD"})}
            Dim lDisposition As New cAutoDisposition(_DL.DataBase, _DL.Globals) With {.CourtTypeID = 1, .AutoDispositionType = lType, .FieldName = lRow(0), .FieldValue = lRow(1)}
            lDisposition.Save()
        Next
        Dim lCase As cCase = NewCase()
        lCase.CourtType.AutoDispositions.Refresh()
        Dim lChosen As cCaseCharge = lCase.CaseCharges.CreateNew
        Dim lOther As cCaseCharge = lCase.CaseCharges.CreateNew
        lCase.CaseCharges.Save()

        lCase.AutoDisposeCase(False, True, lType, New List(Of Integer) From {lChosen.CaseChargeID})

        Dim lStored As New cCase(_DL.DataBase, _DL.Globals)
        lStored.Load(lCase.CaseID)
        Assert.Equal("PD", lStored.DispositionCode)
        Assert.Equal({"GUILTY", ""}, {lStored.CaseCharges.GetByID(lChosen.CaseChargeID).CourtActionTaken, lStored.CaseCharges.GetByID(lOther.CaseChargeID).CourtActionTaken})
        Assert.True(lCase.AutoDisposed)
    End Sub

    ''' <summary>Each judge assigned by hand counts once in a method 6 court type's rotation; a removal (judge 0) counts nothing.</summary>
    <Fact>
    Public Sub ManualJudgeAssignmentsAreCountedForTheRotation()
        Dim lCase As cCase = NewCase()
        lCase.CourtType.JudgeAssignMethod = 6
        lCase.DivisionID = New Random().Next(100000, 999999)
        For Each lJudgeID As Integer In {0, 7, 7}
            lCase.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(lJudgeID)
        Next
        Dim lCount As Object = _DL.DataBase.ExecuteScalar(_DL.DataBase.GetCommand("SELECT SUM(AssignmentCount) FROM tblJudgeAssignmentCounter WHERE DivisionID = " & lCase.DivisionID))
        Assert.Equal(2, CInt(lCount))
    End Sub

    ''' <summary>A case lacks a required party type until it has a party of it; the default parties add one without a person.</summary>
    <Fact>
    Public Sub RequiredPartyTypesAreMissingUntilTheCaseHasThem()
        Dim lCaseTypeID As Integer = New Random().Next(100000, 999999)
        Dim lPartyType As New cCasePartyType(_DL.DataBase, _DL.Globals) With {.CourtTypeID = 1, .CaseTypeID = lCaseTypeID, .CasePartyType = "WIT", .Description = "Witness", .Required = True, .Active = True}
        lPartyType.Save()
        ' The party type is deleted at the end: the shared database's other tests (010's new case screens) would require it.
        Try
            Dim lCase As cCase = NewCase()
            lCase.CaseTypeID = lCaseTypeID
            lCase.CourtType.CasePartyTypes.Refresh()
            Assert.Equal("Witness", lCase.MissingRequiredPartyTypes())

            lCase.CaseParties.CreateDefaultParties(False)
            Dim lWitness As cCaseParty = lCase.CaseParties.Single(Function(p) p.CasePartyType = "WIT")
            Assert.False(lCase.RequiredPartiesPresent)
            lWitness.PartyID = 1
            Assert.True(lCase.RequiredPartiesPresent)
        Finally
            lPartyType.Delete()
        End Try
    End Sub

    ''' <summary>Giving a charge a citation tells CitationAdded with it; taking it off tells CitationRemoved.</summary>
    <Fact>
    Public Sub ChargeTellsItsCitationAddedAndRemoved()
        Dim lCitation As New cCitation(_DL.DataBase, _DL.Globals)
        lCitation.Save()
        Dim lCharge As New cCaseCharge(_DL.DataBase, _DL.Globals)
        Dim lAdded As cCitation = Nothing
        Dim lRemoved As Boolean
        AddHandler lCharge.CitationAdded, Sub(s, e) lAdded = e.Citation
        AddHandler lCharge.CitationRemoved, Sub(s, d) lRemoved = True
        lCharge.CitationID = lCitation.CitationID
        Assert.Equal(lCitation.CitationID, lAdded.CitationID)
        Assert.False(lRemoved)
        lCharge.CitationID = 0
        Assert.True(lRemoved)
    End Sub

End Class
