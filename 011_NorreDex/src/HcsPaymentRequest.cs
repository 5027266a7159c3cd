/*
 * Body that GenerateTID serializes as JSON, so the property names are the wire field names.
 * Amounts are strings of whole cents without a decimal point, as produced by
 * GetImpliedDecimalAmount.
 */
namespace NorreDex
{
    public class HcsPaymentRequest
    {
        public string RequestID { get; set; }
        public string PartnerID { get; set; } //// EMV-specific
        /// <summary>
        /// Set, together with PartnerId1, only for non-EMV requests.
        /// </summary>
        public string EntityID { get; set; }
        public string Username { get; set; }
        public string Password { get; set; }
        public string RedirectURL { get; set; }
        public string ConfirmationPostURL { get; set; }
        /// <summary>
        /// Payment plus filing fee in cents; for example, '12550' for 100 plus 25.50.
        /// </summary>
        public string TotalPaymentAmount { get; set; }
        public string CustomerFirstName { get; set; }
        public string CustomerLastName { get; set; }
        public string AddressLine1 { get; set; }
        public string AddressLine2 { get; set; }
        public string Statecode { get; set; }
        public string City { get; set; }
        public string Zipcode { get; set; }
        public string Country { get; set; }
        public string PartnerId1 { get; set; }
        public string LineItem1Desc { get; set; }
        public string LineItem1Detail { get; set; }
        public string LineItem1Amount { get; set; }
        /// <summary>
        /// Set together with the LineItem2 fields only when a positive filing fee is present and
        /// UseEmv is false.
        /// </summary>
        public string PartnerId2 { get; set; }
        public string LineItem2Desc { get; set; }
        public string LineItem2Detail { get; set; }
        public string LineItem2Amount { get; set; }      
        public string PartnerName { get; set; }
        /// <summary>
        /// GetHcsPaymentRequest sets this to '1' for every request.
        /// </summary>
        public string EchobackCustomData { get; set; }
        /// <summary>
        /// Holds CashierPartyID as text; GetHcsPaymentRequest leaves Cdf2 to Cdf15 null.
        /// </summary>
        public string Cdf1 { get; set; }
        public string Cdf2 { get; set; }
        public string Cdf3 { get; set; }
        public string Cdf4 { get; set; }
        public string Cdf5 { get; set; }
        public string Cdf6 { get; set; }
        public string Cdf7 { get; set; }
        public string Cdf8 { get; set; }
        public string Cdf9 { get; set; }
        public string Cdf10 { get; set; }
        public string Cdf11 { get; set; }
        public string Cdf12 { get; set; }
        public string Cdf13 { get; set; }
        public string Cdf14 { get; set; }
        public string Cdf15 { get; set; }
    }
}
