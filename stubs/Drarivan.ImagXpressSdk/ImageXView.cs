// Stand-in for the imaging toolkit's ImageXView: a scrollable Windows Forms control that shows an ImageX
// at a zoom factor, fits it to the window, draws a rubber band that reports its area in image pixels, and lends
// its image to the annotation engine that brands annotations into it.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Drarivan.ImagXpressSdk
{
    public enum ZoomToFitType
    {
        Best = 0, BestFit = 0, FitBest = 0, ScaleToBest = 0, FitHeightAndWidth = 0,
        Width = 1, FitVisibleWidth = 1,
        Height = 2, FitVisibleHeight = 2, FitHeightOnly = 2,
    }
    /// <summary>BestFit fits the image when it is set, when BestFit is chosen and when the view resizes; the others keep the zoom factor.</summary>
    public enum AutoResizeType { None = 0, CropImage = 1, BestFit = 2 }
    public enum ImageXViewBorderStyle { None = 0, Fixed3D = 2 }

    public class ImageXView : ScrollableControl
    {
        private ImageX _image;
        private double _zoom = 1;
        private AutoResizeType _autoResize = AutoResizeType.BestFit;
        private ImageXViewBorderStyle _border = ImageXViewBorderStyle.Fixed3D;

        public ImageXView()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            AutoScroll = true;
            Rubberband = new Rubberband(this);
        }
        public ImageXView(IContainer container) : this() { container?.Add(this); }
        public ImageXView(ImagXpress workspace) : this() { Workspace = workspace; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ImagXpress Workspace { get; set; }
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Rubberband Rubberband { get; }
        /// <summary>The smallest scroll position.</summary>
        public Size Minimum => Size.Empty;

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ImageX Image
        {
            get => _image;
            set
            {
                if (_image != null) _image.Changed -= ImageChanged;
                _image = value;
                if (_image != null) _image.Changed += ImageChanged;
                if (_image != null && _autoResize == AutoResizeType.BestFit) ZoomToFit(ZoomToFitType.Best); else Relayout();
            }
        }

        public double ZoomFactor
        {
            get => _zoom;
            set { if (value > 0.01 && value < 100) { _zoom = value; Relayout(); } }
        }

        public AutoResizeType AutoResize
        {
            get => _autoResize;
            set { if (value == _autoResize) return; _autoResize = value; if (value == AutoResizeType.BestFit && _image != null) ZoomToFit(ZoomToFitType.Best); }
        }

        public ImageXViewBorderStyle BorderStyle
        {
            get => _border;
            set { _border = value; Invalidate(); }
        }

        /// <summary>The image pixel offset, in view pixels, of the window's top left corner.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Point ScrollPosition
        {
            get => new Point(-AutoScrollPosition.X, -AutoScrollPosition.Y);
            set { AutoScrollPosition = value; Invalidate(); }
        }

        public void ZoomToFit(ZoomToFitType type)
        {
            if (_image?.Bitmap == null) return;
            var area = ClientSize;
            double zx = (double)Math.Max(1, area.Width - 2) / _image.Bitmap.Width, zy = (double)Math.Max(1, area.Height - 2) / _image.Bitmap.Height;
            ZoomFactor = type == ZoomToFitType.Width ? zx : type == ZoomToFitType.Height ? zy : Math.Min(zx, zy);
        }

        internal Point ToImage(Point p) => new Point((int)((p.X + ScrollPosition.X) / _zoom), (int)((p.Y + ScrollPosition.Y) / _zoom));
        internal Point ToView(Point p) => new Point((int)(p.X * _zoom) - ScrollPosition.X, (int)(p.Y * _zoom) - ScrollPosition.Y);

        private void ImageChanged(object sender, EventArgs e) => Relayout();

        private void Relayout()
        {
            var b = _image?.Bitmap;
            AutoScrollMinSize = b == null ? Size.Empty : new Size((int)(b.Width * _zoom), (int)(b.Height * _zoom));
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            if (_autoResize == AutoResizeType.BestFit && _image != null) ZoomToFit(ZoomToFitType.Best);
        }

        /// <summary>The annotation engine (stubs/DrarivanWorker), given this view's window, brands its annotations
        /// into the image through two messages: the first hands it the image as a DIB, the second takes the DIB back
        /// at the depth in wParam.</summary>
        protected override void WndProc(ref Message m)
        {
            if (m.Msg == 0x7B00) m.Result = _image?.Bitmap == null ? IntPtr.Zero : _image.ToHdib(false);
            else if (m.Msg == 0x7B01 && _image?.Bitmap != null) _image.FromHdib(m.LParam, (int)m.WParam);
            else base.WndProc(ref m);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.Clear(BackColor);
            var b = _image?.Bitmap;
            if (b != null)
            {
                e.Graphics.InterpolationMode = _zoom < 1 ? InterpolationMode.HighQualityBilinear : InterpolationMode.NearestNeighbor;
                e.Graphics.DrawImage(b, new Rectangle(AutoScrollPosition.X, AutoScrollPosition.Y, (int)(b.Width * _zoom), (int)(b.Height * _zoom)));
            }
            if (Rubberband.Enabled && Rubberband.Started)
            {
                var r = Rubberband.Dimensions;
                var tl = ToView(r.Location);
                using (var pen = new Pen(Color.Red) { DashStyle = DashStyle.Dash })
                    e.Graphics.DrawRectangle(pen, tl.X, tl.Y, (int)(r.Width * _zoom), (int)(r.Height * _zoom));
            }
            if (_border != ImageXViewBorderStyle.None)
                ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Sunken);
            base.OnPaint(e);
        }
    }

    /// <summary>The drag rectangle of a view. Start and Update take view points; Dimensions is in image pixels.</summary>
    public class Rubberband
    {
        private readonly ImageXView _view;
        private Point _start, _end;
        private bool _enabled;
        internal Rubberband(ImageXView view) { _view = view; }

        internal bool Started { get; private set; }
        public bool Enabled
        {
            get => _enabled;
            set { _enabled = value; if (!value) Started = false; _view.Invalidate(); }
        }

        public Rectangle Dimensions => Rectangle.FromLTRB(Math.Min(_start.X, _end.X), Math.Min(_start.Y, _end.Y), Math.Max(_start.X, _end.X), Math.Max(_start.Y, _end.Y));

        public void Start(Point point, bool constrain)
        {
            _start = _end = _view.ToImage(point);
            Started = true;
            _view.Invalidate();
        }

        public void Update(Point point)
        {
            _end = _view.ToImage(point);
            _view.Invalidate();
        }

        /// <summary>Drops the drawn band.</summary>
        public void Clear()
        {
            _start = _end = Point.Empty;
            Started = false;
            _view.Invalidate();
        }
    }
}
