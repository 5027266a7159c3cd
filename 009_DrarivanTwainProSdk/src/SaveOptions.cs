namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Options for ScannedImage.SaveFile: the file format and the settings of each format that the
	/// save hands to the worker.
	/// </summary>
	public class SaveOptions
	{
		public ScannedImageFormat Format { get; set; } = ScannedImageFormat.Default;
		public FtpOptions FtpOptions { get; } = new FtpOptions();
		public JpegOptions Jpeg { get; } = new JpegOptions();
		public PdfOptions Pdf { get; } = new PdfOptions();
		public TiffOptions Tiff { get; } = new TiffOptions();
		public PicOptions Pic { get; } = new PicOptions();
	}

	public class JpegOptions
	{
		public SubSampling SubSampling { get; set; } = SubSampling.SubSampling411;
		public int Luminance { get; set; } = 10;
		public int Chrominance { get; set; } = 10;
		public bool Progressive { get; set; }
	}

	public class PdfOptions : JpegOptions
	{
		public PdfCompression Compression { get; set; } = PdfCompression.Default;
		public EncodeModeCompression EncodeModeCompression { get; set; }
		public FileOrganizationCompression FileOrganizationCompression { get; set; }
		public int LoosenessCompression { get; set; }
		public bool InvertedRegion { get; set; }
		public bool SwapBlackAndWhite { get; set; }
		public bool MultiPage { get; set; }
	}

	public class TiffOptions
	{
		public TiffCompression Compression { get; set; } = TiffCompression.NoCompression;
		public bool MultiPage { get; set; }
		/// <summary>
		/// Set with IFDOffset to append the next page after the one saved last.
		/// </summary>
		public bool UseIFDOffset { get; set; }
		public int IFDOffset { get; set; }
	}

	public class PicOptions
	{
		public string Password { get; set; } = "";
	}
}
