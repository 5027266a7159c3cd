// Stand-in for the imaging toolkit's ImagXpress .NET assembly (workspace, licensing, ImageX, save options).
// Images are decoded, held and encoded with System.Drawing (PDF output with PDFsharp); one ImageX is one page of a file.
// The licence stays in force: UnlockRuntime refuses every code, so the workspace stays in evaluation mode.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;

namespace Drarivan.ImagXpressSdk
{
    public enum LicenseEditionType { Imaging = 0, DotNetEdition = 1, ImagXpressStandard = 2, ImagXpressProfessional = 3, Professional = 3, DocumentImagingProfessional = 4 }
    public enum ImageXFormat { Tiff = 2, Pdf = 6 }
    public enum Compression { NoCompression = 1, Group4 = 4, CcittGroup4 = 4, Lzw = 5 }
    public enum ColorSpace { Unknown = 0, BlackWhite = 1 }

    public class Licensing
    {
        public LicenseEditionType LicenseEditionChoice { get; set; }
        /// <summary>No unlock code is known to the stand-in: every code is refused and evaluation mode stays.</summary>
        public void UnlockRuntime(int key1, int key2, int key3, int key4) { }
    }

    /// <summary>The workspace that every image and processor belongs to.</summary>
    public class ImagXpress : Component
    {
        public ImagXpress() { }
        public ImagXpress(IContainer container) { container?.Add(this); }
        public Licensing Licensing { get; } = new Licensing();
    }

    public class ImagXpressException : Exception
    {
        public ImagXpressException(string message, Exception inner = null) : base(message, inner) { }
    }

    public class ImageXException : ImagXpressException
    {
        public ImageXException(string message, Exception inner = null) : base(message, inner) { }
    }

    public class TiffOptions
    {
        public Compression Compression { get; set; } = Compression.NoCompression;
        public bool MultiPage { get; set; }
        public ColorSpace ColorSpace { get; set; }
    }

    public class SaveOptions
    {
        public ImageXFormat Format { get; set; } = ImageXFormat.Tiff;
        public TiffOptions Tiff { get; } = new TiffOptions();
    }

    public class ImageXData
    {
        private readonly ImageX _image;
        internal ImageXData(ImageX image) { _image = image; }
        public int Width => _image.Bitmap.Width;
        public int Height => _image.Bitmap.Height;
        public int BitsPerPixel => _image.BitsPerPixel;
    }

    /// <summary>One page of an image. The pixels are held as a 32 bpp bitmap; BitsPerPixel keeps the depth of the source.</summary>
    public class ImageX : IDisposable
    {
        internal Bitmap Bitmap;
        internal event EventHandler Changed;

        internal ImageX(Bitmap bitmap, int bitsPerPixel, int pageCount = 1)
        {
            Bitmap = bitmap; BitsPerPixel = bitsPerPixel; PageCount = pageCount;
        }

        public int BitsPerPixel { get; private set; }
        public int PageCount { get; }
        public ImageXData ImageXData => new ImageXData(this);

        internal void Replace(Bitmap bitmap, int bitsPerPixel)
        {
            if (!ReferenceEquals(bitmap, Bitmap)) Bitmap?.Dispose();
            Bitmap = bitmap; BitsPerPixel = bitsPerPixel;
            Changed?.Invoke(this, EventArgs.Empty);
        }

        public static ImageX FromFile(ImagXpress workspace, string fileName) => FromFile(workspace, fileName, 1);
        public static ImageX FromFile(ImagXpress workspace, string fileName, int pageNumber)
        {
            try { return FromByteArray(workspace, File.ReadAllBytes(fileName), pageNumber); }
            catch (IOException ex) { throw new ImageXException(ex.Message, ex); }
            catch (UnauthorizedAccessException ex) { throw new ImageXException(ex.Message, ex); }
        }

        public static ImageX FromByteArray(ImagXpress workspace, byte[] data) => FromByteArray(workspace, data, 1);
        public static ImageX FromByteArray(ImagXpress workspace, byte[] data, int pageNumber)
        {
            if (data == null) throw new ImageXException("No image data.");
            return FromStream(workspace, new MemoryStream(data), pageNumber);
        }

        public static ImageX FromStream(ImagXpress workspace, Stream stream) => FromStream(workspace, stream, 1);
        public static ImageX FromStream(ImagXpress workspace, Stream stream, int pageNumber)
        {
            if (stream == null) throw new ImageXException("No image stream.");
            if (stream.CanSeek) stream.Position = 0;
            Image img;
            try { img = Image.FromStream(stream); }
            catch (Exception ex) when (ex is ArgumentException || ex is ExternalException || ex is OutOfMemoryException)
            { throw new ImageXException("The image format is not supported or the data is damaged.", ex); }
            using (img)
            {
                int pages = img.RawFormat.Equals(ImageFormat.Tiff) ? img.GetFrameCount(FrameDimension.Page) : 1;
                if (pageNumber < 1 || pageNumber > pages) throw new ImageXException($"Page {pageNumber} is not in the image ({pages} pages).");
                if (pages > 1) img.SelectActiveFrame(FrameDimension.Page, pageNumber - 1);
                return new ImageX(Pixels.Copy(img), DepthOf(img), pages);
            }
        }

        public static ImageX FromBitmap(ImagXpress workspace, Image bitmap)
        {
            if (bitmap == null) throw new ImageXException("No bitmap.");
            return new ImageX(Pixels.Copy(bitmap), DepthOf(bitmap));
        }

        /// <summary>The depth the file holds: the TIFF tags where the decoder widened the pixels, else the pixel format.</summary>
        private static int DepthOf(Image img)
        {
            try
            {
                if (img.PropertyIdList.Contains(258))
                {
                    int bits = BitConverter.ToInt16(img.GetPropertyItem(258).Value, 0);
                    int samples = img.PropertyIdList.Contains(277) ? BitConverter.ToInt16(img.GetPropertyItem(277).Value, 0) : 1;
                    if (bits > 0) return bits * samples;
                }
            }
            catch (ArgumentException) { }
            int depth = Image.GetPixelFormatSize(img.PixelFormat);
            return depth == 0 ? 24 : depth;
        }

        public ImageX Copy() => new ImageX(Pixels.Copy(Bitmap), BitsPerPixel, PageCount);

        public Bitmap ToBitmap(bool useDataInPlace) => Pixels.Copy(Bitmap);

        /// <summary>A packed 32 bpp bottom-up DIB in global memory; the caller frees it.</summary>
        public IntPtr ToHdib(bool useDataInPlace)
        {
            // The DIB is always 32 bpp whatever BitsPerPixel holds, where ImagXpress hands out the
            // image at its own depth.
            int w = Bitmap.Width, h = Bitmap.Height;
            int[] px = Pixels.Get(Bitmap);
            IntPtr dib = Marshal.AllocHGlobal(40 + w * h * 4);
            int[] header = { 40, w, h, 1 | (32 << 16), 0, w * h * 4, 0, 0, 0, 0 };
            Marshal.Copy(header, 0, dib, header.Length);
            for (int y = 0; y < h; y++) Marshal.Copy(px, (h - 1 - y) * w, dib + 40 + y * w * 4, w);
            return dib;
        }

        /// <summary>Takes the pixels back from a DIB that ToHdib made, at the given depth.</summary>
        internal void FromHdib(IntPtr dib, int bitsPerPixel)
        {
            int w = Marshal.ReadInt32(dib, 4), h = Marshal.ReadInt32(dib, 8);
            int[] px = new int[w * h];
            for (int y = 0; y < h; y++) Marshal.Copy(dib + 40 + y * w * 4, px, (h - 1 - y) * w, w);
            Replace(Pixels.Make(px, w, h, Bitmap.HorizontalResolution, Bitmap.VerticalResolution), bitsPerPixel);
        }

        public void Save(string fileName, SaveOptions options)
        {
            // File.Create replaces any file already there, so Tiff.MultiPage is ignored, where
            // ImagXpress appends the page to an existing multi-page TIFF.
            using (var fs = File.Create(fileName)) SaveStream(fs, options);
        }

        public void SaveStream(Stream stream, ImageXFormat format) => SaveStream(stream, new SaveOptions { Format = format });

        public void SaveStream(Stream stream, SaveOptions options)
        {
            if (Bitmap == null) throw new ImageXException("The image is disposed.");
            if (options.Format == ImageXFormat.Pdf) { SavePdf(stream); return; }
            var c = options.Tiff.Compression;
            // Tiff.Compression only chooses between Group4 and none, so Lzw gives an uncompressed
            // bilevel file and a colour image gets the platform encoder's default, where
            // ImagXpress writes the compression that is asked for.
            bool bilevel = BitsPerPixel == 1 || options.Tiff.ColorSpace == ColorSpace.BlackWhite || c == Compression.Group4;
            if (!bilevel) { Bitmap.Save(stream, ImageFormat.Tiff); return; }
            using (var mono = Pixels.ToBilevel(Bitmap))
            {
                var codec = ImageCodecInfo.GetImageEncoders().First(e => e.FormatID == ImageFormat.Tiff.Guid);
                var ep = new EncoderParameters(1);
                ep.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Compression,
                    (long)(c == Compression.Group4 ? EncoderValue.CompressionCCITT4 : EncoderValue.CompressionNone));
                var buffer = new MemoryStream();
                try { mono.Save(buffer, codec, ep); }
                catch (Exception ex) when (ex is NotImplementedException || ex is ExternalException || ex is ArgumentException)
                {
                    // Where the platform's encoder writes no 1 bpp TIFF (libgdiplus), an uncompressed bilevel TIFF is written.
                    buffer.SetLength(0);
                    Pixels.WriteBilevelTiff(buffer, Pixels.Get(Bitmap), Bitmap.Width, Bitmap.Height, Bitmap.HorizontalResolution);
                }
                buffer.WriteTo(stream);
            }
        }

        /// <summary>One PDF page of the image's size at its resolution (PDFsharp); a 1 bpp image stays bilevel.</summary>
        private void SavePdf(Stream stream)
        {
            var png = new MemoryStream();
            if (BitsPerPixel == 1) using (var mono = Pixels.ToBilevel(Bitmap)) mono.Save(png, ImageFormat.Png);
            else Bitmap.Save(png, ImageFormat.Png);
            png.Position = 0;
            float dpiX = Bitmap.HorizontalResolution > 0 ? Bitmap.HorizontalResolution : 96, dpiY = Bitmap.VerticalResolution > 0 ? Bitmap.VerticalResolution : 96;
            using (var doc = new PdfSharp.Pdf.PdfDocument())
            using (var image = PdfSharp.Drawing.XImage.FromStream(png))
            {
                var page = doc.AddPage();
                page.Width = PdfSharp.Drawing.XUnit.FromPoint(Bitmap.Width * 72.0 / dpiX);
                page.Height = PdfSharp.Drawing.XUnit.FromPoint(Bitmap.Height * 72.0 / dpiY);
                using (var g = PdfSharp.Drawing.XGraphics.FromPdfPage(page))
                    g.DrawImage(image, 0, 0, page.Width.Point, page.Height.Point);
                doc.Save(stream, false);
            }
        }

        public void Dispose()
        {
            Bitmap?.Dispose();
            Bitmap = null;
            BitsPerPixel = 0;
        }
    }
}
