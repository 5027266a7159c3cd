namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Default is 6, so default(PdfCompression) is NoCompression, not Default.
	/// </summary>
	public enum PdfCompression
	{
		NoCompression = 0,
		Group3Fax1d = 1,
		Group3Fax2d = 2,
		Group4 = 3,
		Jbig2 = 4,
		Jpeg = 5,
		Default = 6
	}
}
