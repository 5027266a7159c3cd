/*
 * Default takes 0, so Tiff is 1 and does not equal TwffTiff, which is 0.
 */
namespace Drarivan.TwainProSdk
{
	public enum ScannedImageFormat
	{
		Default = 0,
		Tiff = 1,
		Bmp = 2,
		Jpeg = 3,
		Pic = 4,
		Pdf = 5
	}
}
