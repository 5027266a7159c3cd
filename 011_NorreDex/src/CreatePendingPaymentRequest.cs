/*
 * Carries one pending payment. PribeRelApiClient posts it whole as JSON, and
 * HcsApiClient.GetHcsPaymentRequest copies a subset of its fields into an HcsPaymentRequest.
 */
using System;

namespace NorreDex
{
    // CreatePendingPaymentRequest model
    public class CreatePendingPaymentRequest
    {
        /// <summary>
        /// Copied into error responses, and into the HCS request whose reply must return it
        /// unchanged.
        /// </summary>
        public string RequestID { get; set; }

        public string CaseNumber { get; set; }

        public string CitationNumber { get; set; }

        public DateTime? PaymentDate { get; set; }

        public string DefendantName { get; set; }

        /// <summary>
        /// Not nullable, so an absent amount is 0; it becomes line item 1 and part of the total.
        /// </summary>
        public decimal PaymentAmount { get; set; }

        public string PaymentDescription { get; set; }

        public string PaymentDetail { get; set; }

        public string ReferenceNumber { get; set; }

        public string PayerFirstName { get; set; }

        public string PayerLastName { get; set; }

        public string PayerAddress1 { get; set; }

        public string PayerAddress2 { get; set; }

        public string PayerCity { get; set; }

        public string PayerState { get; set; }

        public string PayerZip { get; set; }

        public int? CaseID { get; set; }

        public int? SchoolElected { get; set; }

        public decimal? ConvenienceFee { get; set; }

        public int? PaymentPlanID { get; set; }

        public string EmailAddress { get; set; }

        public string HomePhoneNumber { get; set; }

        public string MobilePhoneNumber { get; set; }

        public int? NotificationID { get; set; }

        /// <summary>
        /// Null counts as 0 in the total. A second line item is added only when the fee is above 0
        /// and UseEmv is false.
        /// </summary>
        public decimal? FilingFeeAmount { get; set; }

        public string FilingFeeDescription { get; set; }

        public string FilingFeeDetail { get; set; }

        /// <summary>
        /// Sent to HCS as text in Cdf1, or left null when absent.
        /// </summary>
        public int? CashierPartyID { get; set; }

        public string RedirectUrl { get; set; }

        public int? PaymentTypeID { get; set; }

        public int? TransactionID { get; set; }

        /// <summary>
        /// Selects the EMV credentials and PartnerID instead of the entity credentials and
        /// PartnerId1.
        /// </summary>
        public bool UseEmv { get; set; }

        public string PaymentLocation { get; set; }

        public int[] CaseIds { get; set; }

        public string[] CaseNumbers { get; set; }

        public decimal[] PaymentAmounts { get; set; }

        public int EFileId { get; set; }        
    }
}
