/*
 * Reply envelope: Error, with ExceptionType and Message, describes a failure to rethrow; otherwise
 * ReceiveData<T>.Value holds the result.
 */
namespace DrarivanTwainBridge
{
    public class ReceiveData<T> : ReceiveData
    {
        public ReceiveData()
        {

        }

        public ReceiveData(T value)
        {
            Value = value;
        }

        public T Value { get; set; }
    }

    public class ReceiveData
    {
        public ReceiveData()
        {

        }

        public bool Error { get; set; }
        public Exceptions ExceptionType { get; set; }
        public string Message { get; set; }
    }
}
