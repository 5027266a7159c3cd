// Stand-in for the vendor assembly Infragistics.Win.UltraWinDock: the dock manager keeps its panes;
// the docking areas and windows that the designer lays out are plain panels.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinDock
{
    public class PaneSettings
    {
        public DefaultableBoolean AllowClose { get; set; }
        public DefaultableBoolean AllowMaximize { get; set; }
        public DefaultableBoolean AllowMinimize { get; set; }
        public DefaultableBoolean AllowPin { get; set; }
        public DefaultableBoolean AllowFloating { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearanceBase CaptionAppearance { get; set; } = new Appearance();
        public AppearanceBase ActiveCaptionAppearance { get; set; } = new Appearance();
        public AppearanceBase ActivePaneAppearance { get; set; } = new Appearance();
        public UIElementBorderStyle BorderStyleCaption { get; set; }
        public UIElementBorderStyle BorderStylePane { get; set; }
        public CaptionGrabHandleStyle GrabHandleStyle { get; set; }
        public DefaultableBoolean ShowCaption { get; set; }
    }

    public class DockablePaneBase
    {
        public DockablePaneBase() { Key = Guid.NewGuid().ToString(); }
        public string Key { get; set; }
        public string Text { get; set; }
        public Size Size { get; set; }
        public PaneSettings Settings { get; } = new PaneSettings();
        public DockedState DockedState { get; set; }
        public bool Maximized { get; set; }
        public bool Pinned { get; set; } = true;
        public UltraDockManager Manager { get; internal set; }
        public DockAreaPane DockAreaPane { get; internal set; }
        public virtual bool Closed { get; set; }
        public void Close() => Closed = true;
        public void Show() => Closed = false;
        /// <summary>
        /// Activate only reopens the pane and gives it no focus, unlike Infragistics, which makes
        /// it the active pane.
        /// </summary>
        public void Activate() => Closed = false;
        public void Pin() => Pinned = true;
        public void Unpin() => Pinned = false;
    }

    /// <summary>A pane around one of the host's controls; closing it hides the window that holds the control.</summary>
    public class DockableControlPane : DockablePaneBase
    {
        bool _closed;
        public DockableControlPane() { }
        /// <summary>
        /// The parent, index and floating arguments are ignored and only the id becomes the key, so
        /// the pane is not placed where they say.
        /// </summary>
        public DockableControlPane(Guid id, Guid parentId, int index, Guid floatingParentId, int floatingIndex) { Key = id.ToString(); }
        public DockableControlPane(string key, string text, Control control) { Key = key; Text = text; Control = control; }
        public Control Control { get; set; }
        public Rectangle OriginalControlBounds { get; set; }
        public Size FlyoutSize { get; set; }
        public override bool Closed
        {
            get => _closed;
            set
            {
                _closed = value;
                var holder = Control?.Parent is DockableWindow w ? (Control)w : Control;
                if (holder == null) return;
                holder.Visible = !value;
                if (holder.Parent is WindowDockingArea area) area.Visible = area.Controls.Cast<Control>().Any(c => c.Visible);
            }
        }
    }

    public class PanesCollection : List<DockablePaneBase>
    {
        public DockablePaneBase this[string key] => Find(p => p.Key == key);
        public bool Contains(string key) => this[key] != null;
    }

    public class DockableGroupPane : DockablePaneBase
    {
        public ChildPaneStyle ChildPaneStyle { get; set; }
        public PanesCollection Panes { get; } = new PanesCollection();
    }

    public class DockAreaPane : DockableGroupPane
    {
        public DockAreaPane() { }
        public DockAreaPane(DockedLocation location, Guid id) { DockedLocation = location; Key = id.ToString(); }
        public DockedLocation DockedLocation { get; set; }
        public Point FloatingLocation { get; set; }
        public Guid DockedBefore { get; set; }
    }

    public class ControlPanesCollection : List<DockableControlPane>
    {
        public DockableControlPane this[string key] => Find(p => p.Key == key);
        public bool Contains(string key) => this[key] != null;
    }

    public class InitializePaneEventArgs : EventArgs { public InitializePaneEventArgs(DockableControlPane pane) { Pane = pane; } public DockableControlPane Pane { get; } }
    public class CancelablePaneEventArgs : CancelEventArgs { public CancelablePaneEventArgs(DockablePaneBase pane) { Pane = pane; } public DockablePaneBase Pane { get; } }
    public delegate void InitializePaneEventHandler(object sender, InitializePaneEventArgs e);
    public delegate void CancelablePaneEventHandler(object sender, CancelablePaneEventArgs e);

    public class DockAreasCollection : List<DockAreaPane>
    {
        readonly UltraDockManager _m;
        internal DockAreasCollection(UltraDockManager m) { _m = m; }
        public new void AddRange(IEnumerable<DockAreaPane> areas) { foreach (var a in areas) { a.Manager = _m; foreach (var p in a.Panes) { p.Manager = _m; p.DockAreaPane = a; } Add(a); } }
    }

    /// <summary>Holds the panes of a host control and answers for them by key.</summary>
    public class UltraDockManager : Component, ISupportInitialize
    {
        public UltraDockManager() { DockAreas = new DockAreasCollection(this); }
        public UltraDockManager(IContainer container) : this() { container?.Add(this); }
        public DockAreasCollection DockAreas { get; }
        /// <summary>
        /// Builds a new list on each read, so adding to or removing from it changes no pane, unlike
        /// the live collection in Infragistics.
        /// </summary>
        public ControlPanesCollection ControlPanes { get { var c = new ControlPanesCollection(); c.AddRange(DockAreas.SelectMany(a => a.Panes).OfType<DockableControlPane>()); return c; } }
        public Control HostControl { get; set; }
        public string SettingsKey { get; set; }
        public SaveSettingsFormat SaveSettingsFormat { get; set; }
        public bool SaveSettings { get; set; }
        public WindowStyle WindowStyle { get; set; }
        public CaptionStyle CaptionStyle { get; set; }
        public DockAreaLayoutStyle LayoutStyle { get; set; }
        public PaneSettings DefaultPaneSettings { get; } = new PaneSettings();
        public AppearanceBase SplitterBarAppearance { get; set; } = new Appearance();
        public int SplitterBarWidth { get; set; }
        public bool ShowCloseButton { get; set; } = true;
        public bool ShowPinButton { get; set; } = true;
        public bool ShowMinimizeButton { get; set; }
        public bool ShowMaximizeButton { get; set; }
        public bool AnimationEnabled { get; set; }
        public event InitializePaneEventHandler InitializePane;
        public event CancelablePaneEventHandler BeforeToggleDockState;
        public DockablePaneBase PaneFromKey(string key) => DockAreas.SelectMany(a => a.Panes.Concat(new DockablePaneBase[] { a })).FirstOrDefault(p => p.Key == key);
        public DockableControlPane PaneFromControl(Control c) => ControlPanes.FirstOrDefault(p => p.Control == c);
        public void BeginInit() { }
        public void EndInit() { foreach (var p in ControlPanes) InitializePane?.Invoke(this, new InitializePaneEventArgs(p)); }
        /// <summary>
        /// Reads nothing, so the dock layout stays as the designer set it, unlike Infragistics,
        /// which restores the saved layout from the file.
        /// </summary>
        public void LoadFromXml(string fileName) { }
        /// <summary>
        /// Writes no file in this stub.
        /// </summary>
        public void SaveAsXml(string fileName) { }
        public void ShowAll() { foreach (var p in ControlPanes) p.Closed = false; }
    }

    public class DockAreaControlBase : Panel
    {
        public UltraDockManager Owner { get; set; }
    }
    public class WindowDockingArea : DockAreaControlBase { }
    public class DockableWindow : DockAreaControlBase { }
    public class UnpinnedTabArea : DockAreaControlBase { }
    public class AutoHideControl : DockAreaControlBase { public AutoHideControl() { Visible = false; } }
}
