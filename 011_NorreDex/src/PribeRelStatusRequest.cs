/*
 * Data contract for a status query that carries one reference number.
 */
using System.Runtime.Serialization;

namespace NorreDex {

    [DataContract]
    public class PribeRelStatusRequest {

        [DataMember(Name = nameof(ReferenceNumber))]
        public string ReferenceNumber { get; set; }
        
    }
}
