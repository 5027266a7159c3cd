// Stand-in for TXTextControl.Windows.Forms.Ribbon: the ribbon bar is a tab control whose tabs are
// tab pages; the application menu items sit on a first "File" tab, and the formatting tab's buttons
// set bold, italic and underline on the selection of the TextControl that names this ribbon.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using TXTextControl;

namespace TXTextControl.Windows.Forms.Ribbon
{
    public class RibbonForm : Form { }

    public class RibbonColors
    {
        public Color TabColor { get; set; }
    }

    public class Ribbon : TabControl
    {
        public List<Control> ApplicationMenuItems { get; } = new List<Control>();
        public List<ContextualTabGroup> ContextualTabGroups { get; } = new List<ContextualTabGroup>();
        public RibbonColors DisplayColors { get; } = new RibbonColors();
        public bool ReadOnly { get; set; }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            if (ApplicationMenuItems.Count == 0) return;
            var file = new TabPage("File");
            var panel = new FlowLayoutPanel { Dock = DockStyle.Fill };
            panel.Controls.AddRange(ApplicationMenuItems.ToArray());
            file.Controls.Add(panel);
            TabPages.Insert(0, file);
        }

        /// <summary>The text control on the same form whose Ribbon is this one.</summary>
        internal TextControl TextControl
            => FindForm() is Form form ? All(form).OfType<TextControl>().FirstOrDefault(t => t.Ribbon == this) : null;

        private static IEnumerable<Control> All(Control parent)
            => parent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(All(c)));
    }

    public class RibbonTab : TabPage
    {
        public RibbonTab(string text) { Text = text; }
        public string KeyTip { get; set; } = "";
    }

    public class RibbonFormattingTab : RibbonTab
    {
        /// <summary>
        /// The Home tab here holds only bold, italic and underline buttons, each of which toggles
        /// its style on the selection. It has none of the font, size or paragraph controls that the
        /// library's formatting tab offers.
        /// </summary>
        public RibbonFormattingTab() : base("Home")
        {
            var bar = new FlowLayoutPanel { Dock = DockStyle.Fill };
            foreach (var style in new[] { FontStyle.Bold, FontStyle.Italic, FontStyle.Underline })
            {
                var button = new Button { Text = style.ToString(), AutoSize = true };
                button.Click += (s, e) =>
                {
                    var text = (Parent as Ribbon)?.TextControl;
                    if (text?.SelectionFont != null) text.SelectionFont = new Font(text.SelectionFont, text.SelectionFont.Style ^ style);
                };
                bar.Controls.Add(button);
            }
            Controls.Add(bar);
        }
    }

    public class RibbonInsertTab : RibbonTab { public RibbonInsertTab() : base("Insert") { } }
    public class RibbonPageLayoutTab : RibbonTab { public RibbonPageLayoutTab() : base("Page Layout") { } }
    public class RibbonViewTab : RibbonTab { public RibbonViewTab() : base("View") { } }
    public class RibbonProofingTab : RibbonTab { public RibbonProofingTab() : base("Proofing") { } }
    public class RibbonReportingTab : RibbonTab { public RibbonReportingTab() : base("Reports") { } }
    public class RibbonTableLayoutTab : RibbonTab { public RibbonTableLayoutTab() : base("Table Layout") { } }

    /// <summary>Tabs shown only in a context, such as inside a table; the plain control never enters one.</summary>
    public class ContextualTabGroup : System.ComponentModel.Component
    {
        public string Name { get; set; } = "";
        public string Header { get; set; } = "";
        public Color BackColor { get; set; }
        public List<RibbonTab> ContextualTabs { get; } = new List<RibbonTab>();
    }

    public class RibbonToolTip
    {
        public string Description { get; set; } = "";
    }

    public class RibbonButton : Button
    {
        public string KeyTip { get; set; } = "";
        public RibbonToolTip ToolTip { get; } = new RibbonToolTip();
    }

    public class RibbonGroup : FlowLayoutPanel
    {
        public Button DialogBoxLauncher { get; } = new Button();
        public int RowCount { get; set; }
        public bool ShowSeperator { get; set; }
    }
}
