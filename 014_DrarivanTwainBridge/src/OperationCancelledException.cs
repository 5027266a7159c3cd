/*
 * Raised when the helper reports a cancelled operation. It derives from TwainException, so
 * handlers that catch TwainException also catch cancellations unless a more specific catch comes
 * first.
 */
using System;

namespace DrarivanTwainBridge
{
    public class OperationCancelledException : TwainException
    {
        /// <summary>
        /// Constructor.
        /// </summary>
        public OperationCancelledException()
        {

        }

        /// <summary>
        /// Constructor.
        /// </summary>
        public OperationCancelledException(string message) : base(message)
        {

        }

        /// <summary>
        /// Constructor.
        /// </summary>
        public OperationCancelledException(string message, Exception innerException) : base(message, innerException)
        {
            
        }
    }
}
