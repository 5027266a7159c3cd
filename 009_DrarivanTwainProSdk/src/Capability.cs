/*
 * Names the integer identifiers of the TWAIN capabilities this SDK refers to, grouped by the block
 * comments rather than sorted by value. Most sit at 0x1000 and above, but IcapPixelType (0x101),
 * IcapUnits (0x102) and CapXferCount (0x0001) are far lower, so a range test such as >= 0x1000
 * would miss them.
 */
namespace Drarivan.TwainProSdk
{
	public enum Capability : int
	{
        // Image Information Effects
		IcapAutoBright                  = 0x1100,
		IcapBrightness                  = 0x1101,
		IcapContrast                    = 0x1103,
		IcapGamma                       = 0x1108,
		IcapPhysicalWidth               = 0x1111,
		IcapPhysicalHeight              = 0x1112,
        IcapPixelType                   = 0x101,
        IcapRotation                    = 0x1121,
		IcapUnits                       = 0x102,
        IcapXNativeResolution           = 0x1116,
        IcapYNativeResolution           = 0x1117,
        IcapXResolution                 = 0x1118,
        IcapYResolution                 = 0x1119,
        IcapXScaling                    = 0x1124,
        IcapYScaling                    = 0x1125,
		// Source Configuration
		CapDeviceOnline                 = 0x100F,
		CapIndicators                   = 0x100b,
		IcapLampstate                   = 0x110d,
		CapUIControllable               = 0x100e,
		CapXferCount                    = 0x0001,
		// Data Source Functionality
		CapAutoFeed                     = 0x1007,
		CapAutoScan                     = 0x1010,
		CapClearPage                    = 0x1008,
		CapDuplex                       = 0x1012,
		CapDuplexEnabled                = 0x1013,
		CapFeederEnabled                = 0x1002,
		CapFeederLoaded                 = 0x1003,
		CapFeedPage                     = 0x1009,
		CapPaperDetectable              = 0x100d,
        /// <summary>
        /// These two sit in the functionality block, yet their numbers fall in the same 0x11xx span
        /// as the first block's members.
        /// </summary>
        IcapBitDepth                    = 0x112B,
        IcapSupportedSizes              = 0x1122
    }
}
