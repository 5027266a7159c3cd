/*
 * Loads parties of one type through the GetPartiesByPartyType procedure. Each returned row is
 * mapped to a cParty holding its display name, code, id, login and badge number.
 */
using Database_Base_Class.Database;
using CitationScanTransmitter.Core;

namespace CitationScanTransmitter.Data
{
    public class dParty : DataModuleCore
    {
        private const string _partyByType_sql = "dbo.GetPartiesByPartyType";

        public dParty(string connectionString) : base(connectionString) { }

        public cPartys GetPartiesByType(string partyType)
        {
            cPartys parties;
            using (DataCommand _command = base.NewCommand(_partyByType_sql))
            {
                _command.NewParameter.StringParameter("@partyType", partyType);
                using (DataReader _reader = _command.ExecuteReader())
                {
                    parties = DatareaderToUsers(_reader, partyType);
                }
            }
            return parties;
        }

        /// <summary>
        /// PrimaryPartyType is not read from the row. Each party is tagged with the partyType that
        /// was asked for. An empty result gives an empty collection, not null.
        /// </summary>
        private cPartys DatareaderToUsers(DataReader reader, string partyType)
        {
            cPartys users = new cPartys();

            while (reader.Read())
            {
                cParty user = new cParty();
                user.DisplayName = reader.ReadString("DisplayName");
                user.PartyCode = reader.ReadString("PartyCode");
                user.PartyID = reader.ReadInt32("PartyID");
                user.PrimaryPartyType = partyType;
                user.UserLogin = reader.ReadString("UserLogIn");
                user.BadgeNumber = reader.ReadString("BadgeNumber");

                users.Add(user);
            }

            return users;
        }
    }
}
