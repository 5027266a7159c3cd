/*
 * Holds the status of one payment as a DataContract object: its reference and confirmation, its
 * fee and amount as decimals, a success flag and a message. Each member is serialized under the
 * name of its own property, and the static factory builds the failed case from a reference and a
 * message alone.
 */
using System.Runtime.Serialization;

namespace NorreDex {

    [DataContract]
    public class PribeRelStatusResponse {

        /// <summary>
        /// nameof ties each serialized name to its property name, so renaming a property also
        /// renames its field on the wire.
        /// </summary>
        [DataMember(Name = nameof(ReferenceNumber))]
        public string ReferenceNumber { get; set; }

        [DataMember(Name = nameof(PaymentStatus))]
        public string PaymentStatus { get; set; }
        
        [DataMember(Name = nameof(ConfirmationNumber))]
        public string ConfirmationNumber { get; set; }
        
        [DataMember(Name = nameof(ConvenienceFee))]
        public decimal ConvenienceFee { get; set; }
        
        [DataMember(Name = nameof(PaymentAmount))]
        public decimal PaymentAmount { get; set; }
        
        [DataMember(Name = nameof(Success))]
        public bool Success { get; set; }
        
        [DataMember(Name = nameof(Message))]
        public string Message { get; set; }

        /// <summary>
        /// Builds a failed response carrying the reference and message. Status, confirmation number
        /// and amounts keep their defaults.
        /// </summary>
        public static PribeRelStatusResponse CreateErrorResponse(string referenceNumber, string errorMessage) {
            return new PribeRelStatusResponse {
                ReferenceNumber = referenceNumber,
                Success = false,
                Message = errorMessage
            };
        }
    }
}
