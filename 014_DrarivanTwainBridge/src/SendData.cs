/*
 * Message envelope sent to the helper. Method names the call, and SendData<T> adds the parameter
 * with its assembly-qualified type name so the reader can rebuild it.
 */
namespace DrarivanTwainBridge
{
    public class SendData<T> : SendData
    {
        public SendData(string method, T parameter)
        {
            Method = method;
            Parameter = parameter;
            ParameterType = typeof(T).AssemblyQualifiedName;
        }

        public T Parameter { get; set; }
        public string ParameterType { get; set; }
    }
    
    public class SendData
    {
        public SendData()
        {

        }

        public SendData(string method)
        {
            Method = method;
            // Empty is true only for messages built without a parameter.
            Empty = true;
        }

        public bool Cancelled { get; set; }
        public string Method { get; set; }
        public bool Empty { get; set; }
        [System.Text.Json.Serialization.JsonIgnore]
        public object Value { get; set; }
    }
}
