// Stand-in for the vendor assembly Infragistics.Win.UltraWinTabControl: a tab control whose tab
// headers are buttons of a ToolStrip and whose pages are panels; shared controls show on every page.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTabs;

namespace Infragistics.Win.UltraWinTabControl
{
    public class UltraTabPageControl : Panel
    {
        public UltraTab Tab { get; internal set; }
    }

    public class UltraTabSharedControlsPage : Panel { }

    public class UltraTab
    {
        string _text, _key;
        bool _visible = true, _enabled = true;
        UltraTabPageControl _page;
        internal ToolStripButton Button;
        public UltraTab() { }
        public UltraTab(string key, string text) { _key = key; _text = text; }
        internal UltraTabControl Owner { get; set; }
        public string Key { get => _key; set => _key = value; }
        public string Text { get => _text; set { _text = value; Owner?.UpdateHeader(); } }
        public UltraTabPageControl TabPage { get => _page; set { _page = value; if (value != null) value.Tab = this; } }
        public int Index => Owner?.Tabs.IndexOf(this) ?? -1;
        public int VisibleIndex => Owner?.VisibleTabs.IndexOf(this) ?? -1;
        public bool Visible { get => _visible; set { _visible = value; Owner?.OnTabVisibility(this); } }
        // the tab's page is enabled with it (a page left disabled by the designer opens with its tab)
        public bool Enabled { get => _enabled; set { _enabled = value; if (_page != null) _page.Enabled = value; Owner?.UpdateHeader(); } }
        public bool Selected { get => Owner?.SelectedTab == this; set { if (value && Owner != null) Owner.SelectedTab = this; } }
        public bool Active => Owner?.ActiveTab == this;
        public object Tag { get; set; }
        public string ToolTipText { get; set; }
        /// <summary>
        /// The tab's appearances and FixedWidth are stored only; its button takes the header's
        /// font, bold while selected, where the library draws and sizes the tab by them.
        /// </summary>
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearanceBase ActiveAppearance { get; set; } = new Appearance();
        public AppearanceBase SelectedAppearance { get; set; } = new Appearance();
        public AppearanceBase ClientAreaAppearance { get; set; } = new Appearance();
        public DefaultableInteger FixedWidth { get; set; }
        public UltraTabControl TabControl => Owner;
        public void Dispose() => TabPage?.Dispose();
        public override string ToString() => Text;
    }

    public class UltraTabsCollection : IEnumerable<UltraTab>, IEnumerable
    {
        readonly List<UltraTab> _list = new List<UltraTab>();
        readonly UltraTabControl _owner;
        internal UltraTabsCollection(UltraTabControl owner) { _owner = owner; }
        public int Count => _list.Count;
        public UltraTab this[int index] => _list[index];
        public UltraTab this[string key] => _list.FirstOrDefault(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)) ?? throw new KeyNotFoundException("No tab with the key " + key);
        public bool Exists(string key) => _list.Any(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase));
        public int IndexOf(UltraTab tab) => _list.IndexOf(tab);
        public int IndexOf(string key) => _list.FindIndex(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase));
        public void AddRange(UltraTab[] tabs) { foreach (var t in tabs) Attach(t); _owner.TabsChanged(); }
        public UltraTab Add(UltraTab tab) { Attach(tab); _owner.TabsChanged(); return tab; }
        public UltraTab Add(string key) => Add(key, key);
        public UltraTab Add(string key, string text)
        {
            var t = new UltraTab(key, text) { TabPage = new UltraTabPageControl() };
            _owner.Controls.Add(t.TabPage);
            return Add(t);
        }
        public UltraTab Insert(int index, string key, string text)
        {
            var t = Add(key, text);
            _list.Remove(t); _list.Insert(Math.Min(index, _list.Count), t);
            _owner.TabsChanged();
            return t;
        }
        public void Remove(UltraTab tab) { _list.Remove(tab); if (tab.TabPage != null) _owner.Controls.Remove(tab.TabPage); if (_owner.SelectedTab == tab) _owner.SelectFirst(); _owner.TabsChanged(); }
        public void RemoveAt(int index) => Remove(_list[index]);
        public void Clear() { foreach (var t in _list.ToList()) Remove(t); }
        void Attach(UltraTab t) { t.Owner = _owner; _list.Add(t); }
        internal void MoveToFront(List<UltraTab> tabs) { _list.RemoveAll(tabs.Contains); _list.InsertRange(0, tabs); _owner.TabsChanged(); }
        public IEnumerator<UltraTab> GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
    }

    /// <summary>The visible tabs in their order; sorting them puts the tabs in that order.</summary>
    public class VisibleTabsCollection : List<UltraTab>
    {
        readonly UltraTabControl _owner;
        internal VisibleTabsCollection(UltraTabControl owner, IEnumerable<UltraTab> tabs) : base(tabs) { _owner = owner; }
        public void Sort(IComparer comparer) { base.Sort((a, b) => comparer.Compare(a, b)); _owner.Tabs.MoveToFront(this); }
    }

    public class SelectedTabChangedEventArgs : EventArgs
    {
        public SelectedTabChangedEventArgs(UltraTab tab, UltraTab previous) { Tab = tab; PreviousSelectedTab = previous; }
        public UltraTab Tab { get; }
        public UltraTab PreviousSelectedTab { get; }
    }
    public class SelectedTabChangingEventArgs : CancelEventArgs { public SelectedTabChangingEventArgs(UltraTab tab) { Tab = tab; } public UltraTab Tab { get; } }
    public class ActiveTabChangedEventArgs : EventArgs
    {
        public ActiveTabChangedEventArgs(UltraTab tab, UltraTab previous) { Tab = tab; PreviousActiveTab = previous; }
        public UltraTab Tab { get; }
        public UltraTab PreviousActiveTab { get; }
    }
    public class ActiveTabChangingEventArgs : CancelEventArgs { public ActiveTabChangingEventArgs(UltraTab tab) { Tab = tab; } public UltraTab Tab { get; } }
    public delegate void SelectedTabChangedEventHandler(object sender, SelectedTabChangedEventArgs e);
    public delegate void SelectedTabChangingEventHandler(object sender, SelectedTabChangingEventArgs e);
    public delegate void ActiveTabChangedEventHandler(object sender, ActiveTabChangedEventArgs e);
    public delegate void ActiveTabChangingEventHandler(object sender, ActiveTabChangingEventArgs e);

    /// <summary>A tab control: one page shows at a time, chosen by the header buttons or SelectedTab.</summary>
    public class UltraTabControl : UltraControlBase
    {
        readonly ToolStrip _header = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, RenderMode = ToolStripRenderMode.System, CanOverflow = true, TabStop = false };
        UltraTab _selected;
        int _init;
        bool _tabsVisible = true;
        UltraTabSharedControlsPage _sharedPage;
        readonly List<Control> _shared = new List<Control>();

        public UltraTabControl()
        {
            Tabs = new UltraTabsCollection(this);
            Controls.Add(_header);
        }

        public UltraTabsCollection Tabs { get; }
        public VisibleTabsCollection VisibleTabs => new VisibleTabsCollection(this, Tabs.Where(t => t.Visible));
        public UltraTabSharedControlsPage SharedControlsPage
        {
            get => _sharedPage;
            set { _sharedPage = value; if (value != null) { value.Visible = false; if (value.Parent != this) Controls.Add(value); } }
        }
        public SharedControlsCollection SharedControls { get; } = new SharedControlsCollection();
        public class SharedControlsCollection : List<Control> { public void AddRange(Control[] controls) => base.AddRange(controls); }

        /// <summary>
        /// The style, appearance and layout settings down to CreationFilter are stored only: the
        /// header stays one row of plain ToolStrip buttons at the top, where the library draws,
        /// places and sizes the tabs by them.
        /// </summary>
        public UltraTabControlStyle Style { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public AppearanceBase ActiveTabAppearance { get; set; } = new Appearance();
        public AppearanceBase SelectedTabAppearance { get; set; } = new Appearance();
        public AppearanceBase ClientAreaAppearance { get; set; } = new Appearance();
        public AppearanceBase TabHeaderAreaAppearance { get; set; } = new Appearance();
        public AppearanceBase ScrollButtonAppearance { get; set; } = new Appearance();
        public AppearanceBase HotTrackAppearance { get; set; } = new Appearance();
        public TabOrientation TabOrientation { get; set; }
        public TextOrientation TextOrientation { get; set; }
        public TabLayoutStyle TabLayoutStyle { get; set; }
        public TabCloseButtonLocation CloseButtonLocation { get; set; }
        public TabSizing TabSizing { get; set; }
        public Size TabSize { get; set; }
        public Size TabPadding { get; set; }
        public Size ImageSize { get; set; }
        public DefaultableInteger InterTabSpacing { get; set; }
        public int MinTabWidth { get; set; }
        public int MaxTabWidth { get; set; }
        public DefaultableBoolean UseMnemonics { get; set; }
        public bool ShowTabListButton { get; set; }
        public bool MultiRow { get; set; }
        public ImageList ImageList { get; set; }
        public IUIElementCreationFilter CreationFilter { get; set; }
        public bool TabsVisible { get => _tabsVisible; set { _tabsVisible = value; _header.Visible = value; } }

        public event SelectedTabChangedEventHandler SelectedTabChanged;
        public event SelectedTabChangingEventHandler SelectedTabChanging;
        public event ActiveTabChangedEventHandler ActiveTabChanged;
        public event ActiveTabChangingEventHandler ActiveTabChanging;

        /// <summary>
        /// Setting the active tab selects it, and reading gives the selected one; in the library
        /// the active tab, the one with the focus, can differ from the selected tab whose page
        /// shows.
        /// </summary>
        public UltraTab ActiveTab { get => _selected; set => SelectedTab = value; }

        public UltraTab SelectedTab
        {
            get => _selected;
            set
            {
                if (value == _selected) return;
                if (value != null)
                {
                    var c1 = new SelectedTabChangingEventArgs(value);
                    SelectedTabChanging?.Invoke(this, c1);
                    var c2 = new ActiveTabChangingEventArgs(value);
                    ActiveTabChanging?.Invoke(this, c2);
                    if (c1.Cancel || c2.Cancel) { UpdateHeader(); return; }
                }
                var previous = _selected;
                Show(value);
                ActiveTabChanged?.Invoke(this, new ActiveTabChangedEventArgs(value, previous));
                SelectedTabChanged?.Invoke(this, new SelectedTabChangedEventArgs(value, previous));
            }
        }

        public void PerformAction(UltraTabControlAction action)
        {
            var v = VisibleTabs; var i = v.IndexOf(_selected);
            if (action == UltraTabControlAction.SelectNextTab && i + 1 < v.Count) SelectedTab = v[i + 1];
            else if (action == UltraTabControlAction.SelectPreviousTab && i > 0) SelectedTab = v[i - 1];
            else if (action == UltraTabControlAction.SelectFirstTab && v.Count > 0) SelectedTab = v[0];
            else if (action == UltraTabControlAction.SelectLastTab && v.Count > 0) SelectedTab = v[v.Count - 1];
        }

        public override void BeginInit() => _init++;
        public override void EndInit() { if (--_init <= 0) { _init = 0; TabsChanged(); } }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is UltraTabPageControl p) { p.Dock = DockStyle.Fill; p.Visible = _selected != null && _selected.TabPage == p; }
            _header.SendToBack();
        }

        internal void SelectFirst() => Show(VisibleTabs.FirstOrDefault());

        // Shows a tab's page without raising events: the first tab at start, or after a change.
        void Show(UltraTab tab)
        {
            _selected = tab;
            SuspendLayout();
            foreach (var t in Tabs) if (t.TabPage != null && t != tab) t.TabPage.Visible = false;
            if (tab?.TabPage != null)
            {
                var page = tab.TabPage;
                if (page.Parent != this) Controls.Add(page);
                page.Dock = DockStyle.Fill;
                if (_sharedPage != null) foreach (Control c in _sharedPage.Controls.Cast<Control>().ToList()) _shared.Add(c);
                foreach (var c in SharedControls.Concat(_shared).Distinct().ToList()) { if (c.Parent != page) { page.Controls.Add(c); } c.BringToFront(); }
                page.Visible = true;
                page.BringToFront();
                // Mono does not bring up a page shown while its MDI child is behind another: it is shown again once that child is activated
                if (FindForm() is Form f && f.IsMdiChild && f.MdiParent.ActiveMdiChild != f)
                {
                    var mdi = f.MdiParent;
                    EventHandler h = null;
                    h = (s, e) => { if (mdi.ActiveMdiChild != f && !f.IsDisposed) return; mdi.MdiChildActivate -= h; if (!f.IsDisposed && _selected?.TabPage == page) { var a = f.ActiveControl; page.Visible = false; page.Visible = true; if (a != null && page.Contains(a)) f.ActiveControl = a; } };
                    mdi.MdiChildActivate += h;
                }
            }
            ResumeLayout(true);
            UpdateHeader();
        }

        internal void TabsChanged()
        {
            if (_init > 0) return;
            if (_selected == null || !Tabs.Contains(_selected) || !_selected.Visible) Show(VisibleTabs.FirstOrDefault());
            else UpdateHeader();
        }

        internal void OnTabVisibility(UltraTab t)
        {
            if (_init == 0 && t == _selected && !t.Visible) SelectedTab = VisibleTabs.FirstOrDefault();
            else TabsChanged();
        }

        internal void UpdateHeader()
        {
            _header.SuspendLayout();
            _header.Items.Clear();
            foreach (var t in VisibleTabs)
            {
                var b = new ToolStripButton(t.Text) { Tag = t, Checked = t == _selected, Enabled = t.Enabled, ToolTipText = t.ToolTipText, AutoToolTip = false };
                if (t == _selected) b.Font = new Font(_header.Font, FontStyle.Bold);
                // a tab clicked takes the focus first, as the vendor's control does, so the field left is validated (and may keep it)
                b.Click += (s, e) => { if (!Focus() && ContainsFocus) return; SelectedTab = (UltraTab)((ToolStripItem)s).Tag; };
                t.Button = b;
                _header.Items.Add(b);
            }
            _header.ResumeLayout(true);
        }
    }

    public enum UltraTabControlAction { SelectNextTab, SelectPreviousTab, SelectFirstTab, SelectLastTab }
}
