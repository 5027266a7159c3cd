' The login and open-batch jobs through the program's own forms.
Imports System.Windows.Forms
Imports CitationScanTransmitterInternal
Imports CitationScanTransmitterInternal.Business
Imports Xunit

Partial Public Class ProgramTests

    ''' <summary>
    ''' The login form is driven as a user would drive it: the password is typed and DoLogin is
    ''' called. The timer's ticks can run only while DoLogin is still pumping messages. Finding and
    ''' closing the open frmMain from a tick both shows that the main window was opened and lets
    ''' DoLogin return.
    ''' </summary>
    <Fact>
    Public Sub LoggingInPreloadsTheListsAndOpensTheMainWindow()
        ' The login reads the settings file at its base directory & the file name. Under xunit the
        ' base directory has no closing separator, which gives a name that only tests use; a user
        ' copy of that name, left by another test, would be read first and is removed.
        Dim settingsPath As String = AppDomain.CurrentDomain.BaseDirectory & "FENRIZAAppSettings.config"
        Dim beside As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FENRIZAAppSettings.config")
        ' The copy keeps the shipped settings but replaces each "Data Source=" value, up to the
        ' next '<' that ends its XML text, with the whole test connection string, so the login
        ' reaches the test database.
        IO.File.WriteAllText(settingsPath, Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(beside), "Data Source=[^<]*", ConnectionString))
        ' When the two paths are the same, the file just written is the one read and no user copy
        ' is deleted.
        If settingsPath <> beside Then IO.File.Delete(FENRIZALib.FENRIZAAppSettings.UserPath(settingsPath))
        Dim main As frmMain = Nothing
        Using login As New frmLogin, t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   main = Application.OpenForms.OfType(Of frmMain).FirstOrDefault
                                   If main IsNot Nothing Then main.Close()
                               End Sub
            login.Show()
            login.PasswordTextBox.Text = "admin"
            t.Start()
            login.DoLogin()
        End Using
        Assert.NotNull(main)
        ' PreLoadComplete and CurrentUser are shared state in CSTGlobal that the login leaves
        ' behind for these checks.
        Assert.True(CSTGlobal.PreLoadComplete)
        Assert.Equal("admin", CSTGlobal.DataLayer.CurrentUser.UserLogin)
    End Sub

    ''' <summary>
    ''' The batch is created first so that the search under Show All has a row whose batchid column
    ''' equals its BatchID; Single fails if the grid lists it none or more than once.
    ''' </summary>
    <Fact>
    Public Sub OpeningABatchShowsItInTheBatchPanel()
        Dim created As CitationScanTransmitter.Core.cBatch = bBatch.CreateBatch("SO", "clerk", 0, 0, False, False)
        Using frm As New frmOpenBatch, info As New BatchInfo
            frm.Show()
            frm.rdoShowAll.Checked = True
            frm.btnSearch.PerformClick()
            Dim row As C1.Win.C1FlexGrid.Row = frm.cg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) created.BatchID.Equals(r("batchid")))
            frm.cg.Select(row.Index, 1)
            ' OnMouseDoubleClick is protected, so reflection raises the grid's double-click. The
            ' form answers it by taking the selected row as its Batch and setting DialogResult to
            ' OK.
            GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.cg, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            info.SetCheckToAllowOfficerToSign(Function() True)
            info.SetCheckToAllowMagistrateToSign(Function() True)
            info.Batch = bBatch.GetCitationsForBatch(frm.Batch)
            Assert.Equal(created.BatchID.ToString, info.lblBatchID.Text)
            ' Nothing has been scanned into the new batch, so the panel shows "NOT COMPLETE" in
            ' place of a scan completion date.
            Assert.Equal("NOT COMPLETE", info.lblScanCompleteDate.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A random officer id from 100000 to 999999 is meant to have no waiting citations, so asking
    ''' for an e-citation batch for it first returns BatchID 0. After one citation with
    ''' ECitationSkip 0 is stored for that officer, the same call builds an e-citation batch that
    ''' holds exactly that citation. Its number is "E" followed by the officer id, e.g. "E123456".
    ''' </summary>
    <Fact>
    Public Sub AnECitationBatchTakesTheOfficersWaitingCitationsAndNeedsOne()
        Dim officer As Integer = New Random().Next(100000, 999999)
        Assert.Equal(0, bBatch.CreateBatch("SO", "clerk", 0, officer, True, False).BatchID)
        Dim cmd As Data.Common.DbCommand = CSTGlobal.Database.GetCommand("INSERT INTO tblCitation (CitationNumber, OfficerID, ECitationSkip) VALUES (@Number, @OfficerID, 0)")
        cmd.Parameters.Add(CSTGlobal.Database.Param("@Number", "E" & officer))
        cmd.Parameters.Add(CSTGlobal.Database.Param("@OfficerID", officer))
        CSTGlobal.Database.ExecuteNonQuery(cmd)
        Dim batch As CitationScanTransmitter.Core.cBatch = bBatch.CreateBatch("SO", "clerk", 0, officer, True, False)
        Assert.True(batch.ECitationBatch)
        Assert.Equal("E" & officer, bBatch.GetCitationsForBatch(batch).Citations.Single().CitationNumber)
    End Sub

    <Fact>
    Public Sub ANewBatchEmptiesTheTargetCountAndNoLongerHoldsItsCitationsToIt()
        ' The folder named by DRARIVAN_SCANNER holds two blank TIFF pages, which the scanner hands
        ' on when the scan tool runs.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "cstcount-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(folder)
        For i As Integer = 1 To 2
            Page().Save(IO.Path.Combine(folder, "page" & i & ".tif"), Drawing.Imaging.ImageFormat.Tiff)
        Next
        Environment.SetEnvironmentVariable("DRARIVAN_SCANNER", folder)
        Using main As New frmMain, t As New Timer With {.Interval = 200}
            main.Show()
            main.txtTargetCount.Text = "3"
            ' OnValidating is protected, so reflection raises the Validating event that takes the
            ' target count of 3, as leaving the box would.
            GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.txtTargetCount, {New System.ComponentModel.CancelEventArgs})
            ' While the new-batch tool runs, each tick presses OK on every open frmCreateBatch.
            ' ToList copies the list first, because pressing OK can close a form and change
            ' Application.OpenForms during the loop.
            AddHandler t.Tick, Sub()
                                   For Each f As frmCreateBatch In Application.OpenForms.OfType(Of frmCreateBatch).ToList
                                       f.btnOK.PerformClick()
                                   Next
                               End Sub
            t.Start()
            main.utmMain.Tools("newbatch").PerformClick()
            t.Stop()
            ' Starting a new batch clears the target count, so the page scanned next is not
            ' counted against the 3 set above.
            Assert.Equal("", main.txtTargetCount.Text)
            main.utmMain.Tools("scanpage").PerformClick()
            ' A count is shown against a target count only.
            Assert.Equal("Citations", main.ugbCitations.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Officer selection and sworn magistrates are turned on in the in-memory settings. The batch
    ''' is signed as officer first, then the magistrate-signature button is pressed as a magistrate
    ''' user created by this test. The panel raising ShowCitationImage and a stored magistrate
    ''' signature both follow from signing in that order.
    ''' </summary>
    <Fact>
    Public Sub TheMagistrateSigningAfterTheOfficerShowsTheCitationAgain()
        For Each key As String In {"CSTSelectOfficer", "CSTAllowSwornMagistrate"}
            CSTGlobal.Globals.Settings.Add(New FENRIZA.Court.Business.cSetting With {.SettingKey = key, .SettingValue = "True"})
        Next
        Dim signature As Byte()
        Using ms As New IO.MemoryStream
            ' A blank 60 by 40 page saved as BMP bytes serves as both the officer's and the
            ' magistrate's signature.
            Page().Save(ms, Drawing.Imaging.ImageFormat.Bmp)
            signature = ms.ToArray
        End Using
        ' The magistrate's stored signature is taken, so no pad is asked for. The magistrate is a user
        ' of this test's own, as the administrator's signature is set and cleared by 010's tests.
        Dim login As String = "MAG" & New Random().Next(100000, 999999)
        Dim cmd As Data.Common.DbCommand = CSTGlobal.Database.GetCommand("INSERT INTO tblParty (PartyCode, PrimaryPartyType, UserLogin, UserGUID, UserRoleID, UserActive, Active, CreateDate, Signature) VALUES (@Login, 'USER', @Login, 0, 1, 1, 1, GETDATE(), @Signature)")
        cmd.Parameters.Add(CSTGlobal.Database.Param("@Login", login))
        cmd.Parameters.Add(CSTGlobal.Database.Param("@Signature", signature))
        CSTGlobal.Database.ExecuteNonQuery(cmd)
        ' Logging in as the inserted user, after the constructor's admin login, makes it the
        ' current user whose stored signature the panel takes.
        CSTGlobal.DataLayer.LoginUser(login, "", True, False, True)
        Dim batch As CitationScanTransmitter.Core.cBatch = bBatch.CreateBatch("SO", "clerk", 0, 0, False, False)
        ' The officer's signature is stored before the panel loads the batch, so the magistrate
        ' signs second.
        bBatch.UpdateOfficerSignature(batch.BatchID, signature)
        Dim shown As Boolean = False
        Using host As New Form, info As New BatchInfo
            host.Controls.Add(info)
            host.Show()
            info.SetCheckToAllowOfficerToSign(Function() True)
            info.SetCheckToAllowMagistrateToSign(Function() True)
            AddHandler info.ShowCitationImage, Sub() shown = True
            info.Batch = bBatch.GetCitationsForBatch(batch)
            info.btnMagSig.PerformClick()
        End Using
        Assert.True(shown)
        Assert.NotNull(bBatch.GetMagistrateSignature(batch.BatchID))
    End Sub

End Class

' The transmitter's screens as its own main window opens them.
Public Class ECitationBatchTests

    ''' <summary>
    ''' As in CitationUploadAgencyTests, a ProgramTests is built only to configure the data layer
    ''' and log in as admin, then dropped.
    ''' </summary>
    Public Sub New()
        Dim setup As New ProgramTests
    End Sub

    ''' <summary>
    ''' Through the main window, the open-batch tool picks the e-citation batch and the delete tool
    ''' excludes its only citation, with a timer answering each dialog these tools open. The reason
    ''' typed into the exclusion prompt ends up in the grid's Skip Reason column, column 16 of row
    ''' 1.
    ''' </summary>
    <Fact>
    Public Sub ExcludingAnECitationShowsItsReasonUnderSkipReason()
        Dim officer As Integer = New Random().Next(100000, 999999)
        Dim cmd As Data.Common.DbCommand = CSTGlobal.Database.GetCommand("INSERT INTO tblCitation (CitationNumber, OfficerID, ECitationSkip) VALUES (@Number, @OfficerID, 0)")
        cmd.Parameters.Add(CSTGlobal.Database.Param("@Number", "E" & officer))
        cmd.Parameters.Add(CSTGlobal.Database.Param("@OfficerID", officer))
        CSTGlobal.Database.ExecuteNonQuery(cmd)
        Dim batch As CitationScanTransmitter.Core.cBatch = bBatch.CreateBatch("SO", "clerk", 0, officer, True, False)
        Using main As New frmMain, t As New Timer With {.Interval = 100}
            main.Show()
            ' Open Batch picks the batch; Delete Citation is answered Yes and given a reason.
            AddHandler t.Tick, Sub()
                                   ' Each tick handles every visible form other than the main
                                   ' window. ToList copies the list because answering a form can
                                   ' close it while the loop runs.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot main AndAlso x.Visible).ToList
                                       If TypeOf f Is frmOpenBatch Then
                                           Dim frm As frmOpenBatch = CType(f, frmOpenBatch)
                                           frm.rdoShowAll.Checked = True
                                           frm.btnSearch.PerformClick()
                                           frm.cg.Select(frm.cg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) batch.BatchID.Equals(r("batchid"))).Index, 1)
                                           GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.cg, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
                                       ElseIf f.GetType.Name = "MessageBoxForm" Then
                                           f.DialogResult = DialogResult.Yes
                                       Else
                                           GetAll(f).OfType(Of TextBox).First.Text = "Duplicate ticket"
                                           GetAll(f).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                       End If
                                   Next
                               End Sub
            t.Start()
            main.utmMain.Tools("openbatch").PerformClick()
            main.utmMain.Tools("delete").PerformClick()
            t.Stop()
            ' ECitationGrid1 is a non-public field of frmMain, read by reflection to reach the
            ' e-citation grid.
            Dim grid As ECitationGrid = CType(GetType(frmMain).GetField("ECitationGrid1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), ECitationGrid)
            Assert.Equal("Skip Reason", grid.cg.Cols(16).Caption)
            Assert.Equal("Duplicate ticket", grid.cg(1, 16))
            Assert.Equal("", CStr(grid.cg(1, 14)))
        End Using
    End Sub

    <Fact>
    Public Sub AnECitationBatchNamesEachCitationsOfficerAndCharge()
        Dim officer As CitationScanTransmitter.Core.cParty = bParty.GetOfficers().First(Function(p) p.PartyCode = "OFF1")
        Dim number As String = "E" & New Random().Next(100000, 999999)
        ' INSERT ... SELECT stores one citation for each statute numbered 316.193. If there is
        ' none, or there are several, the Single below throws.
        Dim cmd As Data.Common.DbCommand = CSTGlobal.Database.GetCommand("INSERT INTO tblCitation (CitationNumber, OfficerID, StatuteID, ECitationSkip) SELECT @Number, @OfficerID, StatuteID, 0 FROM tblStatute WHERE StatuteNumber = '316.193'")
        cmd.Parameters.Add(CSTGlobal.Database.Param("@Number", number))
        cmd.Parameters.Add(CSTGlobal.Database.Param("@OfficerID", officer.PartyID))
        CSTGlobal.Database.ExecuteNonQuery(cmd)
        Dim batch As CitationScanTransmitter.Core.cBatch = bBatch.CreateBatch("SO", "clerk", 0, officer.PartyID, True, False)
        Dim c As CitationScanTransmitter.Core.cCitation = bBatch.GetCitationsForBatch(batch).Citations.Single(Function(x) x.CitationNumber = number)
        ' The batch's citation carries the officer's name and the statute's number and charge
        ' text, filled in from the OfficerID and StatuteID stored above.
        Assert.Equal({"Deputy Smith", "316.193", "Driving under the influence"}, {c.Officer, c.Statute, c.Charge})
    End Sub

    ''' <summary>
    ''' Builds a depth-first list of all controls under c, each child followed by everything inside
    ''' it, so text boxes and buttons nested in panels are found.
    ''' </summary>
    Private Shared Function GetAll(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(GetAll(x)))
    End Function

End Class
