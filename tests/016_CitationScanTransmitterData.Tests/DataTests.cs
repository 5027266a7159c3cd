// Tests of the transmitter's data classes against the SQL Server stand-in with Court.sql and
// 016's Schema/CitationScanTransmitter.sql loaded. The connection string is the environment's
// COURT_TEST_DB, else the stand-in's default database on 127.0.0.1:1433.
using System;
using System.Linq;
using CitationScanTransmitter.Core;
using CitationScanTransmitter.Data;
using Xunit;

public class DataTests
{
    static readonly string Db = Environment.GetEnvironmentVariable("COURT_TEST_DB") ?? "Data Source=127.0.0.1,1433;Initial Catalog=Court;User ID=sa;Password=CourtStandIn1";
    /// <summary>
    /// xUnit makes a new instance for each test, so each test gets its own agency ("T" plus 8 hex
    /// digits), and its batch sequences and counts start empty.
    /// </summary>
    readonly string _agency = "T" + Guid.NewGuid().ToString("N").Substring(0, 8);

    /// <summary>
    /// Inserts with template 2 and highlight 3 and returns the new ID; a new citation is expected
    /// to start at page 1.
    /// </summary>
    static int InsertCitation(dBatch db, string number, string checkDigit, cBatch batch)
    {
        int id = 0, caseDocketId = 0, pageSequence = 0;
        Assert.True(db.InsertCitation(number, checkDigit, batch.Agency, batch.BatchID, batch.OfficerID, 2, 3, ref id, ref caseDocketId, ref pageSequence));
        Assert.Equal(1, pageSequence);
        return id;
    }

    [Fact]
    public void BatchCreatedAndItsCitationsSavedAndReadBack()
    {
        var db = new dBatch(Db);
        // The last argument comes back as IgnoreCheckDigit. The 7 is the officer that the officer
        // filter matches in the batch search test.
        cBatch batch = db.CreateBatch(_agency, "clerk", 0, 7, false, true);
        Assert.True(batch.BatchID > 0);
        Assert.Equal(1, batch.Sequence);
        Assert.Equal("clerk", batch.CreateBy);
        Assert.True(batch.IgnoreCheckDigit);
        Assert.Equal(2, db.CreateBatch(_agency, "clerk", 0, 7, false, false).Sequence);

        int id = InsertCitation(db, "A123456", "7", batch);
        cCitation c = new dCitation(Db).GetCitationsForBatch(batch.BatchID).Single();
        Assert.Equal(id, c.CitationID);
        // The check digit is appended to the number: "A123456" with "7" reads back as "A1234567".
        Assert.Equal("A1234567", c.CitationNumber);
        Assert.Equal(2, c.TemplateID);
        Assert.Equal(3, c.TemplateHighlightID);
        Assert.True(c.Uploaded);
    }

    [Fact]
    public void ACitationExistsOnceItsImageIsSaved()
    {
        var db = new dBatch(Db);
        cBatch batch = db.CreateBatch(_agency, "clerk", 0, 7, false, false);
        string number = "C" + Guid.NewGuid().ToString("N").Substring(0, 8);
        int id = InsertCitation(db, number, "X", batch);
        var citations = new dCitation(Db);
        int found = 0;
        // Before any image is saved, CheckCitation returns false yet still fills found with the
        // ID, so the citation only counts as existing once it has a saved image.
        Assert.False(citations.CheckCitation(number, "X", ref found));
        Assert.Equal(id, found);

        var documents = new dDocument(Db);
        cDocument doc = documents.GetNewDocument();
        doc.SourceTableName = "tblCitation";
        doc.SourceTableID = id;
        doc.DocumentExtension = ".tif";
        doc.PageSequence = 1;
        doc.ModifyDate = DateTime.Now;
        Assert.True(documents.SaveImage(doc));
        Assert.True(citations.CheckCitation(number, "X", ref found));
        Assert.Equal(doc.DocumentID, documents.GetCitationImage(id).Single().DocumentID);
        Assert.Empty(documents.GetCitationImage(-1));
    }

    [Fact]
    public void ACitationIsNotLinkedToADocumentWhoseSaveFails()
    {
        var db = new dBatch(Db);
        cBatch batch = db.CreateBatch(_agency, "clerk", 0, 7, false, false);
        string number = "C" + Guid.NewGuid().ToString("N").Substring(0, 8);
        int id = InsertCitation(db, number, "X", batch);

        var documents = new dDocument(Db);
        cDocument doc = documents.GetNewDocument();
        doc.SourceTableName = "tblCitation";
        doc.SourceTableID = id;
        // No ModifyDate: the server refuses the date, so the document update fails.
        Assert.False(documents.SaveImage(doc));
        int found = 0;
        // The failed save leaves the citation without an image, so CheckCitation still returns
        // false while it finds the ID.
        Assert.False(new dCitation(Db).CheckCitation(number, "X", ref found));
        Assert.Equal(id, found);
    }

    [Fact]
    public void BatchesAreFoundByAgencyOfficerAndWhoHasSworn()
    {
        var db = new dBatch(Db);
        cBatch batch = db.CreateBatch(_agency, "clerk", 0, 7, false, false);
        db.CreateBatch(_agency, "clerk", 0, 8, false, false);
        // Officer 0 counts all of the agency's batches for today. With two unsigned batches, sworn
        // codes 0 and 1 both give 2. After the officer signs one batch, code 2 gives 1, and after
        // the magistrate signs it, code 3 finds that batch alone.
        Func<int, int, int> count = (officer, sworn) => db.GetBatchesForAgency(_agency, DateTime.Today, DateTime.Today, officer, sworn).Count;
        Assert.Equal(2, count(0, 0));
        Assert.Equal(1, count(7, 0));
        Assert.Equal(2, count(0, 1));

        Assert.True(db.SaveOfficerSignatureToDataBase(batch.BatchID, new byte[] { 1, 2 }));
        Assert.Equal(1, count(0, 2));
        Assert.True(db.SaveMagistrateSignatureToDataBase(batch.BatchID, new byte[] { 3 }));
        Assert.Equal(new byte[] { 3 }, db.GetMagistrateSignatureFromDB(batch.BatchID));
        cBatch sworn = db.GetBatchesForAgency(_agency, DateTime.Today, DateTime.Today, 0, 3).Single();
        Assert.True(sworn.OfficerSworn && sworn.MagistrateSworn);
        // Saving null clears the magistrate signature, which then reads back as null, while code 2
        // still counts the one batch the officer signed.
        Assert.True(db.SaveMagistrateSignatureToDataBase(batch.BatchID, null));
        Assert.Null(db.GetMagistrateSignatureFromDB(batch.BatchID));
        Assert.Equal(1, count(0, 2));
    }

    [Fact]
    public void SettingsAreReadByGroupAsLowerCaseCategoryAndKey()
    {
        // Keys are the category and key in lower case, joined by a dot. The empty group holds the
        // endpoint, and the group BAY gives null for the same key. Values come back as strings, so
        // a boolean reads as "False".
        var settings = new dApplicationSettings(Db).GetSettings("");
        Assert.Equal("http://127.0.0.1:8730/wsImage.asmx", settings["cst.imagewebserviceendpoint"]);
        Assert.Equal("False", settings["cst.cstignorecheckdigitvalue"]);
        Assert.Null(new dApplicationSettings(Db).GetSettings("BAY")["cst.imagewebserviceendpoint"]);
    }
}
