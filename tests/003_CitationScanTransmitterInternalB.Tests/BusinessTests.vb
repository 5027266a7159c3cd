' Tests of the transmitter's business objects. The upload runs against the SQL Server stand-in
' (Court.sql and 016's Schema/CitationScanTransmitter.sql loaded; COURT_TEST_DB, else
' 127.0.0.1:1433) and the image web service stand-in that the setting points at (127.0.0.1:8730).
Imports System.Drawing
Imports CitationScanTransmitter.Core
Imports CitationScanTransmitterInternal.Business

Imports Xunit

Public Class BusinessTests

    ''' <summary>
    ''' Makes solid gray pages of a chosen shade, so that each page's bytes differ and the read-back
    ''' comparison can tell the pages apart.
    ''' </summary>
    Private Shared Function Page(ByVal shade As Integer) As Image
        Dim bmp As New Bitmap(40, 20)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.FromArgb(shade, shade, shade))
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub BatchUploadedToTheImageService()
        Dim lConnection As String = Environment.GetEnvironmentVariable("COURT_TEST_DB")
        If String.IsNullOrEmpty(lConnection) Then lConnection = "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1"
        ' The test builds its own CourtDataLayer and points CSTModule's shared Database and
        ' Globals at it, with the "BAY" settings group. The data layer is disposed when the test
        ' ends.
        Using dl As New FENRIZA.Court.Business.CourtDataLayer(True, lConnection, False, 0)
            dl.SettingsGroup = "BAY"
            CSTModule.Database = dl.DataBase
            CSTModule.Globals = dl.Globals

            Dim batch As cBatch = bBatch.CreateTempBatch("UPL", "clerk", 0, 0, False, True)
            Dim first As cCitation = bCitation.CreateCitation(Page(10))
            bCitation.AddCitationImage(first, Page(200))
            Dim second As cCitation = bCitation.CreateCitation(Page(90))
            ' The expected pages are copied before upload: the first citation's two (shades 10 and
            ' 200), then the second's one (shade 90), three byte arrays in all.
            Dim pages As New List(Of Byte())(first.Citation)
            pages.AddRange(second.Citation)
            first.CitationNumber = "U" & Guid.NewGuid.ToString("N").Substring(0, 9)
            second.CitationNumber = "U" & Guid.NewGuid.ToString("N").Substring(0, 9)
            batch.Citations.AddRange({first, second})

            ' Before UploadBatch runs, the temporary batch takes the BatchID of a batch created in
            ' the database for the same agency and creator.
            batch.BatchID = bBatch.CreateBatch(batch.Agency, batch.CreateBy, 0, 0, False, True).BatchID
            Dim summary As cBatchSummary = bBatch.UploadBatch(batch)

            Assert.Equal(batch.BatchID, summary.BatchID)
            Assert.NotEqual(Date.MinValue, summary.UploadDate)
            Assert.Equal({first.CitationNumber, second.CitationNumber}, summary.Citations.Select(Function(c) c.CitationNumber))
            Assert.True(summary.Citations.All(Function(c) c.Uploaded))

            Dim readBack As cBatch = bBatch.GetCitationsForBatch(New cBatch With {.BatchID = batch.BatchID})
            Assert.Equal({first.CitationNumber, second.CitationNumber}, readBack.Citations.Select(Function(c) c.CitationNumber))
            ' Read back, the citations keep their order and their page bytes match the three
            ' arrays sent, with the first citation counting 2 pages.
            Assert.Equal(pages, readBack.Citations.SelectMany(Function(c) c.Citation))
            Assert.Equal(2, readBack.Citations(0).PageCount)
            Assert.True(CSTModule.CasesCreated(readBack) = False)
        End Using
    End Sub

    <Fact>
    Public Sub CheckDigitIsTheWeightedSumModuloEleven()
        ' The check digit of "1234567" is 1, so "12345671" validates and "12345672", wrong only in
        ' its last digit, does not. A 4-character number fails ValidateCitationNumber1.
        Assert.Equal(1, bCitation.GetCheckDigit("1234567"))
        Assert.True(bCitation.ValidateCitationNumber("12345671"))
        Assert.False(bCitation.ValidateCitationNumber("12345672"))
        ' Letters count as their two-digit place in the alphabet; a remainder of 0 or 10 needs "X".
        Assert.Equal(bCitation.GetCheckDigit("00000001"), bCitation.GetCheckDigit("000000A"))
        Assert.False(bCitation.ValidateCitationNumber1("1234"))
    End Sub

    <Fact>
    Public Sub PredipodNumbersEndInPOrEWithABase36Body()
        ' The last character must be an upper-case P or E. "12ap" fails on its lower-case ending,
        ' "12#P" on a character outside 0-9 and A-Z, and "1234567AP" on its length, though "12AP"
        ' passes.
        Assert.True(bCitation.ValidateCitationNumber2("12AP"))
        Assert.True(bCitation.ValidateCitationNumber2("12AE"))
        Assert.False(bCitation.ValidateCitationNumber2("12ap"))
        Assert.False(bCitation.ValidateCitationNumber2("12#P"))
        Assert.False(bCitation.ValidateCitationNumber2("1234567AP"))
    End Sub

    <Fact>
    Public Sub PredipodNumbersMayBeKeyedWithDashesAndSpaces()
        Assert.True(bCitation.ValidateCitationNumber2("12-A P"))
        ' Dashes and spaces are allowed, and a lower-case letter passes in the body ("1a-2P")
        ' though not as the final P or E.
        Assert.True(bCitation.ValidateCitationNumber2("1a-2P"))
    End Sub

    <Fact>
    Public Sub ABatchIsValidWhenItHasCitationsAndAllAreValid()
        Dim batch As New cBatch
        ' An empty batch is not valid, and one invalid citation makes the whole batch invalid.
        Assert.False(bBatch.Valid(batch))
        batch.Citations.Add(New cCitation With {.Valid = True})
        Assert.True(bBatch.Valid(batch))
        batch.Citations.Add(New cCitation With {.Valid = False})
        Assert.False(bBatch.Valid(batch))
    End Sub

    <Fact>
    Public Sub CasesAreCreatedOnceACitationHasACaseNumberOtherThanPending()
        Dim batch As New cBatch
        ' " Pending " with spaces still counts as pending; only a case number such as "TR-1" makes
        ' cases count as created.
        batch.Citations.Add(New cCitation With {.CaseNumber = " Pending "})
        Assert.False(CSTModule.CasesCreated(batch))
        batch.Citations.Add(New cCitation With {.CaseNumber = "TR-1"})
        Assert.True(CSTModule.CasesCreated(batch))
    End Sub

    <Fact>
    Public Sub SummaryListsTheUploadedCitationsNumbered()
        Dim summary As New cBatchSummary With {.BatchID = 12, .Agency = "AG", .Sequence = 3}
        summary.Citations.Add(New cCitationSummary("A1", True))
        Dim text As String = bSummary.Text(summary, True)
        Assert.StartsWith("BATCH ID: 12" & vbNewLine & "AGENCY: AG" & vbNewLine & "SEQUENCE: 3", text)
        ' Each citation line starts with its position, " 1.", followed by spaces and then the
        ' citation number.
        Assert.Contains(" 1.             A1" & vbNewLine, text)
    End Sub
End Class
