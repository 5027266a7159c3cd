/*
 * Stores and retrieves citation document images. GetNewDocument calls CreateDocument only to
 * obtain a fresh DocumentID. SaveImage then fills that row with an UPDATE and links it to its
 * citation. So GetNewDocument must run first; otherwise the UPDATE matches no row and SaveImage
 * returns false. GetCitationImage reads a citation's documents back through DataReaderToDocuments.
 */
using System;
using Database_Base_Class.Database;
using Microsoft.VisualBasic.CompilerServices;
using CitationScanTransmitter.Core;

namespace CitationScanTransmitter.Data
{
    public class dDocument : DataModuleCore
    {
        /// <summary>
        /// This UPDATE sets every stored document column, and DocumentID selects the row, so the
        /// row must already exist.
        /// </summary>
        private const string _saveImage = "UPDATE tblDocument SET DocumentShare = @DocumentShare ,DocumentPath = @DocumentPath ,DocumentExtension = @DocumentExtension ,DocumentImage = @DocumentImage ,DocumentSequence = @DocumentSequence ,PageSequence = @PageSequence ,SourceTableName = @SourceTableName ,SourceTableID = @SourceTableID,OriginalDocumentShare = @OriginalDocumentShare ,OriginalDocumentPath = @OriginalDocumentPath ,OriginalDocumentExtension = @OriginalDocumentExtension ,OriginalDocumentImage = @OriginalDocumentImage ,ModifyByUserID = @ModifyByUserID ,ModifyDate = @ModifyDate WHERE DocumentID = @DocumentID";
        private const string _insertDocument_sql = "dbo.CreateDocument";
        private const string _getCitationImage_sql = "dbo.GetCitationImage";

        public dDocument(string connectionString) : base(connectionString) { }

        public cDocuments GetCitationImage(int citationId)
        {
            cDocuments documents;
            using (DataCommand _command = base.NewCommand(_getCitationImage_sql))
            {
                _command.NewParameter.Int32Parameter("@citationId", citationId);
                using (DataReader _reader = _command.ExecuteReader())
                {
                    documents = DataReaderToDocuments(_reader);
                }
            }
            return documents;
        }

        /// <summary>
        /// The only field filled in is DocumentID, taken from the procedure's scalar result. All
        /// other fields stay at their cDocument defaults.
        /// </summary>
        public cDocument GetNewDocument()
        {
            cDocument document = new cDocument();
            using (DataCommand _command = base.NewCommand(_insertDocument_sql))
            {
                document.DocumentID = _command.ExecuteScalarInt();
            }
            return document;
        }

        /// <summary>
        /// Saving happens in two steps: update the document row, then point tblCitation.DocumentID
        /// at it. Returns true only if both steps affect a row. If the first step throws, false is
        /// returned at once and the citation is not touched. If it affects no rows, the second step
        /// still runs, but the result stays false.
        /// </summary>
        public bool SaveImage(cDocument document)
        {
            // This empty array replaces a null image, so the binary parameter always has a value.
            // A null DocumentImage is saved as zero bytes.
            byte[] b = new byte[0];
            bool saved = true;

            using (DataCommand _command = base.NewSqlCommand(_saveImage))
            {
                cDocument doc = document;
                _command.NewParameter.StringParameter("@DocumentShare", doc.DocumentShare);
                _command.NewParameter.StringParameter("@DocumentPath", doc.DocumentPath);
                _command.NewParameter.StringParameter("@DocumentExtension", doc.DocumentExtension);

                if (doc.DocumentImage == null)
                {
                    _command.NewParameter.BinaryParameter("@DocumentImage", b);
                }
                else
                {
                    _command.NewParameter.BinaryParameter("@DocumentImage", doc.DocumentImage);
                }

                _command.NewParameter.Int32Parameter("@DocumentSequence", doc.DocumentSequence);
                _command.NewParameter.Int32Parameter("@pageSequence", doc.PageSequence);

                _command.NewParameter.StringParameter("@OriginalDocumentShare", doc.OriginalDocumentShare);
                _command.NewParameter.StringParameter("@OriginalDocumentPath", doc.OriginalDocumentPath);
                _command.NewParameter.StringParameter("@OriginalDocumentExtension", doc.OriginalDocumentExtension);

                _command.NewParameter.StringParameter("@SourceTableName", doc.SourceTableName);
                _command.NewParameter.Int32Parameter("@SourceTableID", doc.SourceTableID);
                
                if (doc.OriginalDocumentImage == null)
                {
                    _command.NewParameter.BinaryParameter("@OriginalDocumentImage", b);
                }
                else
                {
                    _command.NewParameter.BinaryParameter("@OriginalDocumentImage", doc.OriginalDocumentImage);
                }

                // ModifyByUserID is always written as 0, whatever value the document holds.
                _command.NewParameter.Int32Parameter("@ModifyByUserID", 0);
                // ModifyDate comes from the document, not the server clock, so the caller must set
                // it.
                _command.NewParameter.DateTimeParameter("@ModifyDate", doc.ModifyDate);

                

                _command.NewParameter.Int32Parameter("@DocumentID", doc.DocumentID);

                // This only clears the local alias. The document parameter is still used in the
                // second step below.
                doc = null;
                try
                {
                    saved = _command.ExecuteNonQuery() > 0;
                }
                catch (Exception ex)
                {
                    saved = false;
                    return saved;
                }
            }

            // SourceTableID is used as the CitationID, so it must hold the id of the citation that
            // owns the document.
            using (DataCommand _command = base.NewSqlCommand("Update tblCitation set DocumentID = @DocumentID WHERE CitationID = @CitationID"))
            {
                _command.NewParameter.Int32Parameter("@DocumentID", document.DocumentID);
                _command.NewParameter.Int32Parameter("@CitationID", document.SourceTableID);

                try
                {
                    // The &= keeps a false from the first step, so a later success cannot turn the
                    // result true.
                    saved &= _command.ExecuteNonQuery() > 0;
                }
                catch (Exception ex)
                {
                    saved = false;
                }
            }
            return saved;
        }

        /// <summary>
        /// Maps each row to a cDocument. The Original* columns are not read, so those properties
        /// stay at their defaults. No rows gives an empty collection.
        /// </summary>
        private cDocuments DataReaderToDocuments(DataReader reader)
        {
            cDocuments documents = new cDocuments();

            while (reader.Read())
            {
                cDocument document = new cDocument();

                document.DocumentID = reader.ReadInt32("documentid");
                document.SourceTableID = reader.ReadInt32("sourcetableid");
                document.SourceTableName = reader.ReadString("SourceTableName", String.Empty);
                document.DocumentShare = reader.ReadString("DocumentShare", String.Empty);
                document.DocumentPath = reader.ReadString("DocumentPath", String.Empty);
                document.DocumentExtension = reader.ReadString("DocumentExtension", String.Empty);
                document.DocumentImage = reader.ReadBytes("DocumentImage");
                document.DocumentSequence = reader.ReadInt32("DocumentSequence");
                document.PageSequence = reader.ReadInt32("PageSequence");

                document.ModifyByUserID = reader.ReadInt32("ModifyByUserId");
                document.ModifyDate = reader.ReadDateTime("ModifyDate");

                documents.Add(document);
            }

            return documents;
        }
    }
}
