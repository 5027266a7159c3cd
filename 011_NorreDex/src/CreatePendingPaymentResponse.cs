/*
 * Result of a create-payment call, either deserialized from the API reply or built by the two
 * factories below.
 */
namespace NorreDex
{
    // CreatePendingPaymentResponse model
    public class CreatePendingPaymentResponse
    {
        public string RequestId { get; set; }

        public string PaymentId { get; set; }

        public string ReferenceNumber { get; set; }

        public bool Success { get; set; }

        public string Message { get; set; }

        public string SwipeUrl { get; set; }

        public string WebUrl { get; set; }

        /// <summary>
        /// Leaves ReferenceNumber, PaymentId and both URLs null, so callers must check Success
        /// before reading them.
        /// </summary>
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
        /// Sets the identifiers only; SwipeUrl, WebUrl and Message stay null.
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
    }
}
