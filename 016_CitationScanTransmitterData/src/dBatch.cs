/*
 * Reads and writes citation batches, their signatures and per-citation skip flags.
 * GetBatchesForAgency and CreateBatch run stored procedures and turn the returned rows into cBatch
 * objects through DatareaderToBatch. Its read flag says whether it must advance the reader itself.
 * InsertCitation adds a citation to a batch and returns the new ids through ref parameters. The
 * other methods run single inline UPDATE or SELECT statements keyed by id, and report success as
 * at least one affected row. Apart from constants, the class keeps no fields of its own, so each
 * call builds and disposes its own command.
 */
using System;
using Database_Base_Class.Database;
using CitationScanTransmitter.Core;

namespace CitationScanTransmitter.Data
{
    public class dBatch : DataModuleCore
    {
        /// <summary>
        /// These are procedure names passed to NewCommand. The statements written inline further
        /// down go through NewSqlCommand instead.
        /// </summary>
        private const string _createBatch_sql = "dbo.CreateBatchEx3";
        private const string _insertCitation_sql = "dbo.CreateCitationFromBatchEx";
        private const string _batchesByAgency_sql = "dbo.GetBatchesByAgencyEx2";

        public dBatch(string connectionString) : base(connectionString) { }

        /// <summary>
        /// All five filters go to the procedure unchanged. How officerid and sworn narrow the
        /// result is decided there, not here. No matching rows gives an empty cBatches, not null.
        /// </summary>
        public cBatches GetBatchesForAgency(string agency, DateTime fromDate, DateTime toDate, int officerid, int sworn)
        {
            cBatches batches;
            using (DataCommand _command = base.NewCommand(_batchesByAgency_sql))
            {
                _command.NewParameter.StringParameter("@agency", agency);
                _command.NewParameter.DateTimeParameter("@fromDate", fromDate);
                _command.NewParameter.DateTimeParameter("@toDate", toDate);
                _command.NewParameter.Int32Parameter("@officerid", officerid);
                _command.NewParameter.Int32Parameter("@sworn", sworn);

                using (DataReader _reader = _command.ExecuteReader())
                {
                    batches = DataReaderToBatches(_reader);
                }
            }
            return batches;
        }

        /// <summary>
        /// Returns true only when the procedure reports at least one affected row. Only then are
        /// citationId, pCDID and pStartPageSequence overwritten with the output values. On false,
        /// the caller's ref values stay as they were.
        /// </summary>
        public bool InsertCitation(string citationNumber, string checkDigit, string agency, int batchId, int officerID, int templateId, int templateHighlightId, ref int citationId, ref int pCDID, ref int pStartPageSequence)
        {
            bool inserted = false;

            using (DataCommand _command = base.NewCommand(_insertCitation_sql))
            {
                _command.NewParameter.StringParameter("@citationNumber", citationNumber);
                _command.NewParameter.StringParameter("@checkDigit", checkDigit);
                _command.NewParameter.StringParameter("@agency", agency);
                _command.NewParameter.Int32Parameter("@batchId", batchId);
                _command.NewParameter.Int32Parameter("@officerID", officerID);
                _command.NewParameter.Int32Parameter("@templateID", templateId);
                _command.NewParameter.Int32Parameter("@templateHighlightID", templateHighlightId);
                _command.NewParameter.Int32OutParameter("@citationID");
                _command.NewParameter.Int32OutParameter("@casedocketID");
                _command.NewParameter.Int32OutParameter("@startpagesequence");           

                inserted = _command.ExecuteNonQuery() > 0;

                if (inserted)
                {
                    citationId = _command.Output.GetOutInt32("@citationId");
                    pCDID = _command.Output.GetOutInt32("@casedocketID");
                    pStartPageSequence = _command.Output.GetOutInt32("@startpagesequence");
                }
            }
            return inserted;
        }

        public cBatch CreateBatch(string agency, string createby, int countybranchid, int officerid, bool ecitation, bool ignoreCheckDigit)
        {
            // A null agency is treated as empty, so the check below only has to compare against
            // String.Empty.
            if (agency == null)
            {
                agency = String.Empty;
            }

            cBatch batch;

            using (DataCommand _command = base.NewCommand(_createBatch_sql))
            {
                // An empty agency is sent as a single space instead of an empty string. For
                // example, null becomes "" here, and " " is what goes to the procedure.
                if (agency == String.Empty)
                    _command.NewParameter.StringParameter("@agency", " ");
                else
                    _command.NewParameter.StringParameter("@agency", agency);

                _command.NewParameter.StringParameter("@createby", createby);
                _command.NewParameter.Int32Parameter("@CountyBranchID", countybranchid);
                _command.NewParameter.Int32Parameter("@OfficerID", officerid);
                _command.NewParameter.BoolParameter("@ECitationBatch", ecitation);
                _command.NewParameter.BoolParameter("@IgnoreCheckDigit", ignoreCheckDigit);

                // The procedure is expected to return the new batch as a result row. With
                // read=true, DatareaderToBatch advances the reader itself. If no row comes back,
                // the result is a cBatch with default values, not null.
                using (DataReader _reader = _command.ExecuteReader())
                {
                    batch = DatareaderToBatch(_reader, true);
                }
            }
            return batch;
        }

        /// <summary>
        /// Passing null clears both the signature and SwornByDate. Passing bytes stores them and
        /// sets SwornByDate with getdate(), so the date comes from the database server's clock, not
        /// the caller's. Returns true when a batch with that id was updated.
        /// </summary>
        public bool SaveMagistrateSignatureToDataBase(int batchID, byte[] pBytes)
        {
            bool ret;

            string command = "";
            if (pBytes == null)
            {
                command = "UPDATE tblBatch SET SwornByDate = null, MagistrateSignature = null WHERE batchID = @batchID";
            }
            else
            {
                command = "UPDATE tblBatch SET SwornByDate = getdate(), MagistrateSignature = @image WHERE batchID = @batchID";
            }

            using (DataCommand _command = base.NewSqlCommand(command))
            {
                // @image is only added when the chosen statement contains that placeholder, which
                // is only the non-null case.
                if (pBytes != null) 
                { 
                    _command.NewParameter.BinaryParameter("@image", pBytes);
                }
                _command.NewParameter.Int32Parameter("@batchID", batchID);

                ret = _command.ExecuteNonQuery() > 0;
            }

            return ret;
        }

        /// <summary>
        /// Follows the same null-clears and bytes-store pattern as the magistrate signature, but
        /// only touches OfficerSignature; no date is recorded.
        /// </summary>
        public bool SaveOfficerSignatureToDataBase(int batchID, byte[] pBytes)
        {
            bool ret;

            string command = "";
            if (pBytes == null)
            {
                command = "UPDATE tblBatch SET OfficerSignature = null WHERE batchID = @batchID";
            }
            else
            {
                command = "UPDATE tblBatch SET OfficerSignature = @image WHERE batchID = @batchID";
            }

            using (DataCommand _command = base.NewSqlCommand(command))
            {
                if (pBytes != null)
                {
                    _command.NewParameter.BinaryParameter("@image", pBytes);
                }
                _command.NewParameter.Int32Parameter("@batchID", batchID);

                ret = _command.ExecuteNonQuery() > 0;
            }

            return ret;
        }

        /// <summary>
        /// Sets the skip flag and reason on a single citation and returns true when that citation
        /// row exists and was updated.
        /// </summary>
        public bool UpdateECitationSkipState(int citationID, bool state, string reason)
        {
            bool ret;

            string command = "UPDATE tblCitation SET ECitationSkip = @state, skipreason=@reason WHERE citationID = @citationID";

            using (DataCommand _command = base.NewSqlCommand(command))
            {
                _command.NewParameter.Int32Parameter("@citationID", citationID);
                _command.NewParameter.BoolParameter("@state", state);
                // A null, empty or whitespace-only reason is stored as a single space. For
                // example, "  " becomes " ". Any other reason is stored as given, untrimmed.
                if ((reason ?? "").Trim() == "")
                {
                    _command.NewParameter.StringParameter("@reason", " ");
                }
                else
                {
                    _command.NewParameter.StringParameter("@reason", reason);
                }

                ret = _command.ExecuteNonQuery() > 0;
            }

            return ret;
        }

        /// <summary>
        /// Returns null when no batch has that id. When the row exists, the result is whatever
        /// ReadBytes yields for the MagistrateSignature column.
        /// </summary>
        public byte[] GetMagistrateSignatureFromDB(int batchID)
        {
            byte[] ret;

            string command = "select MagistrateSignature from tblBatch WHERE batchID = @batchID";

            using (DataCommand _command = base.NewSqlCommand(command))
            {
                _command.NewParameter.Int32Parameter("@batchID", batchID);

                DataReader _reader = _command.ExecuteReader();
                if (_reader.Read())
                {
                    ret = _reader.ReadBytes("MagistrateSignature");
                }
                else
                {
                    ret = null;
                }
            }

            return ret;
        }

        /// <summary>
        /// Works the same way as GetMagistrateSignatureFromDB, but reads OfficerSignature: null
        /// when no batch matches, otherwise the column value from ReadBytes.
        /// </summary>
        public byte[] GetOfficerSignatureFromDB(int batchID)
        {
            byte[] ret;

            string command = "select OfficerSignature from tblBatch WHERE batchID = @batchID";

            using (DataCommand _command = base.NewSqlCommand(command))
            {
                _command.NewParameter.Int32Parameter("@batchID", batchID);

                DataReader _reader = _command.ExecuteReader();
                if (_reader.Read())
                {
                    ret = _reader.ReadBytes("OfficerSignature");
                }
                else
                {
                    ret = null;
                }
            }

            return ret;
        }

        /// <summary>
        /// Writes scanDate exactly as the caller passes it. Unlike the magistrate sworn date, it
        /// does not take the server's clock. Returns true when the batch exists.
        /// </summary>
        public bool SetScanCompleteDate(int batchId, DateTime scanDate)
        {
            bool ret;
            using (DataCommand _command = base.NewSqlCommand(@"Update tblBatch set ScanCompleteDate = @scanDate WHERE BatchID = @batchId"))
            {
                _command.NewParameter.DateTimeParameter("@scanDate", scanDate);
                _command.NewParameter.Int32Parameter("@batchID", batchId);

                ret = _command.ExecuteNonQuery() > 0;
            }
            return ret;
        }

        /// <summary>
        /// The loop has already advanced the reader onto each row, so DatareaderToBatch is called
        /// with read=false. An empty result gives an empty collection.
        /// </summary>
        private cBatches DataReaderToBatches(DataReader reader)
        {
            cBatches batches = new cBatches();

            while (reader.Read())
            {
                batches.Add(DatareaderToBatch(reader, false));
            }

            return batches;
        }

        /// <summary>
        /// With read=true, this method reads the first row itself and returns a default cBatch if
        /// there is none. With read=false, the caller must already have the reader on a row. Both
        /// procedures' result sets must contain every column named below.
        /// </summary>
        private cBatch DatareaderToBatch(DataReader reader, bool read)
        {
            cBatch batch = new cBatch();
            if (read && !reader.Read())
            {
                return batch;
            }
            batch.Agency = reader.ReadString("agency");
            batch.BatchID = reader.ReadInt32("batchid");
            batch.CreateBy = reader.ReadString("createdby");
            batch.CreateDate = reader.ReadDateTime("createdate");
            batch.Sequence = reader.ReadInt32("sequence");
            batch.ScanCompleteDate = reader.ReadDateTime("ScanCompleteDate");
            batch.CountyBranchID = reader.ReadInt32("CountyBranchID");
            batch.OfficerID = reader.ReadInt32("OfficerID");
            batch.ECitationBatch = reader.ReadBoolean("ECitationBatch");
            batch.OfficerSworn = reader.ReadBoolean("OfficerSworn");
            batch.MagistrateSworn = reader.ReadBoolean("MagistrateSworn");
            batch.IgnoreCheckDigit = reader.ReadBoolean("IgnoreCheckDigit");

            return batch;
        }
    }
}
