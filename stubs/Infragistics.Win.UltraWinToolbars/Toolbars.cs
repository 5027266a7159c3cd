// Stand-in for the vendor assembly Infragistics.Win.UltraWinToolbars: a toolbars manager that builds
// Windows Forms MenuStrips and ToolStrips from its toolbars and tools in its dock areas, and raises
// ToolClick with the tool when one is clicked.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolbars
{
    public class ToolAppearances
    {
        internal Action Changed;
        AppearanceBase _appearance = new Appearance();
        public AppearanceBase Appearance { get => _appearance; set { _appearance = value ?? new Appearance(); Changed?.Invoke(); } }
        public AppearanceBase AppearanceOnMenu { get; set; } = new Appearance();
        public AppearanceBase AppearanceOnToolbar { get; set; } = new Appearance();
        public AppearanceBase HotTrackAppearance { get; set; } = new Appearance();
        public AppearanceBase PressedAppearance { get; set; } = new Appearance();
    }

    /// <summary>What all instances of one tool share; changing it updates every place the tool is shown.</summary>
    public class SharedProps
    {
        internal readonly ToolBase Owner;
        internal SharedProps(ToolBase owner) { Owner = owner; AppearancesSmall.Changed = AppearancesLarge.Changed = Update; }
        string _caption; bool _enabled = true, _visible = true; string _toolTip;
        public string Caption { get => _caption; set { _caption = value; Update(); } }
        public bool Enabled { get => _enabled; set { _enabled = value; Update(); } }
        public bool Visible { get => _visible; set { _visible = value; Update(); } }
        public string ToolTipText { get => _toolTip; set { _toolTip = value; Update(); } }
        public string Category { get; set; } = "";
        public string AccessibleDescription { get; set; }
        public string ToolTipTitle { get; set; }
        public string CustomizerCaption { get; set; }
        public string DescriptionOnMenu { get; set; }
        public ToolDisplayStyle DisplayStyle { get; set; }
        public Shortcut Shortcut { get; set; }
        public int Width { get; set; }
        public int MinWidth { get; set; }
        public int MaxWidth { get; set; }
        public int Height { get; set; }
        public bool Spring { get; set; }
        public bool ShowInCustomizer { get; set; } = true;
        public bool AllowMultipleInstances { get; set; } = true;
        public ToolAppearances AppearancesSmall { get; } = new ToolAppearances();
        public ToolAppearances AppearancesLarge { get; } = new ToolAppearances();
        public ToolBase RootTool => Owner;
        public int ToolInstancesCount => Owner.Items.Count;
        internal void Update() { foreach (var i in Owner.Items.ToArray()) Owner.UpdateItem(i); }
    }

    public class InstanceProps
    {
        public bool IsFirstInGroup { get; set; }
        public int Width { get; set; }
        public int MinWidth { get; set; }
        public int MaxWidth { get; set; }
        public bool Visible { get; set; } = true;
        public string Caption { get; set; }
        public ToolDisplayStyle DisplayStyle { get; set; }
        public ToolAppearances AppearancesSmall { get; } = new ToolAppearances();
        public ToolAppearances AppearancesLarge { get; } = new ToolAppearances();
        public bool Spring { get; set; }
    }

    /// <summary>A tool; an instance on a toolbar or menu shares its props with the manager's root tool of the same key.</summary>
    public abstract class ToolBase
    {
        readonly SharedProps _shared;
        protected ToolBase(string key) { Key = key; _shared = new SharedProps(this); }
        public string Key { get; set; }
        public object Tag { get; set; }
        internal UltraToolbarsManager Manager { get; set; }
        internal ToolBase Root => Manager != null && !Manager.Tools.Contains(this) ? (Manager.Tools.Exists(Key) ? Manager.Tools[Key] : null) ?? this : this;
        public SharedProps SharedProps => Root._shared;
        public SharedProps SharedPropsInternal => SharedProps;
        public InstanceProps InstanceProps { get; } = new InstanceProps();
        public InstanceProps InstancePropsInternal => InstanceProps;
        public UltraToolbarsManager ToolbarsManager => Manager;
        public bool IsRootTool => Root == this;
        public virtual bool Enabled { get => SharedProps.Enabled; set => SharedProps.Enabled = value; }
        public virtual bool VisibleResolved => SharedProps.Visible && InstanceProps.Visible;
        public UltraToolbar OwningToolbar { get; internal set; }
        public ToolBase Clone() => (ToolBase)MemberwiseClone();
        public void PerformClick() => Manager?.OnToolClick(this);
        public ToolBase UnderlyingTool => this;
        public bool Disposed { get; private set; }
        public void Dispose() { Disposed = true; foreach (var i in Items.ToArray()) i.Dispose(); }
        public void BringIntoView() { }

        // The Windows Forms items that show this root tool.
        internal readonly List<ToolStripItem> Items = new List<ToolStripItem>();
        internal abstract ToolStripItem CreateItem(bool onMenu);

        internal ToolStripItem MakeItem(bool onMenu)
        {
            var item = Root.CreateItem(onMenu);
            item.Tag = this;
            Root.Items.Add(item);
            item.Disposed += (s, e) => Root.Items.Remove(item);
            UpdateItem(item);
            return item;
        }

        internal virtual void UpdateItem(ToolStripItem item)
        {
            var sp = SharedProps;
            var inst = (item.Tag as ToolBase)?.InstanceProps ?? InstanceProps;
            item.Text = inst.Caption ?? sp.Caption ?? "";
            item.Enabled = sp.Enabled;
            item.Visible = sp.Visible && inst.Visible;
            item.ToolTipText = sp.ToolTipText;
            var img = sp.AppearancesSmall.Appearance.GetImage(Manager?.ImageListSmall) ?? sp.AppearancesLarge.Appearance.GetImage(Manager?.ImageListLarge);
            if (img != null) item.Image = img;
            var display = inst.DisplayStyle != ToolDisplayStyle.Default ? inst.DisplayStyle : sp.DisplayStyle;
            item.DisplayStyle = img == null || display == ToolDisplayStyle.TextOnlyAlways ? ToolStripItemDisplayStyle.Text
                : display == ToolDisplayStyle.ImageOnlyOnToolbars && !(item.Owner is ToolStripDropDown) ? ToolStripItemDisplayStyle.Image
                : ToolStripItemDisplayStyle.ImageAndText;
            if (item is ToolStripMenuItem mi && sp.Shortcut != Shortcut.None) try { mi.ShortcutKeys = (Keys)sp.Shortcut; } catch (InvalidEnumArgumentException) { }
            if (sp.Width > 0 && (item is ToolStripControlHost)) item.Width = inst.Width > 0 ? inst.Width : sp.Width;
        }
    }

    public class ButtonTool : ToolBase
    {
        public ButtonTool(string key) : base(key) { }
        internal override ToolStripItem CreateItem(bool onMenu)
        {
            ToolStripItem i = onMenu ? new ToolStripMenuItem() : (ToolStripItem)new ToolStripButton();
            // a button in the toolbar's overflow closes the overflow once its tool has run (under Mono it stayed open when the tool disabled the button)
            i.Click += (s, e) => { Manager?.OnToolClick((ToolBase)((ToolStripItem)s).Tag); (((ToolStripItem)s).GetCurrentParent() as ToolStripOverflow)?.Close(); };
            return i;
        }
    }

    public class StateButtonTool : ButtonTool
    {
        public StateButtonTool(string key) : base(key) { }
        public StateButtonTool(string key, string optionSetKey) : base(key) { OptionSetKey = optionSetKey; }
        bool _checked;
        public bool Checked
        {
            get => ((StateButtonTool)Root)._checked;
            set { var r = (StateButtonTool)Root; r._checked = value; foreach (var i in r.Items) SetChecked(i, value); }
        }
        public bool MenuDisplayStyle { get; set; }
        public string OptionSetKey { get; set; }
        static void SetChecked(ToolStripItem i, bool v) { if (i is ToolStripMenuItem m) m.Checked = v; else if (i is ToolStripButton b) b.Checked = v; }
        internal override ToolStripItem CreateItem(bool onMenu)
        {
            ToolStripItem i = onMenu ? new ToolStripMenuItem() : (ToolStripItem)new ToolStripButton();
            i.Click += (s, e) => { Checked = !Checked; Manager?.OnToolClick((ToolBase)((ToolStripItem)s).Tag); };
            SetChecked(i, Checked);
            return i;
        }
    }

    public class LabelTool : ToolBase
    {
        public LabelTool(string key) : base(key) { }
        internal override ToolStripItem CreateItem(bool onMenu) => new ToolStripLabel();
    }

    public class TextBoxTool : ToolBase
    {
        public TextBoxTool(string key) : base(key) { }
        string _text = "";
        public string Text
        {
            get => ((TextBoxTool)Root)._text;
            set { var r = (TextBoxTool)Root; r._text = value ?? ""; foreach (var i in r.Items.OfType<ToolStripTextBox>()) if (i.Text != r._text) i.Text = r._text; }
        }
        internal override ToolStripItem CreateItem(bool onMenu)
        {
            var t = new ToolStripTextBox { Text = Text };
            t.TextChanged += (s, e) => { ((TextBoxTool)Root)._text = t.Text; Manager?.OnToolValueChanged(this); };
            t.KeyDown += (s, e) => Manager?.OnToolKeyDown(this, e);
            return t;
        }
        internal override void UpdateItem(ToolStripItem item) { var text = item.Text; base.UpdateItem(item); item.Text = text; }
    }

    public class ComboBoxTool : ToolBase
    {
        public ComboBoxTool(string key) : base(key) { }
        ValueList _list = new ValueList();
        int _index = -1;
        public ValueList ValueList { get => ((ComboBoxTool)Root)._list; set => ((ComboBoxTool)Root)._list = value ?? new ValueList(); }
        public int SelectedIndex
        {
            get => ((ComboBoxTool)Root)._index;
            set
            {
                // a combo made before the value list grew takes its items again (its index at -1, so that no value change is raised)
                var r = (ComboBoxTool)Root; var old = r._index; r._index = -1;
                foreach (var i in r.Items.OfType<ToolStripComboBox>()) if (value >= i.Items.Count) { i.Items.Clear(); i.Items.AddRange(ValueList.ValueListItems.ToArray()); }
                r._index = value; foreach (var i in r.Items.OfType<ToolStripComboBox>()) if (i.SelectedIndex != value) i.SelectedIndex = value;
                // a selection made in code changes the tool's value too, as a pick does
                if (old != value) (Manager ?? r.Manager)?.OnToolValueChanged(this);
            }
        }
        public ValueListItem SelectedItem { get => SelectedIndex >= 0 && SelectedIndex < ValueList.ValueListItems.Count ? ValueList.ValueListItems[SelectedIndex] : null; set => SelectedIndex = value == null ? -1 : ValueList.ValueListItems.IndexOf(value); }
        public object Value { get => SelectedItem?.DataValue; set => SelectedItem = ValueList.ValueListItems.ValueListItemFromDataValue(value); }
        public string Text => SelectedItem?.DisplayText ?? "";
        public DropDownStyle DropDownStyle { get; set; }
        internal override ToolStripItem CreateItem(bool onMenu)
        {
            var c = new ToolStripComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
            c.DropDown += (s, e) => { var sel = SelectedIndex; c.Items.Clear(); c.Items.AddRange(ValueList.ValueListItems.ToArray()); if (sel < c.Items.Count) c.SelectedIndex = sel; };
            c.Items.AddRange(ValueList.ValueListItems.ToArray());
            if (SelectedIndex < c.Items.Count) c.SelectedIndex = SelectedIndex;
            c.SelectedIndexChanged += (s, e) => { if (((ComboBoxTool)Root)._index == c.SelectedIndex) return; ((ComboBoxTool)Root)._index = c.SelectedIndex; Manager?.OnToolValueChanged(this); };
            return c;
        }
        internal override void UpdateItem(ToolStripItem item) { base.UpdateItem(item); item.Text = null; }
    }

    public class ProgressBarTool : ToolBase
    {
        public ProgressBarTool(string key) : base(key) { }
        int _value, _max = 100;
        public int Value { get => ((ProgressBarTool)Root)._value; set { var r = (ProgressBarTool)Root; r._value = value; foreach (var i in r.Items.OfType<ToolStripProgressBar>()) i.Value = Math.Max(i.Minimum, Math.Min(i.Maximum, value)); } }
        public int MaxValue { get => ((ProgressBarTool)Root)._max; set { var r = (ProgressBarTool)Root; r._max = value; foreach (var i in r.Items.OfType<ToolStripProgressBar>()) i.Maximum = value; } }
        public int MinValue { get; set; }
        public int Maximum { get => MaxValue; set => MaxValue = value; }
        internal override ToolStripItem CreateItem(bool onMenu) => new ToolStripProgressBar { Maximum = MaxValue, Value = Math.Min(Value, MaxValue) };
        internal override void UpdateItem(ToolStripItem item) { base.UpdateItem(item); item.Text = null; }
    }

    /// <summary>Shows a form's control (named by ControlName, or set as Control) on a toolbar.</summary>
    public class ControlContainerTool : ToolBase
    {
        public ControlContainerTool(string key) : base(key) { }
        Control _control;
        public string ControlName { get; set; }
        public Control Control
        {
            get { var r = (ControlContainerTool)Root; if (r._control == null && r.ControlName != null) r._control = Manager?.FindControl(r.ControlName); return r._control; }
            set { ((ControlContainerTool)Root)._control = value; Manager?.Rebuild(); }
        }
        internal override ToolStripItem CreateItem(bool onMenu)
        {
            var c = Control;
            if (c == null) return new ToolStripLabel();
            var w = InstanceProps.Width > 0 ? InstanceProps.Width : SharedProps.Width;
            // The control keeps its form's binding context when the toolbar moves it into its overflow.
            c.BindingContext = c.BindingContext ?? new BindingContext();
            return new FixedHost(c, new Size(w > 0 ? w : c.Width, c.Height));
        }

        /// <summary>A host of one size: Mono's strip left a fixed-size host at the width 0 of its first, narrow layout.</summary>
        class FixedHost : ToolStripControlHost
        {
            readonly Size _size;
            public FixedHost(Control c, Size size) : base(c) { _size = size; }
            public override Size GetPreferredSize(Size constrainingSize) => _size;
        }
        internal override void UpdateItem(ToolStripItem item) { if (item is ToolStripControlHost) { item.Visible = SharedProps.Visible && InstanceProps.Visible; item.Enabled = SharedProps.Enabled; } else base.UpdateItem(item); }
    }

    public class PopupControlContainerTool : ToolBase
    {
        public PopupControlContainerTool(string key) : base(key) { }
        public Control Control { get; set; }
        internal override ToolStripItem CreateItem(bool onMenu)
        {
            var b = new ToolStripDropDownButton();
            b.DropDownOpening += (s, e) =>
            {
                b.DropDownItems.Clear();
                var c = ((PopupControlContainerTool)Root).Control;
                if (c != null) b.DropDownItems.Add(new ToolStripControlHost(c) { AutoSize = false, Size = c.Size });
            };
            b.DropDownItems.Add(new ToolStripSeparator());
            return b;
        }
    }

    public abstract class PopupToolBase : ToolBase
    {
        protected PopupToolBase(string key) : base(key) { }
        ToolsCollection _tools;
        internal ToolsCollection OwnTools => _tools ?? (_tools = new ToolsCollection(() => Manager, null));
        public ToolsCollection Tools => Root is PopupToolBase r && r != this && r.OwnTools.Count > 0 ? r.OwnTools : OwnTools;
        public ToolsCollection NonInheritedTools => Tools;
        public PopupMenuSettings Settings { get; } = new PopupMenuSettings();
        public void DropDown() { foreach (var i in ((PopupToolBase)Root).Items.OfType<ToolStripDropDownItem>()) if (i.Owner != null && i.Owner.Visible) { i.ShowDropDown(); return; } }
        public bool IsOpen => ((PopupToolBase)Root).Items.OfType<ToolStripDropDownItem>().Any(i => i.DropDownItems.Count > 0 && i.DropDown.Visible);
        public void ClosePopup() { foreach (var i in ((PopupToolBase)Root).Items.OfType<ToolStripDropDownItem>()) i.HideDropDown(); }

        internal void Fill(ToolStripItemCollection items)
        {
            items.Clear();
            foreach (var t in Tools)
            {
                t.Manager = Manager;
                if (t.InstanceProps.IsFirstInGroup && items.Count > 0) items.Add(new ToolStripSeparator());
                items.Add(t.MakeItem(true));
            }
        }
    }

    public class PopupMenuSettings
    {
        public ToolDisplayStyle ToolDisplayStyle { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearanceBase SideStripAppearance { get; set; } = new Appearance();
        public bool ShowSideStrip { get; set; }
    }

    public class PopupMenuTool : PopupToolBase
    {
        public PopupMenuTool(string key) : base(key) { }
        public bool DropDownArrowStyle { get; set; }
        public bool AllowTearaway { get; set; }
        public UltraToolbar Toolbar { get; internal set; }
        internal override ToolStripItem CreateItem(bool onMenu)
        {
            ToolStripDropDownItem d = onMenu ? new ToolStripMenuItem() : (ToolStripDropDownItem)new ToolStripDropDownButton();
            // Filled when opened, so tools added or hidden at run time show; one placeholder lets the arrow open.
            d.DropDownItems.Add(new ToolStripSeparator());
            d.DropDownOpening += (s, e) => { var t = (PopupToolBase)((ToolStripItem)s).Tag; Manager?.OnBeforeToolDropdown(t); t.Fill(d.DropDownItems); };
            return d;
        }

        /// <summary>Shows this menu as a context menu at the mouse.</summary>
        public void ShowPopup() => ShowPopup(Cursor.Position);
        public void ShowPopup(Point screenPoint) => ShowPopup(screenPoint, null);
        public void ShowPopup(Point screenPoint, Control owner)
        {
            var menu = new ContextMenuStrip();
            Manager?.OnBeforeToolDropdown(this);
            Fill(menu.Items);
            menu.Closed += (s, e) => menu.BeginInvoke(new Action(menu.Dispose));
            menu.Show(screenPoint);
        }
    }

    public class PopupGalleryTool : PopupToolBase
    {
        public PopupGalleryTool(string key) : base(key) { }
        internal override ToolStripItem CreateItem(bool onMenu) => new PopupMenuTool(Key) { Manager = Manager }.CreateItem(onMenu);
    }

    public class ToolsCollection : IEnumerable<ToolBase>, IEnumerable
    {
        readonly List<ToolBase> _list = new List<ToolBase>();
        readonly Func<UltraToolbarsManager> _manager;
        readonly UltraToolbar _toolbar;
        internal ToolsCollection(Func<UltraToolbarsManager> manager, UltraToolbar toolbar) { _manager = manager; _toolbar = toolbar; }
        public int Count => _list.Count;
        public ToolBase this[int index] => _list[index];
        public ToolBase this[string key] => _list.FirstOrDefault(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)) ?? throw new KeyNotFoundException("No tool with the key " + key);
        public bool Exists(string key) => _list.Any(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase));
        public bool Contains(ToolBase tool) => _list.Contains(tool);
        public bool Contains(string key) => Exists(key);
        public void Dispose() { foreach (var t in _list.ToList()) t.Dispose(); _list.Clear(); }
        public int IndexOf(string key) => _list.FindIndex(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase));
        public int IndexOf(ToolBase tool) => _list.IndexOf(tool);
        void Own(ToolBase t) { t.Manager = _manager() ?? t.Manager; if (_toolbar != null) t.OwningToolbar = _toolbar; }
        public ToolBase Add(ToolBase tool) { Own(tool); _list.Add(tool); Changed(); return tool; }
        public void AddRange(ToolBase[] tools) { foreach (var t in tools) { Own(t); _list.Add(t); } Changed(); }
        public void Insert(int index, ToolBase tool) { Own(tool); _list.Insert(Math.Min(index, _list.Count), tool); Changed(); }
        /// <summary>Adds an instance of the manager's root tool of that key.</summary>
        public ToolBase AddTool(string key) => InsertTool(_list.Count, key);
        public ToolBase InsertTool(int index, string key)
        {
            var m = _manager();
            var root = m?.Tools[key];
            var inst = root == null ? null : (ToolBase)Activator.CreateInstance(root.GetType(), key);
            Insert(index, inst);
            return inst;
        }
        public void AddToolRange(string[] keys) { foreach (var k in keys) AddTool(k); }
        public void Remove(ToolBase tool) { _list.Remove(tool); Changed(); }
        public void RemoveAt(int index) { _list.RemoveAt(index); Changed(); }
        public void Clear() { _list.Clear(); Changed(); }
        void Changed() { if (_toolbar != null) _manager()?.Rebuild(); }
        public ToolEnumerator GetEnumerator() => new ToolEnumerator(_list);
        IEnumerator<ToolBase> IEnumerable<ToolBase>.GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
    }

    public class ToolEnumerator : Infragistics.Shared.TypedEnumerator<ToolBase> { public ToolEnumerator(IEnumerable<ToolBase> items) : base(items) { } }

    public class RootToolsCollection : ToolsCollection
    {
        internal RootToolsCollection(UltraToolbarsManager m) : base(() => m, null) { }
    }

    public class ToolbarSettings
    {
        public DefaultableBoolean AllowCustomize { get; set; }
        public DefaultableBoolean AllowDockBottom { get; set; }
        public DefaultableBoolean AllowDockLeft { get; set; }
        public DefaultableBoolean AllowDockRight { get; set; }
        public DefaultableBoolean AllowDockTop { get; set; }
        public DefaultableBoolean AllowFloating { get; set; }
        public DefaultableBoolean AllowHiding { get; set; }
        public DefaultableBoolean FillEntireRow { get; set; }
        public DefaultableBoolean ShowToolTips { get; set; }
        public DefaultableBoolean UseLargeImages { get; set; }
        public GrabHandleStyle GrabHandleStyle { get; set; }
        public UIElementBorderStyle BorderStyleDocked { get; set; }
        public UIElementBorderStyle BorderStyleFloating { get; set; }
        public ToolDisplayStyle ToolDisplayStyle { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearanceBase DockedAppearance { get; set; } = new Appearance();
        public AppearanceBase HotTrackAppearance { get; set; } = new Appearance();
        public AppearanceBase PressedAppearance { get; set; } = new Appearance();
        public AppearanceBase ToolAppearance { get; set; } = new Appearance();
        public int PaddingLeft { get; set; }
        public int PaddingRight { get; set; }
        public int ToolSpacing { get; set; }
    }

    public abstract class UltraToolbarBase
    {
        public string Key { get; set; }
        public string Text { get; set; }
        public ToolsCollection Tools { get; protected set; }
        public ToolsCollection NonInheritedTools => Tools;
    }

    /// <summary>A row of tools; shown as a MenuStrip when it is the main menu bar, else as a ToolStrip.</summary>
    public class UltraToolbar : UltraToolbarBase
    {
        bool _visible = true;
        DockedPosition _position = DockedPosition.Top;
        public UltraToolbar(string key) { Key = key; Text = key; Tools = new ToolsCollection(() => Manager, this); }
        internal UltraToolbarsManager Manager { get; set; }
        public ToolbarSettings Settings { get; } = new ToolbarSettings();
        public int DockedColumn { get; set; }
        public int DockedRow { get; set; }
        public Point FloatingLocation { get; set; }
        public Size FloatingSize { get; set; }
        public bool IsMainMenuBar { get; set; }
        public bool IsStockToolbar { get; set; }
        public bool ShowInToolbarList { get; set; } = true;
        public bool IsFloating => DockedPosition == DockedPosition.Floating;
        public UltraToolbarsManager ToolbarsManager => Manager;
        public int Index => Manager?.Toolbars.IndexOf(this) ?? -1;
        public bool Visible { get => _visible; set { _visible = value; Manager?.Rebuild(); } }
        public DockedPosition DockedPosition { get => _position; set { _position = value; Manager?.Rebuild(); } }
        internal ToolStrip Strip;

        internal ToolStrip Build()
        {
            var s = IsMainMenuBar ? new MenuStrip() : new ToolStrip();
            s.Tag = this;
            s.Text = Text;
            // The grab handle is always hidden and neither GrabHandleStyle nor LockToolbars is
            // read, so toolbars cannot be dragged in this stub, unlike Infragistics, where docked
            // toolbars can be moved by their grab handles.
            s.GripStyle = ToolStripGripStyle.Hidden;
            s.Stretch = true;
            s.Visible = Visible;
            s.CanOverflow = true;
            if (DockedPosition == DockedPosition.Left || DockedPosition == DockedPosition.Right) s.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow;
            foreach (var t in Tools)
            {
                t.Manager = Manager;
                if (t.InstanceProps.IsFirstInGroup && s.Items.Count > 0) s.Items.Add(new ToolStripSeparator());
                s.Items.Add(t.MakeItem(IsMainMenuBar));
            }
            Strip = s;
            return s;
        }
    }

    public class ToolbarsCollection : IEnumerable<UltraToolbar>, IEnumerable
    {
        readonly List<UltraToolbar> _list = new List<UltraToolbar>();
        readonly UltraToolbarsManager _manager;
        internal ToolbarsCollection(UltraToolbarsManager m) { _manager = m; }
        public int Count => _list.Count;
        public UltraToolbar this[int index] => _list[index];
        public UltraToolbar this[string key] => _list.FirstOrDefault(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)) ?? throw new KeyNotFoundException("No toolbar with the key " + key);
        public bool Exists(string key) => _list.Any(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase));
        public int IndexOf(UltraToolbar t) => _list.IndexOf(t);
        public UltraToolbar Add(UltraToolbar t) { t.Manager = _manager; _list.Add(t); _manager.Rebuild(); return t; }
        public UltraToolbar Add(string key) => Add(new UltraToolbar(key));
        public void AddRange(UltraToolbar[] toolbars) { foreach (var t in toolbars) { t.Manager = _manager; _list.Add(t); } _manager.Rebuild(); }
        public void Remove(UltraToolbar t) { _list.Remove(t); _manager.Rebuild(); }
        public void Clear() { _list.Clear(); _manager.Rebuild(); }
        public void Dispose() { _list.Clear(); _manager.Rebuild(); }
        public ToolbarEnumerator GetEnumerator() => new ToolbarEnumerator(_list);
        IEnumerator<UltraToolbar> IEnumerable<UltraToolbar>.GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
        public class ToolbarEnumerator : Infragistics.Shared.TypedEnumerator<UltraToolbar> { public ToolbarEnumerator(IEnumerable<UltraToolbar> items) : base(items) { } }
    }

    public class MiniToolbarSettings
    {
        public MiniToolbarAutoShow AutoShow { get; set; }
        public int ToolRowCount { get; set; }
    }

    public class ToolEventArgs : EventArgs
    {
        public ToolEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; }
    }

    public class ToolClickEventArgs : ToolEventArgs
    {
        public ToolClickEventArgs(ToolBase tool, ListToolItem listToolItem) : base(tool) { ListToolItem = listToolItem; }
        public ListToolItem ListToolItem { get; }
    }

    public class ListToolItem { public string Key { get; set; } public string Text { get; set; } }

    public class CancelableToolEventArgs : CancelEventArgs
    {
        public CancelableToolEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; }
    }

    public class BeforeToolDropdownEventArgs : CancelableToolEventArgs
    {
        public BeforeToolDropdownEventArgs(ToolBase tool) : base(tool) { }
    }

    public class BeforeToolbarListDropdownEventArgs : CancelEventArgs
    {
        public bool ShowQuickCustomizeMenu { get; set; }
        public bool ShowToolbarList { get; set; } = true;
        public bool ShowCustomizeMenuItem { get; set; } = true;
        public bool ShowToolbarMenuItems { get; set; } = true;
    }

    public class ToolKeyEventArgs : KeyEventArgs
    {
        public ToolKeyEventArgs(ToolBase tool, Keys keyData) : base(keyData) { Tool = tool; }
        public ToolBase Tool { get; }
    }

    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);
    public delegate void ToolEventHandler(object sender, ToolEventArgs e);
    public delegate void CancelableToolEventHandler(object sender, CancelableToolEventArgs e);
    public delegate void BeforeToolDropdownEventHandler(object sender, BeforeToolDropdownEventArgs e);
    public delegate void BeforeToolbarListDropdownEventHandler(object sender, BeforeToolbarListDropdownEventArgs e);
    public delegate void ToolKeyEventHandler(object sender, ToolKeyEventArgs e);

    /// <summary>Holds the toolbars and tools of a form and shows them in its dock areas.</summary>
    public class UltraToolbarsManager : Component, ISupportInitialize
    {
        readonly List<UltraToolbarsDockArea> _areas = new List<UltraToolbarsDockArea>();
        readonly Dictionary<Control, string> _contextMenus = new Dictionary<Control, string>();
        int _initializing;
        Control _container;

        public UltraToolbarsManager() { Tools = new RootToolsCollection(this); Toolbars = new ToolbarsCollection(this); }
        public UltraToolbarsManager(IContainer container) : this() { container?.Add(this); }

        public RootToolsCollection Tools { get; }
        public ToolbarsCollection Toolbars { get; }
        public ToolbarSettings ToolbarSettings { get; } = new ToolbarSettings();
        public MiniToolbarSettings MiniToolbar { get; } = new MiniToolbarSettings();
        public PopupMenuSettings MenuSettings { get; } = new PopupMenuSettings();
        /// <summary>
        /// Style is stored but never read: the strips keep the Windows Forms look, whereas
        /// Infragistics draws its toolbars in the chosen style.
        /// </summary>
        public ToolbarStyle Style { get; set; }
        public int DesignerFlags { get; set; }
        public int ShowFullMenusDelay { get; set; }
        /// <summary>
        /// MdiMergeable is stored but never read, so no toolbars are merged in this stub, unlike
        /// Infragistics, which can merge an MDI child's toolbars into its parent's.
        /// </summary>
        public bool MdiMergeable { get; set; }
        public bool LockToolbars { get; set; }
        public bool ShowQuickCustomizeButton { get; set; }
        public bool UseLargeImagesOnToolbar { get; set; }
        public bool AlwaysShowMenusExpanded { get; set; }
        public bool ShowShortcutsInToolTips { get; set; }
        public bool UseAppStyling { get; set; }
        public bool Enabled { get; set; } = true;
        public string SettingsKey { get; set; }
        /// <summary>
        /// Nothing is saved or restored through SaveSettings and SettingsKey in this stub, whereas
        /// Infragistics keeps the user's toolbar layout between runs when SaveSettings is set.
        /// </summary>
        public bool SaveSettings { get; set; }
        public Type DockWithinContainerBaseType { get; set; }
        public ImageList ImageListSmall { get; set; }
        public ImageList ImageListLarge { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearancesCollection Appearances { get; } = new AppearancesCollection();
        public Size ImageSizeSmall { get; set; } = new Size(16, 16);
        public Size ImageSizeLarge { get; set; } = new Size(32, 32);
        public PopupMenuTool ActiveTool { get; private set; }
        public bool IsDisposed { get; private set; }
        bool _visible = true;
        /// <summary>Shows or hides every toolbar of the manager.</summary>
        public bool Visible { get => _visible; set { _visible = value; foreach (var a in _areas) a.Visible = value; } }

        /// <summary>The form or user control whose dock areas show the toolbars.</summary>
        public Control DockWithinContainer
        {
            get => _container;
            set { _container = value; if (value != null) { value.HandleCreated += (s, e) => Rebuild(); Rebuild(); } }
        }

        public event ToolClickEventHandler ToolClick;
        public event ToolEventHandler ToolValueChanged;
        public event CancelableToolEventHandler BeforeToolActivate;
        public event BeforeToolDropdownEventHandler BeforeToolDropdown;
        /// <summary>
        /// This stub never raises AfterToolCloseup or BeforeToolbarListDropdown, while Infragistics
        /// raises them after a popup closes and before the toolbar list drops down.
        /// </summary>
        public event ToolEventHandler AfterToolCloseup;
        public event BeforeToolbarListDropdownEventHandler BeforeToolbarListDropdown;
        public event ToolKeyEventHandler ToolKeyDown;

        internal void OnToolClick(ToolBase tool)
        {
            var c = new CancelableToolEventArgs(tool);
            BeforeToolActivate?.Invoke(this, c);
            if (!c.Cancel) ToolClick?.Invoke(this, new ToolClickEventArgs(tool, null));
        }
        internal void OnToolValueChanged(ToolBase tool) => ToolValueChanged?.Invoke(this, new ToolEventArgs(tool));
        internal void OnToolKeyDown(ToolBase tool, KeyEventArgs e) => ToolKeyDown?.Invoke(this, new ToolKeyEventArgs(tool, e.KeyData));
        internal void OnBeforeToolDropdown(PopupToolBase tool) { ActiveTool = tool as PopupMenuTool; BeforeToolDropdown?.Invoke(this, new BeforeToolDropdownEventArgs(tool)); }

        internal void AddArea(UltraToolbarsDockArea a) { if (!_areas.Contains(a)) _areas.Add(a); Rebuild(); }

        internal Control FindControl(string name)
        {
            var root = _container ?? _areas.Select(a => a.Parent).FirstOrDefault(p => p != null);
            return root?.Controls.Find(name, true).FirstOrDefault();
        }

        public void BeginInit() => _initializing++;
        public void EndInit() { _initializing--; Rebuild(); }
        public void BeginUpdate() => _initializing++;
        public void EndUpdate() { _initializing--; Rebuild(); }

        /// <summary>Rebuilds the strips of every dock area from the toolbars.</summary>
        internal void Rebuild()
        {
            if (_initializing > 0 || IsDisposed) return;
            if (_areas.Count == 0 && _container != null && _container.IsHandleCreated && Toolbars.Count > 0)
            {
                // No dock areas laid out by the designer: make the top one.
                var top = new UltraToolbarsDockArea { DockedPosition = DockedPosition.Top };
                _container.Controls.Add(top);
                top.ToolbarsManager = this;
                return;
            }
            // A toolbar shows in the first dock area of its position; a form's second area there stays empty.
            var live = _areas.Where(x => !x.IsDisposed && !x.Disposing).ToList();
            // A floating toolbar is shown docked in the top area here, while Infragistics shows it
            // in a window of its own.
            foreach (var a in live) a.Fill(live.First(x => x.DockedPosition == a.DockedPosition) != a ? new List<UltraToolbar>() : Toolbars.Where(t => t.DockedPosition == a.DockedPosition || (t.DockedPosition == DockedPosition.Floating && a.DockedPosition == DockedPosition.Top))
                                                     .OrderBy(t => t.DockedRow).ThenBy(t => t.DockedColumn).ToList());
        }

        /// <summary>Shows the popup menu tool of that key when the control is right-clicked.</summary>
        public void SetContextMenuUltra(Control control, string popupMenuKey)
        {
            if (control == null) return;
            if (!_contextMenus.ContainsKey(control)) control.MouseUp += (s, e) =>
            {
                if (e.Button == MouseButtons.Right && _contextMenus.TryGetValue(control, out var k) && !string.IsNullOrEmpty(k) && Tools.Exists(k) && Tools[k] is PopupMenuTool p)
                    p.ShowPopup(control.PointToScreen(e.Location), control);
            };
            _contextMenus[control] = popupMenuKey;
        }
        public string GetContextMenuUltra(Control control) => _contextMenus.TryGetValue(control, out var k) ? k : null;

        public void ShowPopup(string key) => (Tools[key] as PopupMenuTool)?.ShowPopup();
        public void ShowPopup(string key, Control owner) => (Tools[key] as PopupMenuTool)?.ShowPopup(Cursor.Position, owner);
        /// <summary>
        /// Loading and saving the layout as XML does nothing in this stub, unlike Infragistics,
        /// which reads and writes the toolbars, tools and their settings.
        /// </summary>
        public void LoadFromXml(string fileName) { }
        public void SaveAsXml(string fileName) { }
        public void LoadFromXml(System.IO.Stream stream, SaveSettingsFormat format) { }
        public void SaveAsXml(System.IO.Stream stream, SaveSettingsFormat format) { }

        protected override void Dispose(bool disposing) { IsDisposed = true; base.Dispose(disposing); }
    }

    /// <summary>The strip of a form's edge that holds the docked toolbars.</summary>
    public class UltraToolbarsDockArea : Panel
    {
        UltraToolbarsManager _manager;
        DockedPosition _position = DockedPosition.Top;
        public UltraToolbarsDockArea() { Dock = DockStyle.Top; Height = 0; }
        public UltraToolbarsManager ToolbarsManager { get => _manager; set { _manager = value; value?.AddArea(this); } }
        public DockedPosition DockedPosition
        {
            get => _position;
            set
            {
                _position = value;
                Dock = value == DockedPosition.Bottom ? DockStyle.Bottom : value == DockedPosition.Left ? DockStyle.Left : value == DockedPosition.Right ? DockStyle.Right : DockStyle.Top;
            }
        }

        protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); _manager?.Rebuild(); }

        internal void Fill(List<UltraToolbar> toolbars)
        {
            SuspendLayout();
            var old = Controls.OfType<ToolStrip>().ToList();
            Controls.Clear();
            foreach (var s in old)
            {
                // Hosted form controls are taken out first, so that disposing the strip leaves them alive.
                foreach (var h in s.Items.OfType<ToolStripControlHost>().ToList()) { var c = h.Control; s.Items.Remove(h); c.Parent?.Controls.Remove(c); }
                s.Dispose();
            }
            var vertical = Dock == DockStyle.Left || Dock == DockStyle.Right;
            // Docked controls stack from the last added, so add the toolbars in reverse order.
            for (int i = toolbars.Count - 1; i >= 0; i--)
            {
                var s = toolbars[i].Build();
                s.Dock = vertical ? DockStyle.Left : DockStyle.Top;
                Controls.Add(s);
            }
            var shown = Controls.OfType<ToolStrip>().Where(s => ((UltraToolbar)s.Tag).Visible).ToList();
            if (vertical) Width = shown.Sum(s => s.GetPreferredSize(Size.Empty).Width);
            else Height = shown.Sum(s => s.GetPreferredSize(Size.Empty).Height);
            ResumeLayout(true);
        }
    }
}
