/*
 * Error reported by TWAIN handling. ExternalTwainDevice throws it when the helper's reply has the
 * Twain error kind, and it is the base of OperationCancelledException.
 */
using System;

namespace DrarivanTwainBridge
{
    public class TwainException : Exception
    {
        /// <summary>
        /// Constructor.
        /// </summary>
        public TwainException()
        {

        }

        /// <summary>
        /// Constructor.
        /// </summary>
        public TwainException(string message) : base(message)
        {
            
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        public TwainException(string message, Exception innerException) : base(message, innerException)
        {
            
        }
    }
}
