// Stand-in for the signature pad's SigPlusNET control. The pad is a device that is not here: the control
// itself plays the pad, and the signature is written on it with the mouse. The tablet state is the one set
// last (1 on, 0 off); while it is on, strokes are captured, kept as a plain-text signature string
// ("padWidth,padHeight:x,y x,y|x,y ..."), and drawn into an image of the size and pen width asked for.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace Topaz
{
    public class SigPlusNET : Control
    {
        private readonly List<List<Point>> _strokes = new List<List<Point>>();
        private Size _pad = new Size(454, 114);
        private int _state, _justify, _imagePen = 1, _displayPen = 1, _imageWidth = 500, _imageHeight = 100;

        public SigPlusNET()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint, true);
            BackColor = Color.White;
        }

        public void SetTabletState(int state) { _state = state; }
        public int GetTabletState() => _state;
        /// <summary>
        /// The mode argument is ignored and the body is empty, so calling this changes nothing in
        /// this stub; in the Topaz library it sets how the control tests the port of a connected
        /// physical pad.
        /// </summary>
        public void SetTabletComTest(int mode) { }
        public void SetJustifyMode(int mode) { _justify = mode; }
        public void SetImagePenWidth(int width) { _imagePen = Math.Max(1, width); }
        public int GetImagePenWidth() => _imagePen;
        public void SetDisplayPenWidth(int width) { _displayPen = Math.Max(1, width); Invalidate(); }
        public int GetDisplayPenWidth() => _displayPen;
        public void SetImageXSize(int width) { _imageWidth = width; }
        public void SetImageYSize(int height) { _imageHeight = height; }
        public int NumberOfTabletPoints() => _strokes.Sum(s => s.Count);

        public void ClearTablet() { _strokes.Clear(); Invalidate(); }

        public string GetSigString() =>
            $"{_pad.Width},{_pad.Height}:" + string.Join("|", _strokes.Select(s => string.Join(" ", s.Select(p => $"{p.X},{p.Y}"))));

        public void SetSigString(string sig)
        {
            _strokes.Clear();
            var parts = (sig ?? "").Split(':');
            if (parts.Length == 2)
            {
                _pad = ParsePoint(parts[0]) is Point p ? new Size(p) : _pad;
                foreach (var stroke in parts[1].Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries))
                    _strokes.Add(stroke.Split(' ').Select(ParsePoint).Where(q => q != null).Select(q => q.Value).ToList());
            }
            Invalidate();
        }

        private static Point? ParsePoint(string text)
        {
            var xy = text.Split(',');
            return xy.Length == 2 && int.TryParse(xy[0], NumberStyles.Integer, CultureInfo.InvariantCulture, out int x) && int.TryParse(xy[1], NumberStyles.Integer, CultureInfo.InvariantCulture, out int y) ? new Point(x, y) : (Point?)null;
        }

        /// <summary>Justify mode 0 scales the whole pad area to the image; any other mode fits the signature itself, centred.</summary>
        public Image GetSigImage()
        {
            var img = new Bitmap(Math.Max(1, _imageWidth), Math.Max(1, _imageHeight));
            using (var g = Graphics.FromImage(img))
            {
                g.Clear(Color.White);
                var pts = _strokes.SelectMany(s => s).ToList();
                if (pts.Count == 0) return img;
                RectangleF from = new RectangleF(0, 0, Math.Max(1, _pad.Width), Math.Max(1, _pad.Height));
                if (_justify != 0)
                {
                    int l = pts.Min(p => p.X), t = pts.Min(p => p.Y);
                    from = new RectangleF(l, t, Math.Max(1, pts.Max(p => p.X) - l), Math.Max(1, pts.Max(p => p.Y) - t));
                }
                float scale = Math.Min((img.Width - _imagePen) / from.Width, (img.Height - _imagePen) / from.Height);
                if (_justify == 0) { g.ScaleTransform(img.Width / from.Width, img.Height / from.Height); scale = 1; }
                else g.TranslateTransform((img.Width - from.Width * scale) / 2, (img.Height - from.Height * scale) / 2);
                Draw(g, from.Location, scale, _justify == 0 ? _imagePen * from.Width / img.Width : _imagePen);
            }
            return img;
        }

        private void Draw(Graphics g, PointF origin, float scale, float penWidth)
        {
            g.SmoothingMode = SmoothingMode.AntiAlias;
            using (var pen = new Pen(Color.Black, penWidth) { StartCap = LineCap.Round, EndCap = LineCap.Round, LineJoin = LineJoin.Round })
                foreach (var s in _strokes)
                {
                    var pts = s.Select(p => new PointF((p.X - origin.X) * scale, (p.Y - origin.Y) * scale)).ToArray();
                    if (pts.Length == 1) g.FillEllipse(Brushes.Black, pts[0].X - penWidth / 2, pts[0].Y - penWidth / 2, penWidth, penWidth);
                    else g.DrawLines(pen, pts);
                }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (_state == 0 || e.Button != MouseButtons.Left) return;
            _pad = ClientSize;
            _strokes.Add(new List<Point> { e.Location });
            Capture = true;
            Invalidate();
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (_state == 0 || !Capture || _strokes.Count == 0 || e.Button != MouseButtons.Left) return;
            _strokes[_strokes.Count - 1].Add(e.Location);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Draw(e.Graphics, PointF.Empty, 1, _displayPen);
        }
    }
}
