// Stand-in for the vendor assembly Infragistics.Win: the Misc controls (group boxes, panel, splitter,
// label, button) and the editors, tooltips, status bar and data source that the project's files call,
// each on a plain Windows Forms control.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    /// <summary>A group box whose caption and content take the vendor's appearances.</summary>
    public class UltraGroupBox : GroupBox, ISupportInitialize
    {
        AppearanceBase _appearance = new Appearance();
        public AppearanceBase Appearance { get => _appearance; set { _appearance = value ?? new Appearance(); _appearance.ApplyTo(this); } }
        /// <summary>
        /// The header and content appearances are never applied in this stub, unlike the vendor
        /// box, which paints its caption and content with them.
        /// </summary>
        public AppearanceBase HeaderAppearance { get; set; } = new Appearance();
        public AppearanceBase ContentAreaAppearance { get; set; } = new Appearance();
        /// <summary>
        /// The view style and the header and border settings below are only stored: the box always
        /// draws as a plain GroupBox, unlike the vendor control, which draws by them.
        /// </summary>
        public GroupBoxViewStyle ViewStyle { get; set; }
        public GroupBoxHeaderPosition HeaderPosition { get; set; }
        public GroupBoxBorderStyle BorderStyle { get; set; }
        public UIElementBorderStyle HeaderBorderStyle { get; set; }
        public GroupBoxCaptionAlignment CaptionAlignment { get; set; }
        public GroupBoxPadding ContentPadding => new GroupBoxPadding(this);
        public bool UseAppStyling { get; set; }
        public bool SupportThemes { get; set; }
        public bool WrapText { get; set; }
        public bool UseMnemonic { get; set; } = true;
        public DefaultableBoolean UseOsThemes { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>The group box's content padding, each side set on its Padding.</summary>
    public class GroupBoxPadding
    {
        readonly Control _box;
        public GroupBoxPadding(Control box) { _box = box; }
        public int Left { get => _box.Padding.Left; set => _box.Padding = new Padding(value, Top, Right, Bottom); }
        public int Top { get => _box.Padding.Top; set => _box.Padding = new Padding(Left, value, Right, Bottom); }
        public int Right { get => _box.Padding.Right; set => _box.Padding = new Padding(Left, Top, value, Bottom); }
        public int Bottom { get => _box.Padding.Bottom; set => _box.Padding = new Padding(Left, Top, Right, value); }
    }

    /// <summary>The content panel of an expandable group box.</summary>
    public class UltraExpandableGroupBoxPanel : Panel { }

    /// <summary>A group box with a caption button that folds its panel away.</summary>
    public class UltraExpandableGroupBox : UltraGroupBox
    {
        readonly Button _toggle = new Button { FlatStyle = FlatStyle.Flat, Size = new Size(18, 16), TabStop = false };
        bool _expanded = true;
        Size _expandedSize;

        public UltraExpandableGroupBox()
        {
            Panel.Dock = DockStyle.Fill;
            Controls.Add(Panel);
            Controls.Add(_toggle);
            _toggle.Click += (s, e) => Expanded = !Expanded;
            _toggle.Paint += (s, e) =>
            {
                // A minus when open, a plus when folded.
                int cx = _toggle.Width / 2, cy = _toggle.Height / 2;
                e.Graphics.DrawLine(Pens.Black, cx - 4, cy, cx + 4, cy);
                if (!_expanded) e.Graphics.DrawLine(Pens.Black, cx, cy - 4, cx, cy + 4);
            };
            _toggle.BringToFront();
        }

        // The panel fills the box below its caption.
        protected override void OnLayout(LayoutEventArgs e)
        {
            _toggle.Location = new Point(Width - _toggle.Width - 4, 0);
            Panel.Dock = DockStyle.None;
            var top = Math.Max(_toggle.Height, Font.Height) + 2;
            Panel.Bounds = new Rectangle(3, top, Math.Max(0, Width - 6), Math.Max(0, Height - top - 3));
            base.OnLayout(e);
        }

        // The designer makes its own panel and adds it: that one becomes the content panel.
        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is UltraExpandableGroupBoxPanel p && p != Panel)
            {
                var old = Panel;
                Panel = p;
                p.Visible = _expanded;
                Controls.Remove(old);
                old.Dispose();
                _toggle.BringToFront();
            }
        }

        public UltraExpandableGroupBoxPanel Panel { get; private set; } = new UltraExpandableGroupBoxPanel();
        public AppearanceBase ButtonAppearance { get; set; } = new Appearance();
        public int RestoreExtent { get; set; }
        public Size ExpandedSize { get => _expanded ? Size : _expandedSize; set { _expandedSize = value; if (_expanded) Size = value; } }
        public event CancelEventHandler ExpandedStateChanging;
        public event EventHandler ExpandedStateChanged;

        public bool Expanded
        {
            get => _expanded;
            set
            {
                if (value == _expanded) return;
                var c = new CancelEventArgs();
                ExpandedStateChanging?.Invoke(this, c);
                if (c.Cancel) return;
                _expanded = value;
                if (!value) { _expandedSize = Size; Height = _toggle.Height + 4; }
                else if (!_expandedSize.IsEmpty) Size = _expandedSize;
                Panel.Visible = value;
                _toggle.Invalidate();
                ExpandedStateChanged?.Invoke(this, EventArgs.Empty);
            }
        }
    }

    /// <summary>A panel whose children go into its client area.</summary>
    public class UltraPanel : Panel, ISupportInitialize
    {
        AppearanceBase _appearance = new Appearance();
        public AppearanceBase Appearance { get => _appearance; set { _appearance = value ?? new Appearance(); _appearance.ApplyTo(this); } }
        /// <summary>
        /// Returns the panel itself, so children added to ClientArea sit directly in it; the vendor
        /// panel keeps a separate inner client-area control.
        /// </summary>
        public Panel ClientArea => this;
        /// <summary>
        /// This hides Panel.BorderStyle and is only stored, so no border is drawn from it, unlike
        /// the vendor panel.
        /// </summary>
        public new UIElementBorderStyle BorderStyle { get; set; }
        public bool UseAppStyling { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraSplitter : Splitter
    {
        public int RestoreExtent { get; set; }
        /// <summary>
        /// Setting Collapsed does nothing here; the vendor splitter folds its neighbouring control
        /// away.
        /// </summary>
        public bool Collapsed { get; set; }
        public bool UseAppStyling { get; set; }
        public AppearanceBase ButtonAppearance { get; set; } = new Appearance();
        public AppearanceBase Appearance { get; set; } = new Appearance();
    }

    public class UltraLabel : Label
    {
        AppearanceBase _appearance = new Appearance();
        public AppearanceBase Appearance
        {
            get => _appearance;
            set
            {
                _appearance = value ?? new Appearance();
                _appearance.ApplyTo(this);
                // Only Right and Center change TextAlign here; Left, Default and every vertical
                // value leave it as it was, unlike the vendor label, which aligns by all of them.
                if (_appearance.TextHAlign == HAlign.Right) TextAlign = ContentAlignment.MiddleRight;
                else if (_appearance.TextHAlign == HAlign.Center) TextAlign = ContentAlignment.MiddleCenter;
                if (_appearance.Image is Image i) Image = i;
            }
        }
        public bool WrapText { get; set; } = true;
        public bool UseAppStyling { get; set; }
        public UIElementBorderStyle BorderStyleOuter { get; set; }
        /// <summary>
        /// This hides Label.BorderStyle and is only stored, so no border is drawn.
        /// </summary>
        public new UIElementBorderStyle BorderStyle { get; set; }
    }

    public class UltraButton : Button
    {
        AppearanceBase _appearance = new Appearance();
        public AppearanceBase Appearance { get => _appearance; set { _appearance = value ?? new Appearance(); _appearance.ApplyTo(this); if (_appearance.Image is Image i) Image = i; } }
        public UIElementButtonStyle ButtonStyle { get; set; }
        public bool UseAppStyling { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool ShowOutline { get; set; }
        public bool WrapText { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
    }

    public enum UIElementButtonStyle { Default, Button, Button3D, Flat, Office2007ToggleButton }
}

namespace Infragistics.Win.Misc.CommonControls
{
    /// <summary>Played an animation; here a plain control that paints nothing.</summary>
    public class AnimationControl : Control
    {
        public AnimationType AnimationType { get; set; }
        public AnimationType AnimationSource { get; set; }
        public bool AutoCenter { get; set; }
        public bool AutoPlay { get; set; }
        public BorderStyle BorderStyle { get; set; }
        public int AnimationSpeed { get; set; }
        public bool AnimationEnabled { get; set; }
        public bool Animating { get; private set; }
        public void Start() => Animating = true;
        public void Stop() => Animating = false;
    }
}

namespace Infragistics.Win.UltraWinEditors
{
    /// <summary>A combo box whose items are value-list items with data values.</summary>
    public class UltraComboEditor : ComboBox, ISupportInitialize
    {
        public UltraComboEditor()
        {
            base.DisplayMember = nameof(ValueListItem.DisplayText);
            base.DataSource = Items;
            // ValueChanged is raised only when the selected index changes; typing into an editable
            // box does not raise it here, unlike the vendor editor.
            SelectedIndexChanged += (s, e) => { SelectionChanged?.Invoke(this, EventArgs.Empty); ValueChanged?.Invoke(this, EventArgs.Empty); };
        }
        public new ValueListItemsCollection Items { get; } = new ValueListItemsCollection();
        public event EventHandler SelectionChanged;
        public event EventHandler ValueChanged;
        public new ValueListItem SelectedItem { get => base.SelectedItem as ValueListItem; set => base.SelectedItem = value; }
        public object Value
        {
            get => SelectedItem?.DataValue ?? (DropDownStyle == DropDownStyle.DropDownList ? null : Text);
            set { var i = Items.ValueListItemFromDataValue(value); if (i != null) SelectedItem = i; else { SelectedIndex = -1; if (value != null && DropDownStyle != DropDownStyle.DropDownList) Text = value.ToString(); } }
        }
        public new DropDownStyle DropDownStyle
        {
            get => base.DropDownStyle == ComboBoxStyle.DropDownList ? DropDownStyle.DropDownList : DropDownStyle.DropDown;
            set => base.DropDownStyle = value == DropDownStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown;
        }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        /// <summary>
        /// Only stored: items stay in the order they were added, where the vendor editor sorts them
        /// for Ascending.
        /// </summary>
        public ValueListSortStyle SortStyle { get; set; }
        public bool UseAppStyling { get; set; }
        public bool IsInEditMode => Focused;
        public bool AlwaysInEditMode { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraCheckEditor : CheckBox
    {
        public new AppearanceBase Appearance { get; set; } = new Appearance();
        public bool UseAppStyling { get; set; }
        public object Value { get => Checked; set => Checked = value is bool b ? b : value != null && value != DBNull.Value && Convert.ToBoolean(value); }
    }
}

namespace Infragistics.Win.UltraWinMaskedEdit
{
    /// <summary>A masked text box taking the vendor's mask syntax ({LOC}, # and the like).</summary>
    public class UltraMaskedEdit : MaskedTextBox
    {
        string _inputMask;
        public string InputMask
        {
            get => _inputMask;
            // The vendor mask becomes a MaskedTextBox mask by stripping {LOC}, {double: and
            // closing braces and turning each n into the digit placeholder 9, so {LOC}-nnnnnnn.nn
            // gives 9999999.99 and the sign position is lost.
            set { _inputMask = value; Mask = (value ?? "").Replace("{LOC}", "").Replace("{double:", "").Replace("}", "").Replace("-nnnnnnn", "9999999").Replace("n", "9"); }
        }
        public EditAsType EditAs { get; set; }
        public MaskSelectAllBehavior SelectAllBehavior { get; set; }
        public MaskedEditTabNavigation TabNavigation { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public object Value { get => Text; set => Text = value?.ToString(); }
        public bool UseAppStyling { get; set; }
        public string NullText { get; set; }
    }
}

namespace Infragistics.Win.UltraWinToolTip
{
    public class UltraToolTipInfo
    {
        public UltraToolTipInfo() { }
        public UltraToolTipInfo(string toolTipText, ToolTipImage image, string title, DefaultableBoolean enabled) { ToolTipText = toolTipText; ToolTipImage = image; ToolTipTitle = title; Enabled = enabled; }
        public string ToolTipText { get; set; }
        public string ToolTipTitle { get; set; }
        public ToolTipImage ToolTipImage { get; set; }
        public DefaultableBoolean Enabled { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
    }

    /// <summary>Gives controls tooltips with a title, through a Windows Forms ToolTip.</summary>
    public class UltraToolTipManager : Component, IExtenderProvider
    {
        readonly ToolTip _tip = new ToolTip();
        readonly Dictionary<Control, UltraToolTipInfo> _infos = new Dictionary<Control, UltraToolTipInfo>();
        public UltraToolTipManager() { }
        public UltraToolTipManager(IContainer container) { container?.Add(this); }
        public Control ContainingControl { get; set; }
        public ToolTipDisplayStyle DisplayStyle { get; set; }
        public int AutoPopDelay { get => _tip.AutoPopDelay; set => _tip.AutoPopDelay = value; }
        public int InitialDelay { get => _tip.InitialDelay; set => _tip.InitialDelay = value; }
        public bool Enabled { get => _tip.Active; set => _tip.Active = value; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public bool CanExtend(object extendee) => extendee is Control;
        /// <summary>
        /// The info it returns for an unknown control is remembered but not handed to the ToolTip,
        /// so changing it shows nothing until SetUltraToolTip is called.
        /// </summary>
        public UltraToolTipInfo GetUltraToolTip(Control c) { if (!_infos.TryGetValue(c, out var i)) _infos[c] = i = new UltraToolTipInfo(); return i; }
        public void SetUltraToolTip(Control c, UltraToolTipInfo info)
        {
            _infos[c] = info;
            var on = info != null && info.Enabled != DefaultableBoolean.False;
            _tip.SetToolTip(c, on ? info.ToolTipText : null);
            // One ToolTip serves every control, so the last title set shows on all of them, and an
            // empty title leaves the previous one in place.
            if (on && !string.IsNullOrEmpty(info.ToolTipTitle)) _tip.ToolTipTitle = info.ToolTipTitle;
        }
        public void ShowToolTip(Control c) { var i = GetUltraToolTip(c); _tip.Show(i.ToolTipText ?? "", c, 0, c.Height); }
        public void HideToolTip() { foreach (var c in _infos.Keys) _tip.Hide(c); }
        protected override void Dispose(bool disposing) { if (disposing) _tip.Dispose(); base.Dispose(disposing); }
    }
}

namespace Infragistics.Win.UltraWinStatusBar
{
    public class UltraStatusPanel
    {
        internal ToolStripStatusLabel Label { get; } = new ToolStripStatusLabel { TextAlign = ContentAlignment.MiddleLeft };
        public UltraStatusPanel() { }
        public UltraStatusPanel(string key) { Key = key; }
        public string Key { get; set; }
        public string Text { get => Label.Text; set => Label.Text = value; }
        public int Width { get => Label.Width; set { Label.AutoSize = false; Label.Width = value; } }
        public bool Visible { get => Label.Visible; set => Label.Visible = value; }
        public PanelSizingMode SizingMode { get => Label.Spring ? PanelSizingMode.Spring : PanelSizingMode.Automatic; set => Label.Spring = value == PanelSizingMode.Spring; }
        public PanelStyle Style { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public string ToolTipText { get => Label.ToolTipText; set => Label.ToolTipText = value; }
        public bool WrapText { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
    }

    public class StatusPanelsCollection : List<UltraStatusPanel>
    {
        readonly UltraStatusBar _bar;
        internal StatusPanelsCollection(UltraStatusBar bar) { _bar = bar; }
        public UltraStatusPanel this[string key] => Find(p => p.Key == key);
        /// <summary>
        /// Only this Add and AddRange put the panel's label on the strip; the inherited Remove and
        /// Clear leave the labels showing.
        /// </summary>
        public new void Add(UltraStatusPanel p) { base.Add(p); _bar.Items.Add(p.Label); }
        public UltraStatusPanel Add(string key) { var p = new UltraStatusPanel(key); Add(p); return p; }
        public void AddRange(UltraStatusPanel[] panels) { foreach (var p in panels) Add(p); }
    }

    public class UIElementMargins
    {
        public UIElementMargins(int left, int top, int right, int bottom) { Padding = new Padding(left, top, right, bottom); }
        public Padding Padding { get; }
    }

    /// <summary>A status strip whose panels are labels.</summary>
    public class UltraStatusBar : StatusStrip, ISupportInitialize
    {
        public UltraStatusBar() { Panels = new StatusPanelsCollection(this); SizingGrip = false; }
        public StatusPanelsCollection Panels { get; }
        public ViewStyle ViewStyle { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearanceBase PanelAppearance { get; set; } = new Appearance();
        public UIElementMargins PanelsMargins { get; set; }
        UIElementMargins _padding = new UIElementMargins(0, 0, 0, 0);
        public new UIElementMargins Padding { get => _padding; set { _padding = value; base.Padding = value.Padding; } }
        public UIElementBorderStyle BorderStyle { get; set; }
        public bool UseAppStyling { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.UltraWinDataSource
{
    public class UltraDataColumn
    {
        public UltraDataColumn() { }
        public UltraDataColumn(string key) { Key = key; }
        public string Key { get; set; }
        public Type DataType { get; set; } = typeof(string);
        public object DefaultValue { get; set; }
        public DefaultableBoolean ReadOnly { get; set; }
    }

    public class UltraDataRow
    {
        internal UltraDataRow(DataRow row) { Row = row; }
        internal DataRow Row { get; }
        public object this[string key] { get => GetCellValue(key); set => SetCellValue(key, value); }
        public object this[int index] { get => Row[index]; set => Row[index] = value ?? DBNull.Value; }
        public object GetCellValue(string key) => Row[key];
        public void SetCellValue(string key, object value) => Row[key] = value ?? DBNull.Value;
        public int Index => Row.Table.Rows.IndexOf(Row);
        public object Tag { get; set; }
    }

    public class UltraDataBand
    {
        readonly UltraDataSource _owner;
        internal UltraDataBand(UltraDataSource owner) { _owner = owner; Columns = new ColumnsCollection(owner); }
        public string Key { get; set; } = "Band 0";
        public DefaultableBoolean AllowAdd { get; set; }
        public DefaultableBoolean AllowDelete { get; set; }
        public DefaultableBoolean ReadOnly { get; set; }
        public ColumnsCollection Columns { get; }
        public class ColumnsCollection : List<UltraDataColumn>
        {
            readonly UltraDataSource _owner;
            internal ColumnsCollection(UltraDataSource owner) { _owner = owner; }
            public UltraDataColumn this[string key] => Find(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase));
            public new UltraDataColumn Add(UltraDataColumn c) { base.Add(c); _owner.AddColumn(c); return c; }
            public UltraDataColumn Add(string key) => Add(new UltraDataColumn(key));
            public UltraDataColumn Add(string key, Type type) => Add(new UltraDataColumn(key) { DataType = type });
            public void AddRange(object[] cols) { foreach (UltraDataColumn c in cols) Add(c); }
            /// <summary>
            /// Clearing the columns also drops all rows and every DataTable column.
            /// </summary>
            public new void Clear() { base.Clear(); _owner.Table.Rows.Clear(); _owner.Table.Columns.Clear(); }
        }
    }

    public class UltraDataRowsCollection : IEnumerable
    {
        readonly UltraDataSource _owner;
        internal UltraDataRowsCollection(UltraDataSource owner) { _owner = owner; }
        public int Count => _owner.Table.Rows.Count;
        // One row object for each table row, so that what is set on it (its Tag) stays.
        readonly System.Runtime.CompilerServices.ConditionalWeakTable<DataRow, UltraDataRow> _wrappers = new System.Runtime.CompilerServices.ConditionalWeakTable<DataRow, UltraDataRow>();
        UltraDataRow Wrap(DataRow r) => _wrappers.GetValue(r, x => new UltraDataRow(x));
        public UltraDataRow this[int index] => Wrap(_owner.Table.Rows[index]);
        public UltraDataRow Add() { var r = _owner.Table.NewRow(); _owner.Table.Rows.Add(r); return Wrap(r); }
        public UltraDataRow Add(object[] values) { var r = _owner.Table.Rows.Add(values); return Wrap(r); }
        public void Clear() => _owner.Table.Rows.Clear();
        public void SetCount(int count) { while (Count > count) _owner.Table.Rows.RemoveAt(Count - 1); while (Count < count) Add(); }
        public void Remove(UltraDataRow row) => _owner.Table.Rows.Remove(row.Row);
        public void RemoveAt(int index) => _owner.Table.Rows.RemoveAt(index);
        public IEnumerator GetEnumerator() { for (int i = 0; i < Count; i++) yield return this[i]; }
    }

    /// <summary>An in-memory table that controls bind to; here kept in a DataTable.</summary>
    public class UltraDataSource : Component, IListSource, ISupportInitialize
    {
        internal DataTable Table { get; } = new DataTable("Band 0");
        public UltraDataSource() { Band = new UltraDataBand(this); Rows = new UltraDataRowsCollection(this); }
        public UltraDataSource(IContainer container) : this() { container?.Add(this); }
        public UltraDataBand Band { get; }
        public UltraDataRowsCollection Rows { get; }
        /// <summary>
        /// AllowAdd, AllowDelete and ReadOnly here and on the band are only stored: bound controls
        /// edit the DataTable's default view freely.
        /// </summary>
        public bool AllowAdd { get; set; } = true;
        public bool AllowDelete { get; set; } = true;
        public bool ReadOnly { get; set; }
        internal void AddColumn(UltraDataColumn c)
        {
            var dc = Table.Columns.Add(c.Key, c.DataType ?? typeof(string));
            if (c.DefaultValue != null) dc.DefaultValue = c.DefaultValue;
        }
        public bool ContainsListCollection => false;
        public IList GetList() => Table.DefaultView;
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.UltraWinSpellChecker
{
    public class SpellCheckerSettings
    {
        public bool CheckAsYouType { get; set; }
        public bool Enabled { get; set; } = true;
        public SpellCheckingMode SpellCheckingMode { get; set; }
        public bool AllowCaseInsensitiveSuggestions { get; set; }
    }

    /// <summary>Checked spelling against a dictionary file; no dictionary ships here, so every word passes.</summary>
    public class UltraSpellChecker : Component, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        readonly Dictionary<Control, SpellCheckerSettings> _settings = new Dictionary<Control, SpellCheckerSettings>();
        public UltraSpellChecker() { }
        public UltraSpellChecker(IContainer container) { container?.Add(this); }
        public Control ContainingControl { get; set; }
        public SpellCheckingMode Mode { get; set; }
        public string DictionaryFile { get; set; }
        public string UserDictionaryFile { get; set; }
        public string UserDictionary { get; set; }
        public SpellCheckerSettings GetSpellCheckerSettings(Control c) { if (!_settings.TryGetValue(c, out var s)) _settings[c] = s = new SpellCheckerSettings(); return s; }
        public void SetSpellCheckerSettings(Control c, SpellCheckerSettings s) => _settings[c] = s;
        /// <summary>
        /// Both calls do nothing: no word is checked and no dialog opens.
        /// </summary>
        public void SpellCheck(Control c) { }
        public void ShowDialog() { }
    }
}
