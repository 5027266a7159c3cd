// Stand-in for the vendor assembly Infragistics.Win.UltraWinTabbedMdi: shows the MDI children of a
// form as tabs on a strip above the MDI client; clicking a tab activates its form.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabbedMdi
{
    public class MdiTabSettings
    {
        public AppearanceBase TabAppearance { get; set; } = new Appearance();
        public AppearanceBase SelectedTabAppearance { get; set; } = new Appearance();
        public AppearanceBase ActiveTabAppearance { get; set; } = new Appearance();
        public AppearanceBase HotTrackTabAppearance { get; set; } = new Appearance();
        public DefaultableBoolean HotTrack { get; set; }
        public DefaultableBoolean AllowClose { get; set; }
    }

    public class MdiTabGroupSettings
    {
        public int TabHeight { get; set; }
        public int MaxTabWidth { get; set; }
        public Infragistics.Win.UltraWinTabs.TabSizing TabSizing { get; set; }
    }

    public class MdiTab : IDisposable
    {
        public void Dispose() { }
        internal ToolStripButton Button;
        internal MdiTab(Form form, MdiTabGroup group) { Form = form; TabGroup = group; Key = form.Name; }
        public Form Form { get; }
        public string Key { get; set; }
        public string Text => Form.Text;
        public string TextResolved => Form.Text;
        public object Tag { get; set; }
        public string ToolTip { get => Button?.ToolTipText; set { if (Button != null) Button.ToolTipText = value; } }
        public MdiTabSettings Settings { get; } = new MdiTabSettings();
        public MdiTabGroup TabGroup { get; }
        public bool IsSelected => TabGroup.SelectedTab == this;
        public void Close() => Form.Close();
        public void Activate() => Form.Activate();
        /// <summary>
        /// Does nothing here; the library scrolls its tab row so this tab shows, while this strip
        /// moves the tabs that do not fit into its overflow list.
        /// </summary>
        public void EnsureTabInView() { }
    }

    public class MdiTabsBaseCollection : IEnumerable<MdiTab>, IEnumerable
    {
        internal readonly List<MdiTab> List = new List<MdiTab>();
        public int Count => List.Count;
        public MdiTab this[int index] => List[index];
        public MdiTab this[string key] => List.FirstOrDefault(t => t.Key == key);
        public int IndexOf(MdiTab t) => List.IndexOf(t);
        public MdiTabEnumerator GetEnumerator() => new MdiTabEnumerator(List);
        IEnumerator<MdiTab> IEnumerable<MdiTab>.GetEnumerator() => List.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => List.GetEnumerator();
        public class MdiTabEnumerator : Infragistics.Shared.TypedEnumerator<MdiTab> { public MdiTabEnumerator(IEnumerable<MdiTab> items) : base(items) { } }
    }

    public class MdiTabGroup
    {
        internal MdiTabGroup(UltraTabbedMdiManager m) { Manager = m; }
        internal UltraTabbedMdiManager Manager { get; }
        public MdiTabsBaseCollection Tabs { get; } = new MdiTabsBaseCollection();
        public MdiTab SelectedTab { get => Manager.ActiveTab; set => value?.Form.Activate(); }
        public string Key { get; set; }
    }

    public class MdiTabGroupsCollection : IEnumerable<MdiTabGroup>, IEnumerable
    {
        internal readonly List<MdiTabGroup> List = new List<MdiTabGroup>();
        // the one group is kept, but counts only while it has tabs: the vendor's manager drops an empty group
        public int Count => List.Count(g => g.Tabs.Count > 0);
        public MdiTabGroup this[int index] => List[index];
        public MdiTabGroupEnumerator GetEnumerator() => new MdiTabGroupEnumerator(List);
        IEnumerator<MdiTabGroup> IEnumerable<MdiTabGroup>.GetEnumerator() => List.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => List.GetEnumerator();
        public class MdiTabGroupEnumerator : Infragistics.Shared.TypedEnumerator<MdiTabGroup> { public MdiTabGroupEnumerator(IEnumerable<MdiTabGroup> items) : base(items) { } }
    }

    public class MdiTabEventArgs : EventArgs { public MdiTabEventArgs(MdiTab tab) { Tab = tab; } public MdiTab Tab { get; } }
    public class CancelableMdiTabEventArgs : CancelEventArgs { public CancelableMdiTabEventArgs(MdiTab tab) { Tab = tab; } public MdiTab Tab { get; } }
    public class MdiTabContextMenuEventArgs : CancelEventArgs
    {
        public MdiTabContextMenuEventArgs(MdiTab tab, ContextMenu menu) { Tab = tab; ContextMenu = menu; }
        public MdiTab Tab { get; }
        public ContextMenu ContextMenu { get; }
        public MdiTabContextMenu ContextMenuType { get; set; }
    }
    public enum MdiTabContextMenu { Default, Reposition }
    public delegate void MdiTabEventHandler(object sender, MdiTabEventArgs e);
    public delegate void CancelableMdiTabEventHandler(object sender, CancelableMdiTabEventArgs e);
    public delegate void MdiTabContextMenuEventHandler(object sender, MdiTabContextMenuEventArgs e);

    /// <summary>Keeps one tab per MDI child of its MdiParent; the tab row shows while a child is open.</summary>
    public class UltraTabbedMdiManager : Component, ISupportInitialize
    {
        Form _parent;
        readonly ToolStrip _strip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, RenderMode = ToolStripRenderMode.System, CanOverflow = true, Visible = false };
        MdiTab _active;

        /// <summary>
        /// One group holds every tab; the library can split the tabs into several groups.
        /// </summary>
        public UltraTabbedMdiManager() { TabGroups.List.Add(new MdiTabGroup(this)); }
        public UltraTabbedMdiManager(IContainer container) : this() { container?.Add(this); }
        public MdiTabGroupsCollection TabGroups { get; } = new MdiTabGroupsCollection();
        /// <summary>
        /// TabSettings, TabGroupSettings, ViewStyle and ImageSize are stored only: the buttons keep
        /// the ToolStrip's look, and AllowClose does not take the Close item out of a tab's menu.
        /// </summary>
        public MdiTabSettings TabSettings { get; } = new MdiTabSettings();
        public MdiTabGroupSettings TabGroupSettings { get; } = new MdiTabGroupSettings();
        public ViewStyle ViewStyle { get; set; }
        public Size ImageSize { get; set; }
        public string SettingsKey { get; set; }
        /// <summary>
        /// Stored only: the children stay tabbed and maximized whatever its value, where the
        /// library leaves them as plain MDI windows while it is disabled.
        /// </summary>
        public bool Enabled { get; set; } = true;
        Form _closed;
        // A child's Activated comes before the parent's MdiChildActivate under Mono: its tab is made when first asked for.
        public MdiTab ActiveTab => _parent?.ActiveMdiChild is Form f && f != _closed && !f.IsDisposed ? TabOf(f) : _active;
        public event MdiTabEventHandler TabActivated;
        public event MdiTabEventHandler TabDisplayed;
        public event MdiTabEventHandler TabClosed;
        public event CancelableMdiTabEventHandler TabClosing;
        public event CancelableMdiTabEventHandler TabSelecting;
        public event MdiTabContextMenuEventHandler InitializeContextMenu;

        public Form MdiParent
        {
            get => _parent;
            set
            {
                if (_parent != null) _parent.MdiChildActivate -= OnChildActivate;
                _parent = value;
                if (value == null) return;
                value.MdiChildActivate += OnChildActivate;
                value.Controls.Add(_strip);
                var client = value.Controls.OfType<MdiClient>().FirstOrDefault();
                value.Controls.SetChildIndex(_strip, 0);
                if (client != null) value.Controls.SetChildIndex(client, 0);
            }
        }

        public MdiTab TabFromKey(string key) => TabGroups.SelectMany(g => g.Tabs).FirstOrDefault(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase));
        // A shown MDI child has its tab, also in its first Activated.
        public MdiTab TabFromForm(Form f) => f != null && _parent != null && f.MdiParent == _parent && f.Visible && f != _closed && !f.IsDisposed ? TabOf(f) : FindTab(f);
        MdiTab FindTab(Form f) => TabGroups.SelectMany(g => g.Tabs).FirstOrDefault(t => t.Form == f);
        public void BeginInit() { }
        public void EndInit() { }

        void OnChildActivate(object sender, EventArgs e)
        {
            var f = _parent.ActiveMdiChild;
            if (f == null) return;
            if (_active != null && _active.Form != f && _active.Form != _closed && !_active.Form.IsDisposed) LeaveChild(_active.Form);
            var tab = TabOf(f);
            _active = tab;
            foreach (var t in TabGroups[0].Tabs) if (t.Button != null) t.Button.Checked = t == tab;
            TabActivated?.Invoke(this, new MdiTabEventArgs(tab));
        }

        // Windows moves the focus out of the child left: its focused control and the controls around it up
        // to the child are validated (a date box writes the date typed in its text box), and they and the
        // child raise Leave; Mono raises neither when another MDI child is activated. The validation comes
        // first, so that the child's Leave (a case window saves its case) takes the value just entered.
        static void LeaveChild(Form form)
        {
            Control c = form;
            while (c is ContainerControl cc && cc.ActiveControl != null) c = cc.ActiveControl;
            var args = new CancelEventArgs();
            for (var v = c; v != null && v != form && !args.Cancel; v = v.Parent)
            {
                Raise(v, "OnValidating", args);
                if (!args.Cancel) Raise(v, "OnValidated", EventArgs.Empty);
            }
            for (; c != null; c = c == form ? null : c.Parent) Raise(c, "OnLeave", EventArgs.Empty);
        }

        static void Raise(Control c, string method, EventArgs e) =>
            typeof(Control).GetMethod(method, System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(c, new object[] { e });

        MdiTab TabOf(Form f)
        {
            var tab = FindTab(f);
            if (tab == null)
            {
                var group = TabGroups[0];
                tab = new MdiTab(f, group);
                group.Tabs.List.Add(tab);
                f.WindowState = FormWindowState.Maximized;
                f.FormClosing += (s, a) => { if (a.Cancel) return; var c = new CancelableMdiTabEventArgs(tab); TabClosing?.Invoke(this, c); a.Cancel = c.Cancel; };
                f.FormClosed += (s, a) => { _closed = f; Remove(tab); };
                f.TextChanged += (s, a) => { if (tab.Button != null) tab.Button.Text = f.Text; };
                AddButton(tab);
                TabDisplayed?.Invoke(this, new MdiTabEventArgs(tab));
            }
            return tab;
        }

        void AddButton(MdiTab tab)
        {
            var b = new ToolStripButton(tab.Form.Text) { Tag = tab };
            b.MouseUp += (s, e) =>
            {
                // a tab picked from the overflow list closes the list, and what it covered is redrawn, before
                // its window is activated, which takes a while (Mono closes the list only after this handler)
                if (b.IsOnOverflow) { _strip.OverflowButton.DropDown.Close(); Application.DoEvents(); }
                // a right-clicked tab is selected before its menu, whose handlers act on the active tab
                if (tab != _active)
                {
                    var sel = new CancelableMdiTabEventArgs(tab);
                    TabSelecting?.Invoke(this, sel);
                    if (sel.Cancel) return;
                    tab.Form.Activate();
                }
                if (e.Button == MouseButtons.Right)
                {
                    var menu = new ContextMenu();
                    menu.MenuItems.Add("Close", (o, a) => tab.Close());
                    var c = new MdiTabContextMenuEventArgs(tab, menu);
                    InitializeContextMenu?.Invoke(this, c);
                    if (!c.Cancel) menu.Show(_strip, _strip.PointToClient(Control.MousePosition));
                }
            };
            tab.Button = b;
            _strip.Items.Add(b);
            _strip.Visible = true;
        }

        void Remove(MdiTab tab)
        {
            tab.TabGroup.Tabs.List.Remove(tab);
            if (tab.Button != null) { _strip.Items.Remove(tab.Button); tab.Button.Dispose(); }
            _strip.Visible = _strip.Items.Count > 0;
            if (_active == tab) _active = null;
            TabClosed?.Invoke(this, new MdiTabEventArgs(tab));
        }
    }
}
