' Word forms from document templates: the Print menu's query whose template the Word form fills
' with the case's fields and files on the case when completed, and Admin's template editor.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

''' <summary>
''' Tests in one xUnit collection run one after another, never in parallel, so they can share the
''' fixture, the global query and template data, Application.OpenForms and My.Forms' default main
''' window.
''' </summary>
<Collection("Court")>
Public Class WordFormsTests

    <Fact>
    Public Sub TheNoticeIsFilledWithEachCasesFieldsAndFiledOnTheCase()
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("NoticeToAppear", "Report")
        ' The Word form is shown over frmMain's default instance, which the program starts as its main window.
        Dim lForms As Object = GetType(frmMain).Assembly.GetType("FENRIZA.Court.Windows.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        ' Writing the private backing field of My.Forms makes the default frmMain instance the
        ' test's already-running main form, so PrintReport is not given a fresh frmMain.
        lForms.GetType.GetField("m_frmMain").SetValue(lForms, CaseSearchTests.MainForm)
        ' Two passes, each with a new case, check that the second notice carries its own case's
        ' number and status rather than the first's.
        For i As Integer = 1 To 2
            Dim lCase As cCase = CaseSearchTests.NewCase()
            Assert.Empty(CourtFixture.MessagesOf(Sub() frmMain.PrintReport(lQuery.QueryID, lCase, Nothing)))
            ' PrintReport leaves the Word form open, so the last frmWordForm in OpenForms is the
            ' one just opened; Using disposes it even if an assertion fails.
            Using lForm As frmWordForm = Application.OpenForms.OfType(Of frmWordForm).Last
                Dim lWord As ucWordForm = lForm.Panel2.Controls.OfType(Of ucWordForm).Single
                Dim lText As String = lWord.Panel1.Controls.OfType(Of ucWordFormControl).Single.TextControl1.Text
                Assert.Contains("Case number: " & lCase.CaseNumber, lText)
                Assert.Contains("Case status: " & lCase.CaseStatus, lText)
                ' Messages raised while completing are collected but not checked; the result is
                ' checked in the database instead.
                CourtFixture.MessagesOf(Sub() lWord.CompleteButton.PerformClick())
                ' Counts 'MF' docket entries on this case that have a tblDocument row linked
                ' through SourceTableName and SourceTableID. Exactly 1 means completing filed one
                ' docket entry with its document, and each pass's fresh case starts at 0.
                Assert.Equal(1, CInt(CourtGlobal.Database.ExecuteScalar("SELECT COUNT(*) FROM tblCaseDocket d JOIN tblDocketCode c ON c.DocketCodeID = d.DocketCodeID JOIN tblDocument p ON p.SourceTableName = 'tblCaseDocket' AND p.SourceTableID = d.CaseDocketID WHERE c.DocketCode = 'MF' AND d.CaseID = " & lCase.CaseID)))
                Assert.Empty(CourtFixture.MessagesOf(Sub() lForm.Close()))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ANumberFieldAboveAHundredShowsItsValue()
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("NoticeToAppear", "Report")
        Dim lTemplate As New cDocumentTemplate(CourtGlobal.Database, CourtGlobal.Globals)
        lTemplate.Load(lQuery.DocumentTemplateID)
        ' Replaces the loaded field list in memory only, with one Number field named Copies whose
        ' value is 250. A NumericUpDown's default Maximum is 100, and setting Value above Maximum
        ' throws, so 250 shows only if the form raises the maximum.
        lTemplate.FieldList = "{""Lists"":[],""SingleValues"":[{""Display"":""Copies"",""Field"":""Copies"",""Hidden"":false,""Sign"":false,""TemplateField"":{""FieldName"":""Copies"",""FieldType"":""Number""},""Value"":""250""}]}"
        Dim lCase As cCase = CaseSearchTests.NewCase()
        ' The case is passed both as the single item in the base-class array and as the case
        ' argument.
        Using lForm As New frmWordForm(lTemplate, lQuery, {CType(lCase, FENRIZA.SharedRemoting.FENRIZABaseClassItem)}, lCase, Nothing)
            lForm.Show()
            Dim lWord As ucWordForm = lForm.Panel2.Controls.OfType(Of ucWordForm).Single
            Assert.Equal(250D, lWord.TableLayoutPanel1.Controls.OfType(Of NumericUpDown).Single.Value)
            Assert.Empty(CourtFixture.MessagesOf(Sub() lForm.Close()))
        End Using
    End Sub

    <Fact>
    Public Sub CompleteAndPrintFilesTheNoticeAndShowsItsPdfToPrint()
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("NoticeToAppear", "Report")
        Dim lForms As Object = GetType(frmMain).Assembly.GetType("FENRIZA.Court.Windows.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        lForms.GetType.GetField("m_frmMain").SetValue(lForms, CaseSearchTests.MainForm)
        Dim lCase As cCase = CaseSearchTests.NewCase()
        Assert.Empty(CourtFixture.MessagesOf(Sub() frmMain.PrintReport(lQuery.QueryID, lCase, Nothing)))
        Using lForm As frmWordForm = Application.OpenForms.OfType(Of frmWordForm).Last
            Dim lWord As ucWordForm = lForm.Panel2.Controls.OfType(Of ucWordForm).Single
            CourtFixture.MessagesOf(Sub() lWord.CompleteAndPrintButton.PerformClick())
            ' Only the docket entry is counted here, without the document join used in the first
            ' test.
            Assert.Equal(1, CInt(CourtGlobal.Database.ExecuteScalar("SELECT COUNT(*) FROM tblCaseDocket d JOIN tblDocketCode c ON c.DocketCodeID = d.DocketCodeID WHERE c.DocketCode = 'MF' AND d.CaseID = " & lCase.CaseID)))
            ' After Complete and Print, Panel1's first control is a browser control showing the
            ' PDF instead of the text editor.
            Assert.IsType(Of FENRIZA.Court.CourtControls.CefBrowser)(lWord.Panel1.Controls(0))
            Assert.Empty(CourtFixture.MessagesOf(Sub() lForm.Close()))
        End Using
    End Sub

    <Fact>
    Public Sub SigningTwoSelectedNoticesFillsEachWithItsOwnCaseAndKeepsNoWordCopyForANoticeShownAgain()
        Dim lQuery As cQuery = CourtGlobal.Globals.Queries.GetByQueryKeyQueryType("NoticeToAppear", "Report")
        Dim lTemplate As New cDocumentTemplate(CourtGlobal.Database, CourtGlobal.Globals)
        lTemplate.Load(lQuery.DocumentTemplateID)
        ' Two fields: CaseNumber is a Text field filled from each case, and Signature has Sign set
        ' to true, so the sign action has a place to put the signature.
        lTemplate.FieldList = "{""Lists"":[],""SingleValues"":[{""Display"":""CaseNumber"",""Field"":""CaseNumber"",""Hidden"":false,""Sign"":false,""TemplateField"":{""FieldName"":""CaseNumber"",""FieldType"":""Text""},""Value"":""""},{""Display"":""Signature"",""Field"":""Signature"",""Hidden"":false,""Sign"":true,""Value"":""""}]}"
        Dim lFirst As cCase = CaseSearchTests.NewCase(), lSecond As cCase = CaseSearchTests.NewCase()
        Dim lParty As Integer = CourtGlobal.Globals.LoggedInParty.PartyID
        ' The signer's stored signature is taken, so no pad is asked for.
        Using lImage As New Drawing.Bitmap(60, 20), lPng As New IO.MemoryStream
            lImage.Save(lPng, Drawing.Imaging.ImageFormat.Png)
            Exec("UPDATE tblParty SET Signature = @p0 WHERE PartyID = @p1", lPng.ToArray, lParty)
        End Using
        Try
            Using lForm As New frmWordForm
                ' The same template is added once per case, so the form holds two notices.
                lForm.AddSingleTemplates(lTemplate, lQuery, Nothing, lFirst, Nothing)
                lForm.AddSingleTemplates(lTemplate, lQuery, Nothing, lSecond, Nothing)
                lForm.Show()
                ' Selecting all makes the signing below apply to both notices, not only the one
                ' shown.
                lForm.SelectAllCheckbox.Checked = True
                Dim lWord As ucWordForm = lForm.Panel2.Controls.OfType(Of ucWordForm).Single
                ' Each sign drop-down item carries a party ID in its Tag; the logged-in party's
                ' item is picked.
                Dim lSigner As ToolStripItem = lWord.SignButton.DropDownItems.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = CStr(lParty))
                CourtFixture.MessagesOf(Sub() lSigner.PerformClick())
                ' The last template signed is the second case's; its Word copy is what Open > As Word shows.
                Dim lWordCopy As String = Text.Encoding.UTF8.GetString(CType(GetType(ucWordForm).GetField("_wordCompleteCopy", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lWord), Byte()))
                Assert.Contains(lSecond.CaseNumber, lWordCopy)
                Assert.DoesNotContain(lFirst.CaseNumber, lWordCopy)
                Assert.True(lWord.AsWordToolStripMenuItem.Enabled)
                ' The second notice, signed above, is shown anew: its Word copy was not kept.
                lForm.fgDocuments.Select(2, 1)
                Dim lShown As ucWordForm = lForm.Panel2.Controls.OfType(Of ucWordForm).Single
                Assert.NotSame(lWord, lShown)
                ' The reshown notice offers the completed document, but As Word is off because no
                ' Word copy was kept for it.
                Assert.True(lShown.OpenCompleteButton.Available)
                Assert.False(lShown.AsWordToolStripMenuItem.Enabled)
                Assert.Empty(CourtFixture.MessagesOf(Sub() lForm.Close()))
            End Using
        Finally
            Exec("UPDATE tblParty SET Signature = NULL WHERE PartyID = @p0", lParty)
        End Try
    End Sub

    <Fact>
    Public Sub NextInThePreviewsSearchFindsTheMatchRightAfterTheCurrentOne()
        ' A plain host form is shown so the preview's controls get window handles before text and
        ' search are driven.
        Using lForm As New Form, lPreview As New ucWordFormControl With {.Dock = DockStyle.Fill}
            lForm.Controls.Add(lPreview)
            lForm.Show()
            lPreview.TextControl1.Text = "Fine due: 5050 dollars"
            lPreview.SearchPanel.Visible = True
            ' Typing the search text selects the first match. In "Fine due: 5050 dollars", "50"
            ' starts at index 10 (characters 10 and 11) and again at index 12.
            lPreview.SearchText.Text = "50"
            Assert.Equal(10, lPreview.TextControl1.SelectionStart)
            ' Next moves from the match at 10 to the one at 12.
            lPreview.NextResult.PerformClick()
            Assert.Equal(12, lPreview.TextControl1.SelectionStart)
        End Using
    End Sub

    <Fact>
    Public Sub AdminsTemplateEditorSavesTheEditedTemplate()
        ' The template is found by its title so the grid row and the reload below use the same ID.
        Dim lID As Integer = CInt(CourtGlobal.Database.ExecuteScalar("SELECT DocumentTemplateID FROM tblDocumentTemplate WHERE Title = 'Notice to Appear'"))
        Using lAdmin As New frmAdmin("Admin_DocumentTemplate_1")
            lAdmin.Show()
            ' Lets pending window messages run so the grid is filled before its rows are read.
            Application.DoEvents()
            ' Rows without a DataRowView, such as fixed rows, are skipped. The row whose "Id"
            ' equals the template ID is made current, so the edit button opens that template.
            lAdmin.fg.Row = lAdmin.fg.Rows.Cast(Of C1.Win.C1FlexGrid.Row).First(Function(r) TypeOf r.DataSource Is Data.DataRowView AndAlso CInt(CType(r.DataSource, Data.DataRowView)("Id")) = lID).Index
            lAdmin.EditTemplateButton.PerformClick()
            Dim lEditor As frmWordEditor = Application.OpenForms.OfType(Of frmWordEditor).Single
            Assert.Contains("{CaseNumber}", lEditor.TextControl1.Text)
            ' Adds a new placeholder that the saved field list should then contain.
            lEditor.TextControl1.AppendText(vbLf & "Judge: {JudgeID}")
            lEditor.SaveButton.PerformClick()
            ' Any message box raised while closing is answered No, so what is checked below comes
            ' from SaveButton alone.
            CourtFixture.MessagesOf(Sub() lEditor.Close(), DialogResult.No)
        End Using
        Dim lTemplate As New cDocumentTemplate(CourtGlobal.Database, CourtGlobal.Globals)
        lTemplate.Load(lID)
        ' Both the stored field list and the list parsed again from the saved Word file must hold
        ' JudgeID, so the two agree after the save.
        Assert.Contains("""JudgeID""", lTemplate.FieldList)
        Assert.Contains("""JudgeID""", BaseDocumentTemplate.GetFieldListFromWord(lTemplate.FileContent, lTemplate))
    End Sub

End Class
