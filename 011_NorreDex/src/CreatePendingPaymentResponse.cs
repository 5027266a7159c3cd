namespace NorreDex
{
    // CreatePendingPaymentResponse model
    public class CreatePendingPaymentResponse
    {
        // --- START 11535.1 Changes ---
        public string RequestId { get; set; }

        public string PaymentId { get; set; }

        public string ReferenceNumber { get; set; }

        public bool Success { get; set; }

        public string Message { get; set; }

        //--- START 11535.1 (HCS) Changes ---
        public string SwipeUrl { get; set; }

        public string WebUrl { get; set; }
        //--- END 11535.1 (HCS) Changes ---

        public static CreatePendingPaymentResponse CreateErrorResponse(string requestId, string errorMessage)
        {
            return new CreatePendingPaymentResponse
            {
                RequestId = requestId,
                Success = false,
                Message = errorMessage
            };
        }

        /// <summary>
        /// Marks a created payment; SwipeUrl and WebUrl are left unset.
        /// </summary>
        public static CreatePendingPaymentResponse CreateSuccessResponse(string requestId, string referenceNumber, string paymentId)
        {
            return new CreatePendingPaymentResponse
            {
                RequestId = requestId,
                Success = true,
                ReferenceNumber = referenceNumber,
                PaymentId = paymentId
            };
        }
        // --- END 11535.1 Changes ---
    }
}
