/*
 * Loads the full county branch list from the GetCountyBranches procedure, which takes no
 * parameters. Each row becomes a cCountyBranch holding its code, description and id. The branches
 * are collected in the order the procedure returns them.
 */
using Database_Base_Class.Database;
using CitationScanTransmitter.Core;

namespace CitationScanTransmitter.Data
{
    public class dCountyBranch : DataModuleCore
    {
        private const string _countybranch_sql = "dbo.GetCountyBranches";
        
        public dCountyBranch(string connectionString) : base(connectionString) { }

        public cCountyBranches GetCountyBranches()
        {
            cCountyBranches countybranches;
            using (DataCommand _command = base.NewCommand(_countybranch_sql))
            {
                using (DataReader _reader = _command.ExecuteReader())
                {
                    countybranches = DatareaderToCountyBranches(_reader);
                }
            }
            return countybranches;
        }

        /// <summary>
        /// An empty result gives an empty collection, not null. Every row must carry the
        /// CountyBranchCode, CountyBranchDescription and CountyBranchID columns.
        /// </summary>
        private cCountyBranches DatareaderToCountyBranches(DataReader reader)
        {
            cCountyBranches countybranches = new cCountyBranches();

            while (reader.Read())
            {
                cCountyBranch countybranch = new cCountyBranch();
                countybranch.CountyBranchCode = reader.ReadString("CountyBranchCode");
                countybranch.CountyBranchDescription = reader.ReadString("CountyBranchDescription");
                countybranch.CountyBranchID = reader.ReadInt32("CountyBranchID");
                countybranches.Add(countybranch);
            }
            return countybranches;
        }
    }
}
