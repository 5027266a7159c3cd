/*
 * Error kind carried in a reply; ExternalTwainDevice throws a matching exception type for each.
 */
namespace DrarivanTwainBridge
{
    public enum Exceptions
    {
        None = 0,
        Exception = 1,
        Twain = 2,
        OperationCancelled = 3
    }
}
