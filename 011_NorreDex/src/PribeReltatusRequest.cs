using System.Runtime.Serialization;

namespace NorreDex {

    [DataContract]
    public class PribeReltatusRequest {

        [DataMember(Name = nameof(ReferenceNumber))]
        public string ReferenceNumber { get; set; }
        
    }
}
