namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Group4 is 4 here but 3 in PdfCompression, so numbers cannot be cast between the two enums.
	/// </summary>
	public enum TiffCompression
	{
		NoCompression = 0,
		Rle = 1,
		Group3Fax1d = 2,
		Group3Fax2d = 3,
		Group4 = 4
	}
}
