// Stand-in for the Tablet PC ink assembly (Microsoft.Ink): an InkCollector takes ink strokes from the mouse
// on the window whose handle it is given and draws them there; Ink holds and deletes them. No handwriting
// recognition is done: Recognizers holds no recognizer.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.Ink
{
    public class Stroke
    {
        internal readonly List<Point> Points = new List<Point>();
        /// <summary>
        /// In this stub GetPoints gives the mouse positions in the window's pixels, unlike
        /// Microsoft.Ink, whose stroke points are in ink-space (HIMETRIC) units.
        /// </summary>
        public Point[] GetPoints() => Points.ToArray();
    }

    public class Strokes : List<Stroke> { }

    public class Ink
    {
        internal Control Surface;
        public Strokes Strokes { get; } = new Strokes();
        public void DeleteStrokes(Strokes strokes)
        {
            if (ReferenceEquals(strokes, Strokes)) Strokes.Clear(); else foreach (var s in strokes) Strokes.Remove(s);
            Surface?.Invalidate();
        }
    }

    public class Recognizers : List<object> { }

    public class InkCollector : IDisposable
    {
        private readonly Control _surface;
        public InkCollector(IntPtr handle)
        {
            _surface = Control.FromHandle(handle) ?? throw new ArgumentException("No window has this handle.", nameof(handle));
            Ink.Surface = _surface;
            _surface.MouseDown += (s, e) => { if (Enabled && e.Button == MouseButtons.Left) { CollectingInk = true; Ink.Strokes.Add(new Stroke()); AddPoint(e.Location); } };
            _surface.MouseMove += (s, e) => { if (CollectingInk) AddPoint(e.Location); };
            _surface.MouseUp += (s, e) => CollectingInk = false;
            _surface.Paint += (s, e) => { foreach (var stroke in Ink.Strokes) Draw(e.Graphics, stroke.Points); };
        }

        public bool Enabled { get; set; }
        public bool CollectingInk { get; private set; }
        public Ink Ink { get; } = new Ink();

        private void AddPoint(Point p)
        {
            var points = Ink.Strokes[Ink.Strokes.Count - 1].Points;
            points.Add(p);
            using (var g = _surface.CreateGraphics()) Draw(g, points.GetRange(Math.Max(0, points.Count - 2), Math.Min(2, points.Count)));
        }

        private static void Draw(Graphics g, List<Point> points)
        {
            if (points.Count > 1) using (var pen = new Pen(Color.Black, 2)) g.DrawLines(pen, points.ToArray());
        }

        /// <summary>
        /// Dispose here only turns collection off and leaves the mouse and paint handlers attached
        /// to the window, unlike Microsoft.Ink, where it releases the collector.
        /// </summary>
        public void Dispose() { Enabled = false; }
    }
}
