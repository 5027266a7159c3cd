' The login and open-batch jobs through the program's own forms.
Imports System.Windows.Forms
Imports CitationScanTransmitterInternal
Imports CitationScanTransmitterInternal.Business
Imports Xunit

Partial Public Class ProgramTests

    <Fact>
    Public Sub LoggingInPreloadsTheListsAndOpensTheMainWindow()
        ' The login reads the settings file at its base directory & the file name. Under xunit the
        ' base directory has no closing separator, which gives a name that only tests use; a user
        ' copy of that name, left by another test, would be read first and is removed.
        Dim settingsPath As String = AppDomain.CurrentDomain.BaseDirectory & "FENRIZAAppSettings.config"
        Dim beside As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FENRIZAAppSettings.config")
        IO.File.WriteAllText(settingsPath, Text.RegularExpressions.Regex.Replace(IO.File.ReadAllText(beside), "Data Source=[^<]*", ConnectionString))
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
        Assert.True(CSTGlobal.PreLoadComplete)
        Assert.Equal("admin", CSTGlobal.DataLayer.CurrentUser.UserLogin)
    End Sub

    <Fact>
    Public Sub OpeningABatchShowsItInTheBatchPanel()
        Dim created As CitationScanTransmitter.Core.cBatch = bBatch.CreateBatch("SO", "clerk", 0, 0, False, False)
        Using frm As New frmOpenBatch, info As New BatchInfo
            frm.Show()
            frm.rdoShowAll.Checked = True
            frm.btnSearch.PerformClick()
            Dim row As C1.Win.C1FlexGrid.Row = frm.cg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Single(Function(r) created.BatchID.Equals(r("batchid")))
            frm.cg.Select(row.Index, 1)
            GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.cg, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            info.SetCheckToAllowOfficerToSign(Function() True)
            info.SetCheckToAllowMagistrateToSign(Function() True)
            info.Batch = bBatch.GetCitationsForBatch(frm.Batch)
            Assert.Equal(created.BatchID.ToString, info.lblBatchID.Text)
            Assert.Equal("NOT COMPLETE", info.lblScanCompleteDate.Text)
        End Using
    End Sub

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

End Class
