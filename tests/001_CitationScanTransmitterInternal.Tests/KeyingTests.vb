' The keying job through the citation grid.
Imports System.Drawing
Imports System.Windows.Forms
Imports CitationScanTransmitterInternal
Imports CitationScanTransmitterInternal.Business
Imports Xunit

Partial Public Class ProgramTests

    ''' <summary>
    ''' Two citations are added to a new batch, so they sit in grid rows 1 and 2 below the header
    ''' row. A number keyed into column 4 of a row and committed with FinishEditing is written to
    ''' that row's cCitation. "12345671" carries the correct check digit 1 (the check digit of
    ''' "1234567"), so good becomes Valid. "12345672" differs only in that digit and leaves bad
    ''' invalid.
    ''' </summary>
    <Fact>
    Public Sub KeyingACitationNumberValidatesIt()
        Using host As New Form, grid As New CitationGrid
            grid.Connectionstring = ConnectionString
            host.Controls.Add(grid)
            host.Show()
            grid.StartNewBatch()
            Dim good As CitationScanTransmitter.Core.cCitation = bCitation.CreateCitation(Page())
            Dim bad As CitationScanTransmitter.Core.cCitation = bCitation.CreateCitation(Page())
            grid.AddCitation(good)
            grid.AddCitation(bad)
            For Each entry In {Tuple.Create(1, "12345671"), Tuple.Create(2, "12345672")}
                Assert.True(grid.cg.StartEditing(entry.Item1, 4))
                grid.cg.Editor.Text = entry.Item2
                Assert.True(grid.cg.FinishEditing())
            Next
            Assert.Equal("12345671", good.CitationNumber)
            Assert.True(good.Valid)
            Assert.False(bad.Valid)
        End Using
    End Sub

    <Fact>
    Public Sub KeyingANumberThatTheCourtHoldsMarksItDuplicate()
        ' A fresh number such as "Z1A2B" ("Z" and four upper-case hex characters) keeps rows left
        ' in tblCitation by earlier runs from matching.
        Dim number As String = "Z" & Guid.NewGuid.ToString("N").Substring(0, 4).ToUpper
        ' Stored as an upload stores it: the number apart from its check character.
        Dim cmd As Data.Common.DbCommand = CSTGlobal.Database.GetCommand("INSERT INTO tblCitation (CitationNumber, CheckDigit) VALUES (@Number, 'P')")
        cmd.Parameters.Add(CSTGlobal.Database.Param("@Number", number))
        CSTGlobal.Database.ExecuteNonQuery(cmd)
        Using host As New Form, grid As New CitationGrid
            grid.Connectionstring = ConnectionString
            host.Controls.Add(grid)
            host.Show()
            grid.StartNewBatch()
            grid.AddCitation(bCitation.CreateCitation(Page()))
            Assert.True(grid.cg.StartEditing(1, 4))
            ' The number is keyed with its 'P' check character, as in "Z1A2BP", but the row was
            ' stored without it, so the duplicate check has to compare the keyed number without
            ' that last character.
            grid.cg.Editor.Text = number & "P"
            Assert.True(grid.cg.FinishEditing())
            ' A duplicate is reported in the row's SkipReason column rather than by refusing the
            ' edit, since FinishEditing still returned True.
            Assert.Equal("Duplicate citation already exists", grid.cg.Rows(1)("SkipReason"))
        End Using
    End Sub

    <Fact>
    Public Sub AutoNumbersCountOnFromTheDigitsAndKeepTheLetters()
        Using host As New Form, grid As New CitationGrid
            grid.Connectionstring = ConnectionString
            host.Controls.Add(grid)
            host.Show()
            grid.StartNewBatch()
            Dim citations = {bCitation.CreateCitation(Page()), bCitation.CreateCitation(Page())}
            For Each c In citations
                grid.AddCitation(c)
            Next
            ' Auto-numbering starts from the selected row. With row 1 selected and "1AB" given,
            ' the digit part counts on row by row while "AB" stays, giving "1AB" then "2AB".
            grid.cg.Row = 1
            grid.SetAutoCitationNumber("1AB")
            Assert.Equal({"1AB", "2AB"}, citations.Select(Function(c) c.CitationNumber))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingACitationSelectsTheOneAboveIt()
        Using host As New Form, grid As New CitationGrid
            grid.Connectionstring = ConnectionString
            host.Controls.Add(grid)
            host.Show()
            grid.StartNewBatch()
            For i As Integer = 1 To 3
                grid.AddCitation(bCitation.CreateCitation(Page()))
            Next
            grid.cg.Row = 3
            grid.DeleteCitation()
            ' Three citations plus the header row make 4 rows; deleting row 3 leaves 3 and moves
            ' the selection up to row 2.
            Assert.Equal(3, grid.cg.Rows.Count)
            Assert.Equal(2, grid.cg.Row)
        End Using
    End Sub

End Class

' A citation uploaded with its batch carries the batch's agency, which
' citation entry in the court program reads as the citation's AgencyID.
Public Class CitationUploadAgencyTests

    ''' <summary>
    ''' A ProgramTests is built only so that its constructor configures the shared data layer and
    ''' logs in as admin before each test here; the instance is then dropped.
    ''' </summary>
    Public Sub New()
        Dim setup As New ProgramTests
    End Sub

    <Fact>
    Public Sub UploadingACitationStoresItsBatchsAgency()
        Dim batch As CitationScanTransmitter.Core.cBatch = bBatch.CreateBatch("SO", "clerk", 0, 0, False, True)
        Dim c As New CitationScanTransmitter.Core.cCitation With {.CitationNumber = "AG" & Guid.NewGuid.ToString("N").Substring(0, 8)}
        batch.Citations.Add(c)
        bBatch.UploadBatch(batch)
        ' UploadBatch has set c.CitationID, which this lookup uses to follow the stored AgencyID
        ' to its party code.
        Dim cmd As Data.Common.DbCommand = CSTGlobal.Database.GetCommand("SELECT p.PartyCode FROM tblCitation c JOIN tblParty p ON p.PartyID = c.AgencyID WHERE c.CitationID = @CitationID")
        cmd.Parameters.Add(CSTGlobal.Database.Param("@CitationID", c.CitationID))
        Assert.Equal("SO", CStr(CSTGlobal.Database.ExecuteScalar(cmd)))
    End Sub

End Class
