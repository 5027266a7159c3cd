// Stand-in for the card charge library's Charge: no card processor can be reached here, so it
// holds only the logging hook that 010's CourtGlobal hands it at start.
using System;
using System.Diagnostics;

namespace CreditCharge.Business
{
    public delegate void LogMessageDelegate(string message, Exception ex, TraceEventType errorType, bool shownToUser);

    public static class Charge
    {
        public static LogMessageDelegate delegateLogMessage;
    }
}
