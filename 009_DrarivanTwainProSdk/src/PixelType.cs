/*
 * Uses the same four numbers as the pixel type block of CapabilityConstants, so casts between them
 * keep the name.
 */
namespace Drarivan.TwainProSdk
{
	public enum PixelType
	{
		TwptBW = 0,
		TwptGray = 1,
		TwptRgb = 2,
		TwptPalette = 3
	}
}
