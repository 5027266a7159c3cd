// Stand-in for the barcode toolkit's BarcodeXpress .NET assembly. Reading is handed on to ZXing.Net:
// it reads the 1D and 2D symbologies ZXing knows (Code 39 and the others named below) from a Bitmap or
// from a packed 24/32 bpp DIB, within the reader's Area (an empty area means the whole image).
// It does not report confidence, skew or other symbologies. UnlockRuntime refuses every code: evaluation mode stays.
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
    public enum BarcodeType { UnknownBarcode = 0, Code39Barcode, Code128Barcode, Code93Barcode, CodabarBarcode, Interleaved2of5Barcode, EAN13Barcode, EAN8Barcode, UPCABarcode, UPCEBarcode, PDF417Barcode, DataMatrixBarcode, QRCodeBarcode }

    public class Licensing
    {
        public void UnlockRuntime(int key1, int key2, int key3, int key4) { }
    }

    public class Result
    {
        public string BarcodeValue { get; internal set; }
        public BarcodeType BarcodeType { get; internal set; }
        public Rectangle Area { get; internal set; }
    }

    public class Reader
    {
        private static readonly Dictionary<BarcodeType, BarcodeFormat> Formats = new Dictionary<BarcodeType, BarcodeFormat>
        {
            [BarcodeType.Code39Barcode] = BarcodeFormat.CODE_39, [BarcodeType.Code128Barcode] = BarcodeFormat.CODE_128,
            [BarcodeType.Code93Barcode] = BarcodeFormat.CODE_93, [BarcodeType.CodabarBarcode] = BarcodeFormat.CODABAR,
            [BarcodeType.Interleaved2of5Barcode] = BarcodeFormat.ITF, [BarcodeType.EAN13Barcode] = BarcodeFormat.EAN_13,
            [BarcodeType.EAN8Barcode] = BarcodeFormat.EAN_8, [BarcodeType.UPCABarcode] = BarcodeFormat.UPC_A,
            [BarcodeType.UPCEBarcode] = BarcodeFormat.UPC_E, [BarcodeType.PDF417Barcode] = BarcodeFormat.PDF_417,
            [BarcodeType.DataMatrixBarcode] = BarcodeFormat.DATA_MATRIX, [BarcodeType.QRCodeBarcode] = BarcodeFormat.QR_CODE,
        };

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
                    reader.Options.PossibleFormats = types.Where(Formats.ContainsKey).Select(t => Formats[t]).ToList();
                var found = reader.DecodeMultiple(part) ?? new ZXing.Result[0];
                return found.Select(r => new Result
                {
                    BarcodeValue = r.Text,
                    BarcodeType = Formats.FirstOrDefault(f => f.Value == r.BarcodeFormat).Key,
                    Area = Bounds(r, area.Location),
                }).ToArray();
            }
        }

        private static Rectangle Bounds(ZXing.Result r, Point offset)
        {
            if (r.ResultPoints == null || r.ResultPoints.Length == 0) return Rectangle.Empty;
            int l = (int)r.ResultPoints.Min(p => p.X), t = (int)r.ResultPoints.Min(p => p.Y);
            return new Rectangle(l + offset.X, t + offset.Y, (int)r.ResultPoints.Max(p => p.X) - l, (int)r.ResultPoints.Max(p => p.Y) - t);
        }
    }

    public class BarcodeXpress : IDisposable
    {
        public Licensing Licensing { get; } = new Licensing();
        public Reader Reader { get; } = new Reader();
        public void Dispose() { }
    }
}
