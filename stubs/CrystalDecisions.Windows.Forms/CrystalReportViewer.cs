// Stand-in for CrystalDecisions.Windows.Forms: the report viewer shows the plain layout of its
// ReportDocument (see CrystalDecisions.CrystalReports.Engine) in a read-only text box, with a
// Refresh and a Print button.
using System;
using System.Drawing;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public class ViewerEventArgs : EventArgs
    {
        public bool Handled { get; set; }
    }

    public delegate void RefreshEventHandler(object source, ViewerEventArgs e);

    public class CrystalReportViewer : UserControl
    {
        private readonly TextBox _page = new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both, WordWrap = false, Dock = DockStyle.Fill, BackColor = Color.White };
        private object _source;
        private const float BaseSize = 9;

        public event RefreshEventHandler ReportRefresh;

        public CrystalReportViewer()
        {
            _page.Font = new Font(FontFamily.GenericMonospace, BaseSize);
            var bar = new ToolStrip { Dock = DockStyle.Top };
            bar.Items.Add("Refresh", null, (s, e) =>
            {
                var args = new ViewerEventArgs();
                ReportRefresh?.Invoke(this, args);
                if (!args.Handled) RefreshReport();
            });
            // Prints at once with no print dialog, unlike the Crystal viewer's print button, which
            // opens one.
            bar.Items.Add("Print", null, (s, e) => (_source as ReportDocument)?.PrintToPrinter(1, false, 0, 0));
            Controls.Add(_page);
            Controls.Add(bar);
        }

        public object ReportSource
        {
            get => _source;
            set { _source = value; RefreshReport(); }
        }

        public int ActiveViewIndex { get; set; } = -1;
        public bool DisplayGroupTree { get; set; }
        /// <summary>
        /// The selection formulas are only stored and never change what is shown, unlike the
        /// Crystal viewer, which filters the report's records by them.
        /// </summary>
        public string SelectionFormula { get; set; } = "";
        public string ViewTimeSelectionFormula { get; set; } = "";

        public void RefreshReport()
            => _page.Lines = (_source as ReportDocument)?.Render().ToArray() ?? new string[0];

        /// <summary>Zooms to the given percent of the normal size.</summary>
        public void Zoom(int zoomLevel)
            => _page.Font = new Font(FontFamily.GenericMonospace, Math.Max(4f, BaseSize * zoomLevel / 100f));
    }
}
