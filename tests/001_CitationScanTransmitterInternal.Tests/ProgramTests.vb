' Tests of the transmitter program's jobs, through its own forms and controls, against the SQL
' Server stand-in (Court.sql and 016's Schema/CitationScanTransmitter.sql loaded; COURT_TEST_DB,
' else 127.0.0.1:1433), the image web service stand-in (127.0.0.1:8730) and the stand-in scanner.
Imports System.Drawing
Imports System.Windows.Forms
Imports CitationScanTransmitter.Core
Imports CitationScanTransmitterInternal
Imports CitationScanTransmitterInternal.Business
Imports Xunit

Partial Public Class ProgramTests

    ''' <summary>
    ''' COURT_TEST_DB overrides the built-in connection string when set. The two-argument If falls
    ''' back only when the variable is Nothing, so a variable set to an empty string is used as it
    ''' is.
    ''' </summary>
    Private Shared ReadOnly ConnectionString As String = If(Environment.GetEnvironmentVariable("COURT_TEST_DB"), "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with the data layer
    ''' connected through a connection-string setting and admin logged in. ConfigureDataLayer must
    ''' return True or the test fails here.
    ''' </summary>
    Public Sub New()
        Dim setting As New FENRIZALib.FENRIZAAppSetting With {.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.ConnectionString, .UrlOrConnectionString = ConnectionString}
        Assert.True(CSTGlobal.ConfigureDataLayer(setting))
        CSTGlobal.DataLayer.LoginUser("admin", "admin", True, False, False)
    End Sub

    ''' <summary>
    ''' Returns a new blank white 60 by 40 bitmap on each call, used as a scanned page, a citation
    ''' image and a signature.
    ''' </summary>
    Friend Shared Function Page() As Image
        Dim bmp As New Bitmap(60, 40)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub ConnectingTakesTheDefaultSettingsGroupAndRefusesWebServiceSettings()
        ' Connecting with a connection string picks the "BAY" settings group and shares one
        ' database object between the data layer and CSTModule.
        Assert.Equal("BAY", CSTGlobal.DataLayer.SettingsGroup)
        Assert.Same(CSTGlobal.DataLayer.DataBase, CSTModule.Database)
        Dim ws As New FENRIZALib.FENRIZAAppSetting With {.ItemType = FENRIZALib.FENRIZAAppSetting.FENRIZAAppSettingItemTypes.WS, .UrlOrConnectionString = "http://127.0.0.1/"}
        ' The refusal is told to the user in a message box, which is answered here.
        Dim caption As String = Nothing
        ' ConfigureDataLayer shows its refusal in a message box and waits. The timer's ticks run
        ' while that box pumps messages; they record its caption and close it with OK so that the
        ' call can return False.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
                                       caption = f.Text
                                       f.DialogResult = DialogResult.OK
                                   Next
                               End Sub
            t.Start()
            Assert.False(CSTGlobal.ConfigureDataLayer(ws))
        End Using
        Assert.Equal("Configuration Error", caption)
    End Sub

    <Fact>
    Public Sub CreatingABatchOffersTheAgencyAndBranch()
        Using frm As New frmCreateBatch
            frm.Show()
            Assert.Equal("SO", frm.SelectedAgency.PartyCode)
            Assert.Equal("MAIN", frm.SelectedBranch.CountyBranchCode)
        End Using
    End Sub

    <Fact>
    Public Sub CreatingABatchWithOfficersShowsTheOfficersBesideTheOnlyAgency()
        CSTGlobal.Globals.Settings.Add(New FENRIZA.Court.Business.cSetting With {.SettingKey = "CSTSelectOfficer", .SettingValue = "True"})
        Using frm As New frmCreateBatch
            frm.Show()
            Assert.Equal("SO", frm.SelectedAgency.PartyCode)
            ' With officer selection turned on in the in-memory settings, both of these
            ' split-container panels stay expanded.
            Assert.False(frm.spMainHorizontal.Panel1Collapsed)
            Assert.False(frm.splitTopAgyAndOff.Panel2Collapsed)
        End Using
    End Sub

    <Fact>
    Public Sub ScanningHandsOnEachPageOfTheScanner()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "cstscan-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        For i As Integer = 1 To 2
            Page().Save(IO.Path.Combine(folder, "page" & i & ".tif"), Imaging.ImageFormat.Tiff)
        Next
        Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", folder)
        Dim sizes As New List(Of Size)
        Using s As New Scan()
            ' PageScanned is raised once for each page file in the folder, so the two 60 by 40
            ' pages give two sizes.
            AddHandler s.PageScanned, Sub(img, e) sizes.Add(img.Size)
            Assert.True(s.ScanDocument(False, False))
        End Using
        Assert.Equal({New Size(60, 40), New Size(60, 40)}, sizes)
    End Sub

    <Fact>
    Public Sub UploadingCreatesTheBatchAndSendsItsCitations()
        Dim batch As CitationScanTransmitter.Core.cBatch = bBatch.CreateTempBatch("SO", "clerk", 0, 0, False, True)
        Dim c As CitationScanTransmitter.Core.cCitation = bCitation.CreateCitation(Page())
        c.CitationNumber = "UP" & Guid.NewGuid.ToString("N").Substring(0, 8)
        batch.Citations.Add(c)
        Dim summary As CitationScanTransmitter.Core.cBatchSummary = Nothing
        ' frmUploadBatch, shown modally, creates the batch in the database, uploads its citations
        ' and raises Complete with the summary, then closes with OK. The batch object gets its new
        ' BatchID and a ScanCompleteDate equal to the summary's UploadDate.
        Using u As New frmUploadBatch(batch)
            AddHandler u.Complete, Sub(s, errors) summary = s
            Assert.Equal(DialogResult.OK, u.ShowDialog())
        End Using
        Assert.True(batch.BatchID > 0)
        Assert.Equal(batch.BatchID, summary.BatchID)
        Assert.Equal(summary.UploadDate, batch.ScanCompleteDate)
        ' Reading back with a cBatch that holds only the BatchID shows that the upload stored the
        ' one citation.
        Assert.Equal(c.CitationNumber, bBatch.GetCitationsForBatch(New CitationScanTransmitter.Core.cBatch With {.BatchID = batch.BatchID}).Citations.Single().CitationNumber)
    End Sub
End Class
