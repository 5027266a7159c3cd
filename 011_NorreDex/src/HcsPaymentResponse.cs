/*
 * Reply from GenerateTID; RequestID must echo the request's ID, or GenerateTID throws.
 */
namespace NorreDex
{
    public class HcsPaymentResponse
    {
        public string RequestID { get; set; }
        public string TransactionID { get; set; }
        public string RequestStatus { get; set; }

        public string StatusMessage { get; set; }

        public string ProductUrl { get; set; }
    }
}
