' Checks cCitation's age against the statute minimum, the change events raised by its page count
' and case number, and what Dispose leaves of its page list. Each test builds its own citation, so
' the tests share no state.
Imports CitationScanTransmitter.Core
Imports Xunit

Public Class CitationTests

    <Fact>
    Public Sub AgeCountsYearsBetweenBirthAndViolation()
        ' Born 1 June 1990 and cited 1 March 2020, the person has not yet had a birthday that
        ' year, so the age is 29, not 30. A minimum of 21 is met, and a minimum of 31 is not.
        Dim c As New cCitation With {.DOB = New Date(1990, 6, 1), .ViolationDate = New Date(2020, 3, 1), .MinAgeRequired = 21}
        Assert.Equal(29, c.Age())
        Assert.False(c.UnderStatuteAge())
        c.MinAgeRequired = 31
        Assert.True(c.UnderStatuteAge())
    End Sub

    <Fact>
    Public Sub AgeIsZeroWhenADateIsMissing()
        Dim c As New cCitation With {.DOB = New Date(1990, 6, 1), .MinAgeRequired = 16}
        Assert.Equal(0, c.Age())
        Assert.True(c.UnderStatuteAge())
    End Sub

    <Fact>
    Public Sub PageCountAndCaseNumberRaiseTheirEventsOnlyOnAChange()
        Dim c As New cCitation()
        Dim pages = 0, cases = 0
        AddHandler c.PageCountChanged, Sub(s, e) pages += 1
        AddHandler c.CaseNumberChanged, Sub(s, e) cases += 1
        c.PageCount = 2
        c.PageCount = 2
        c.CaseNumber = "tr-100"
        c.CaseNumber = "TR-100"
        Assert.Equal(1, pages)
        Assert.Equal(1, cases)
        Assert.Equal("tr-100", c.CaseNumber)
    End Sub

    <Fact>
    Public Sub DisposeDropsThePages()
        Dim c As New cCitation()
        c.Citation.Add(New Byte() {1, 2})
        c.Dispose()
        Assert.Null(c.Citation)
    End Sub
End Class
