/*
 * Names the status numbers a TWAIN source reports for an operation. TwccCustomBase at 0x8000 is
 * listed first but lies far above the rest, which run from 0x0000 to 0x001C. In the TWAIN scheme,
 * codes from that base upward are defined by each source, so such a code may have no name here.
 */
namespace Drarivan.TwainProSdk
{
    public enum ConditionCode
    {
        // General status codes:
        TwccCustomBase                  = 0x8000,
        /// <summary>
        /// default(ConditionCode) is TwccSuccess, so an unset code reads as success.
        /// </summary>
        TwccSuccess                     = 0x0000,
        TwccBummer                      = 0x0001,
        TwccLowMemory                   = 0x0002,
        TwccNods                        = 0x0003,
        TwccMaxConnections              = 0x0004,
        TwccOperationError              = 0x0005,
        TwccBadCap                      = 0x0006,
        TwccBadProtocol                 = 0x0009,
        TwccBadValue                    = 0x000A,
        TwccSeqError                    = 0x000B,
        TwccBadDest                     = 0x000C,
        TwccCapUnsupported              = 0x000D,
        TwccCapBadOperation             = 0x000E,
        TwccCapSeqError                 = 0x000F,
        TwccDenied                      = 0x0010,
        TwccFileExists                  = 0x0011,
        TwccFileNotFound                = 0x0012,
        TwccNotEmpty                    = 0x0013,
        TwccPaperJam                    = 0x0014,
        TwccPaperDoubleFeed             = 0x0015,
        TwccFileWriteError              = 0x0016,
        TwccCheckDeviceOnline           = 0x0017,
        TwccInterlock                   = 0x0018,
        TwccDamagedCorner               = 0x0019,
        TwccFocusError                  = 0x001A,
        TwccDocTooLight                 = 0x001B,
        TwccDocTooDark                  = 0x001C
    }
}
