/*
 * Holds the value sets for pixel type, units and duplex in one enum. Each set restarts at zero, so
 * TwptBW, TwunInches and TwdxNone are all 0. The pixel type numbers match PixelType member for
 * member.
 */
namespace Drarivan.TwainProSdk
{
	public enum CapabilityConstants
	{
		// ICAP_PIXELTYPE
        TwptBW                          = 0,
        TwptGray                        = 1,
        TwptRgb                         = 2,
        TwptPalette                     = 3,
		// ICAP_UNITS
        TwunInches                      = 0,
        TwunCentimeters                 = 1,
        TwunPicas                       = 2,
        TwunPoints                      = 3,
        TwunTwips                       = 4,
        TwunPixels                      = 5,
        TwunMillimeters                 = 6,
		// CAP_DUPLEX
        TwdxNone                        = 0x00,
        Twdx1PassDuplex                 = 0x01,
        Twdx2PassDuplex                 = 0x02
	}
}
