' Tests of the sentencing and charge members that 010 calls of the business library
' (022_FENRIZACourtBusiness/src/Sentencing/) against the SQL Server stand-in, through the
' fixture of BusinessTests.vb.
Imports FENRIZA.Court.Business

Public Class ChargeAndSentencingTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    ''' <summary>
    ''' Charges get counts 1 to pCount and are saved together, so each has a CaseChargeID.
    ''' </summary>
    Private Function NewCaseWithCharges(ByVal pCount As Integer) As cCase
        Dim lCase As New cCase(_DL.DataBase, _DL.Globals) With {.CaseNumber = "S-" & Guid.NewGuid.ToString("N").Substring(0, 12), .CourtTypeID = 1}
        lCase.Save()
        For i As Integer = 1 To pCount
            lCase.CaseCharges.CreateNew().ChargeCount = i
        Next
        lCase.CaseCharges.Save()
        Return lCase
    End Function

    <Fact>
    Public Sub SynchronizeSentencingKeepsOneSentenceOfTheImposedDateWithTheChargesTerms()
        ' A new charge has no sentence yet.
        Dim lCharge As cCaseCharge = NewCaseWithCharges(1).CaseCharges.Items(0)
        Assert.False(lCharge.HasSentencing)
        lCharge.SentenceImposedDate = New Date(2026, 3, 2)
        lCharge.MaxConfinementDays = 30
        lCharge.CountyOfSupervision = "12"
        lCharge.Save()
        lCharge.CaseChargeSentenceProvisions.EditSentenceProvisions(New Specialized.NameValueCollection From {{"P1", "One"}})
        lCharge.SynchronizeSentencing()
        ' The second synchronization must update the same sentence rather than add one;
        ' Assert.Single and the value 45 show this.
        lCharge.MaxConfinementDays = 45
        lCharge.SynchronizeSentencing()

        Dim lSentences As New cCaseChargeSentences(_DL.DataBase)
        lSentences.LoadByFieldValue("CaseChargeID", lCharge.CaseChargeID)
        Dim lSentence As cCaseChargeSentence = Assert.Single(lSentences)
        Assert.Equal(45, lSentence.MaxConfinementDays)
        ' The county, set as the string "12", is stored as the number 12.
        Assert.Equal(12, lSentence.CountyOfSupervision)
        Assert.Equal({"P1"}, lSentence.CaseChargeSentenceSentenceProvisions.Select(Function(p) p.SentenceProvision).ToArray)
    End Sub

    <Fact>
    Public Sub ChargeCountMovesSwapWithTheNeighbourAndStopAtTheEnds()
        Dim lCase As cCase = NewCaseWithCharges(2)
        Dim lFirst As cCaseCharge = lCase.CaseCharges.GetChargeByCount(1)
        ' Count 1 cannot go lower. Moving it up swaps it with count 2, so the other charge now
        ' holds 1, and at the top it cannot go higher.
        Assert.False(lFirst.DecreaseChargeCount())
        Assert.True(lFirst.IncreaseChargeCount())
        Assert.Equal(2, lFirst.ChargeCount)
        Assert.Equal(1, lCase.CaseCharges.GetChargeByCount(1).ChargeCount)
        Assert.NotSame(lFirst, lCase.CaseCharges.GetChargeByCount(1))
        Assert.False(lFirst.IncreaseChargeCount())
    End Sub

    <Fact>
    Public Sub AnArrestingCaseNumberInUseIsReportedOnlyForOtherCases()
        Dim lCase As cCase = NewCaseWithCharges(1)
        Dim lNumber As String = "A-" & Guid.NewGuid.ToString("N").Substring(0, 8)
        lCase.CaseCharges.Items(0).ArrestingCaseNumber = lNumber
        lCase.CaseCharges.Items(0).Save()
        ' The result lists cases other than the given CaseID that use the number; 0 excludes none,
        ' the case's own ID excludes itself, and an empty number reports nothing.
        Assert.Contains(lCase.CaseNumber, cCaseCharge.CheckArrestingCaseNumber(lNumber, 0).ToString)
        Assert.Equal(0, cCaseCharge.CheckArrestingCaseNumber(lNumber, lCase.CaseID).Length)
        Assert.Equal(0, cCaseCharge.CheckArrestingCaseNumber("", 0).Length)
    End Sub

End Class
