' Pasting pages (010's main window, copy images then paste to a note): the pages of a docket's
' document are copied onto the note, filed under it.
Imports FENRIZA.Court.Business

Public Class DocumentPasteTests
    Implements IClassFixture(Of CourtDatabaseFixture)

    Private ReadOnly _DL As CourtDataLayer

    Public Sub New(ByVal pFixture As CourtDatabaseFixture)
        _DL = pFixture.DataLayer
    End Sub

    <Fact>
    Public Sub DocketPagesPastedOntoANoteAreFiledUnderTheNote()
        Dim lDocket As New cCaseDocket(_DL.DataBase, Nothing)
        lDocket.Save()
        Using lPage As New Drawing.Bitmap(40, 60), lTiff As New IO.MemoryStream
            lPage.Save(lTiff, Drawing.Imaging.ImageFormat.Tiff)
            lDocket.Documents.AddTiffDocument(lTiff, 1)
            lDocket.Documents.AddTiffDocument(lTiff, 1)
        End Using
        Dim lNote As New cCaseNote(_DL.DataBase, Nothing)
        lNote.Save()
        lNote.PasteImages(lDocket.CaseDocketID, 1, 1, "Append")
        Dim lStored As New cDocuments(_DL.DataBase, Nothing)
        lStored.LoadBySourceTableIDSourceTableName(lNote.CaseNoteID, "tblCaseNote")
        Assert.Equal({1, 2}, lStored.Select(Function(d) d.PageSequence).ToArray)
        Assert.Equal(2, lNote.DocumentCount)
    End Sub
End Class
