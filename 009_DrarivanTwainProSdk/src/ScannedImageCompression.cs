/*
 * Matches the ICAP_COMPRESSION block of AdvancedCapabilityConstants number for number, 0 to 6.
 */
namespace Drarivan.TwainProSdk
{
	public enum ScannedImageCompression
	{
		TwcpNone = 0,
		TwcpPackbits = 1,
		TwcpGroup31D = 2,
		TwcpGroup31DEol = 3,
		TwcpGroup32D = 4,
		TwcpGroup4 = 5,
		TwcpJpeg = 6
	}
}
