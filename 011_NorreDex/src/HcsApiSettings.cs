/*
 * Configuration bag for HcsApiClient, copied once into its readonly fields. It holds two
 * credential sets, entity and EMV, and each request picks one through UseEmv.
 */
namespace NorreDex
{
    class HcsApiSettings
    {
        internal string HcsGatewayUrl { get; set; }

        internal string HcsSwipeUrl { get; set; }

        internal string HcsWebUrl { get; set; }

        internal string HcsEntityId { get; set; }

        internal string HcsUsername { get; set; }

        internal string HcsPassword { get; set; }

        internal string HcsPaymentPartnerId { get; set; }

        internal string HcsFilingFeePartnerId { get; set; }

        internal string ConfirmationPostUrl { get; set; }

        /// <summary>
        /// Seconds; multiplied by 1000 for RestSharp.
        /// </summary>
        internal int Timeout { get; set; }

        internal string EmvUsername { get; set; }

        internal string EmvPassword { get; set; }
    }
}
