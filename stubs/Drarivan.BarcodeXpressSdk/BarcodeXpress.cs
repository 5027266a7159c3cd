// Stand-in for the barcode toolkit's BarcodeXpress .NET assembly. Reading is handed on to ZXing.Net:
// it reads Code 39, or with UnknownBarcode every symbology ZXing knows, from a Bitmap or from a packed
// 24/32 bpp DIB, within the reader's Area (an empty area means the whole image). It reports the value only:
// no confidence, skew or position. UnlockRuntime refuses every code: evaluation mode stays.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using System.Runtime.InteropServices;
using ZXing;

namespace Drarivan.BarcodeXpressSdk
{
    /// <summary>UnknownBarcode in the list asks for every symbology the reader knows.</summary>
    public enum BarcodeType { UnknownBarcode = 0, Code39Barcode = 1 }

    public class Licensing
    {
        public void UnlockRuntime(int key1, int key2, int key3, int key4) { }
    }

    public class Result
    {
        public string BarcodeValue { get; internal set; }
    }

    public class Reader
    {

        public BarcodeType[] BarcodeTypes { get; set; } = { BarcodeType.UnknownBarcode };
        public Rectangle Area { get; set; }

        /// <summary>Reads a packed DIB (BITMAPINFOHEADER then pixels) of 24 or 32 bits per pixel.</summary>
        public Result[] Analyze(IntPtr dib)
        {
            if (dib == IntPtr.Zero) throw new ArgumentNullException(nameof(dib));
            int headerSize = Marshal.ReadInt32(dib), w = Marshal.ReadInt32(dib, 4), h = Marshal.ReadInt32(dib, 8);
            int bits = Marshal.ReadInt16(dib, 14), compression = Marshal.ReadInt32(dib, 16);
            if ((bits != 24 && bits != 32) || compression != 0) throw new NotSupportedException("Only uncompressed 24 and 32 bpp DIBs are read.");
            int stride = (w * bits / 8 + 3) & ~3, rows = Math.Abs(h);
            using (var bmp = new Bitmap(w, rows, bits == 32 ? PixelFormat.Format32bppRgb : PixelFormat.Format24bppRgb))
            {
                var d = bmp.LockBits(new Rectangle(0, 0, w, rows), ImageLockMode.WriteOnly, bmp.PixelFormat);
                var row = new byte[stride];
                for (int y = 0; y < rows; y++)
                {
                    Marshal.Copy(dib + headerSize + y * stride, row, 0, stride);
                    Marshal.Copy(row, 0, d.Scan0 + (h > 0 ? rows - 1 - y : y) * d.Stride, Math.Min(stride, d.Stride));
                }
                bmp.UnlockBits(d);
                return Analyze(bmp);
            }
        }

        public Result[] Analyze(Bitmap bitmap)
        {
            var area = Area.Width > 0 && Area.Height > 0 ? Rectangle.Intersect(Area, new Rectangle(Point.Empty, bitmap.Size)) : new Rectangle(Point.Empty, bitmap.Size);
            using (var part = bitmap.Clone(area, PixelFormat.Format32bppArgb))
            {
                var types = BarcodeTypes ?? new BarcodeType[0];
                var reader = new BarcodeReader { AutoRotate = true };
                reader.Options.TryHarder = true;
                if (!types.Contains(BarcodeType.UnknownBarcode))
                    reader.Options.PossibleFormats = new List<BarcodeFormat> { BarcodeFormat.CODE_39 };
                var found = reader.DecodeMultiple(part) ?? new ZXing.Result[0];
                return found.Select(r => new Result { BarcodeValue = r.Text }).ToArray();
            }
        }
    }

    public class BarcodeXpress : IDisposable
    {
        public Licensing Licensing { get; } = new Licensing();
        public Reader Reader { get; } = new Reader();
        public void Dispose() { }
    }
}
