/*
 * Reads citations for a batch and checks citation numbers against the database, mapping
 * stored-procedure rows into cCitation objects. GetCitationsForBatch runs CitationsByBatchID and
 * passes the reader to DatareaderToCitations, which builds one cCitation per row through
 * DatareaderToCitation. CheckCitation runs CheckCitation and returns the citation id through a ref
 * parameter.
 */
using Database_Base_Class.Database;
using Microsoft.VisualBasic.CompilerServices;
using CitationScanTransmitter.Core;

namespace CitationScanTransmitter.Data
{
    public class dCitation : DataModuleCore
    {
        private const string _checkCitation_sql = "dbo.CheckCitation";
        private const string _citationsForBatchID_sql = "dbo.CitationsByBatchID";

        public dCitation(string connectionString) : base(connectionString) { }

        /// <summary>
        /// A batch with no citations gives an empty cCitations, not null.
        /// </summary>
        public cCitations GetCitationsForBatch(int id)
        {
            cCitations citations;
            using (DataCommand _command = base.NewCommand(_citationsForBatchID_sql))
            {
                _command.NewParameter.Int32Parameter("@batchId", id);

                using (DataReader _reader = _command.ExecuteReader())
                {
                    citations = DatareaderToCitations(_reader);
                }
            }
            return citations;
        }

        /// <summary>
        /// Returns the documentExists column, not whether the citation exists. Every row is read,
        /// so with several rows the last row's values win. With no rows, citationId keeps the
        /// caller's value and the result is false.
        /// </summary>
        public bool CheckCitation(string citationNumber, string checkDigit, ref int citationId)
        {
            bool ret = false;

            using (DataCommand _command = base.NewCommand(_checkCitation_sql))
            {
                _command.NewParameter.StringParameter("@citationNumber", citationNumber);
                _command.NewParameter.StringParameter("@checkDigit", checkDigit);

                using (DataReader _reader = _command.ExecuteReader())
                {
                    while (_reader.Read())
                    {
                        citationId = _reader.ReadInt32("citationID");
                        ret = _reader.ReadBoolean("documentExists");
                    }
                }
            }

            return ret;
        }

        private cCitations DatareaderToCitations(DataReader reader)
        {
            cCitations citations = new cCitations();

            while (reader.Read())
            {
                // The loop has already advanced the reader, so read=false tells the mapper not to
                // move it again.
                citations.Add(DatareaderToCitation(reader,false));
            }

            return citations;
        }

        private cCitation DatareaderToCitation(DataReader reader, bool read)
        {
            cCitation citation = new cCitation();
            if (read)
            {
                reader.Read();
            }
            citation.CitationID = reader.ReadInt32("citationid");
            // CitationNumber is the stored number with the check digit appended. For example,
            // "12345" and "6" give "123456".
            citation.CitationNumber = reader.ReadString("citationnumber") + reader.ReadString("checkdigit");
            citation.CaseNumber = reader.ReadString("casenumber");
            citation.Defendant = reader.ReadString("Defendant");
            citation.Charge = reader.ReadString("Charge");
            citation.ViolationDate = reader.ReadDateTime("violationdate");
            citation.Statute = reader.ReadString("Statute");
            citation.MinAgeRequired = reader.ReadInt32("MinAgeRequired");
            citation.DOB = reader.ReadDateTime("DOB");
            citation.Jurisdiction = reader.ReadString("Jurisdiction");
            citation.ViolationLocation = reader.ReadString("ViolationLocation");
            citation.Officer = reader.ReadString("Officer");
            citation.ECitationSkip = reader.ReadBoolean("ECitationSkip");
            citation.SkipReason = reader.ReadString("SkipReason");
            // The template ids are read as strings and converted with Conversions.ToInteger, which
            // parses numeric text; for example, "42" becomes 42.
            citation.TemplateID = Conversions.ToInteger(reader.ReadString("TemplateID"));
            citation.TemplateHighlightID = Conversions.ToInteger(reader.ReadString("TemplateHighlightID"));
            // Every citation read here comes from the database, so Uploaded is set true for all of
            // them regardless of any column.
            citation.Uploaded = true;
            citation.CompanionCitation = reader.ReadBoolean("CompanionCitation");
            citation.Crash = reader.ReadBoolean("Crash");
            return citation;
        }
    }
}
