/*
 * The bridge's own error type. It is thrown for pipe send and receive failures, with the original
 * error kept as the inner exception, and for helper errors whose kind is None.
 */
using System;

namespace DrarivanTwainBridge
{
    public class DrarivanTwainBridgeException : Exception
    {
        /// <summary>
        /// Constructor.
        /// </summary>
        public DrarivanTwainBridgeException()
        {

        }

        /// <summary>
        /// Constructor.
        /// </summary>
        public DrarivanTwainBridgeException(string message) : base(message)
        {

        }

        /// <summary>
        /// Constructor.
        /// </summary>
        public DrarivanTwainBridgeException(string message, Exception innerException) : base(message, innerException)
        {

        }
    }
}
