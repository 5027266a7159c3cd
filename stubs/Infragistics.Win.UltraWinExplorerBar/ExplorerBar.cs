// Stand-in for the vendor assembly Infragistics.Win.UltraWinExplorerBar: groups of items shown as a
// two-level TreeView; choosing an item makes it the active item.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinExplorerBar
{
    public class UltraExplorerBarItem
    {
        internal readonly TreeNode Node = new TreeNode();
        public UltraExplorerBarItem() { Node.Tag = this; }
        public string Key { get => Node.Name; set => Node.Name = value; }
        public string Text { get => Node.Text; set => Node.Text = value; }
        public object Tag { get; set; }
        public string ToolTipText { get => Node.ToolTipText; set => Node.ToolTipText = value; }
        /// <summary>
        /// Visible is only stored and the item's node stays in the tree, unlike Infragistics, which
        /// hides an item that is set invisible.
        /// </summary>
        public bool Visible { get; set; } = true;
        public bool Active
        {
            get => Node.TreeView?.SelectedNode == Node;
            // Setting Active to false leaves the selection as it is.
            set { if (value && Node.TreeView != null) Node.TreeView.SelectedNode = Node; }
        }
        public AppearanceBase Appearance { get; set; } = new Appearance();
    }

    public class ItemsCollection : List<UltraExplorerBarItem>
    {
        readonly UltraExplorerBarGroup _group;
        internal ItemsCollection(UltraExplorerBarGroup g) { _group = g; }
        public UltraExplorerBarItem this[string key] => Find(i => i.Key == key);
        public bool Exists(string key) => this[key] != null;
        public UltraExplorerBarItem Add(string key, string text) => Add(new UltraExplorerBarItem { Key = key, Text = text });
        public new UltraExplorerBarItem Add(UltraExplorerBarItem item) { base.Add(item); _group.Node.Nodes.Add(item.Node); return item; }
        public new void Clear() { base.Clear(); _group.Node.Nodes.Clear(); }
    }

    public class UltraExplorerBarGroup
    {
        internal readonly TreeNode Node = new TreeNode();
        public UltraExplorerBarGroup() { Node.Tag = this; Items = new ItemsCollection(this); }
        public string Key { get => Node.Name; set => Node.Name = value; }
        public string Text { get => Node.Text; set => Node.Text = value; }
        public string ToolTipText { get => Node.ToolTipText; set => Node.ToolTipText = value; }
        public object Tag { get; set; }
        public ItemsCollection Items { get; }
        public bool Expanded { get => Node.IsExpanded; set { if (value) Node.Expand(); else Node.Collapse(); } }
        /// <summary>
        /// As with items, Visible is only stored and the group's node stays shown.
        /// </summary>
        public bool Visible { get; set; } = true;
    }

    public class GroupsCollection : List<UltraExplorerBarGroup>
    {
        readonly TreeView _view;
        internal GroupsCollection(TreeView view) { _view = view; }
        public UltraExplorerBarGroup this[string key] => Find(g => g.Key == key);
        public bool Exists(string key) => this[key] != null;
        public UltraExplorerBarGroup Add(string key, string text) => Add(new UltraExplorerBarGroup { Key = key, Text = text });
        public new UltraExplorerBarGroup Add(UltraExplorerBarGroup g) { base.Add(g); _view.Nodes.Add(g.Node); return g; }
        public new void AddRange(IEnumerable<UltraExplorerBarGroup> groups) { foreach (var g in groups) Add(g); }
    }

    public class ItemEventArgs : EventArgs { public ItemEventArgs(UltraExplorerBarItem item) { Item = item; } public UltraExplorerBarItem Item { get; } }
    public delegate void ItemEventHandler(object sender, ItemEventArgs e);

    public class UltraExplorerBar : UltraControlBase
    {
        readonly TreeView _view = new TreeView { Dock = DockStyle.Fill, HideSelection = false, ShowLines = false, FullRowSelect = true, ShowNodeToolTips = true };
        public UltraExplorerBar()
        {
            Groups = new GroupsCollection(_view);
            Controls.Add(_view);
            _view.AfterSelect += (s, e) => { if (e.Node?.Tag is UltraExplorerBarItem i) ActiveItemChanged?.Invoke(this, new ItemEventArgs(i)); };
        }
        public GroupsCollection Groups { get; }
        /// <summary>
        /// Style is only stored, and the tree looks the same for every style.
        /// </summary>
        public UltraExplorerBarStyle Style { get; set; }
        public UltraExplorerBarGroup SelectedGroup
        {
            get => (_view.SelectedNode?.Tag as UltraExplorerBarGroup) ?? (_view.SelectedNode?.Parent?.Tag as UltraExplorerBarGroup);
            set { if (value == null) return; value.Node.Expand(); if (_view.SelectedNode?.Parent != value.Node) _view.SelectedNode = value.Node; }
        }
        public UltraExplorerBarItem ActiveItem { get => _view.SelectedNode?.Tag as UltraExplorerBarItem; set { if (value != null) _view.SelectedNode = value.Node; } }
        public event ItemEventHandler ActiveItemChanged;
    }
}
