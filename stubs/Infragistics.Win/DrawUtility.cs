// Stand-in for the vendor assembly Infragistics.Win: DrawUtility, the text measuring and drawing
// helpers that FENRIZA.DradaNo's index list box calls, over GDI+.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    public static class DrawUtility
    {
        public static Graphics GetCachedGraphics(Control control) => control.CreateGraphics();
        public static void ReleaseCachedGraphics(Graphics g) => g?.Dispose();
        public static SizeF MeasureString(Graphics g, string text, Font font) => g.MeasureString(text, font);
        public static SizeF MeasureString(Graphics g, string text, Font font, int length, StringFormat format) =>
            g.MeasureString(text.Substring(0, System.Math.Min(length, text.Length)), font, new SizeF(float.MaxValue, float.MaxValue), format);
        public static void DrawString(Graphics g, string text, Font font, Brush brush, Rectangle bounds, StringFormat format) =>
            g.DrawString(text, font, brush, bounds, format);
    }
}
