// Stand-in for the vendor assembly Infragistics.Win.UltraWinTree: a tree over a Windows Forms TreeView;
// a node with column cells shows its cell values beside its text.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
    public class UltraTreeNodeColumn
    {
        public string Key { get; set; }
        public string Text { get; set; }
        public Type DataType { get; set; } = typeof(string);
        public AllowCellEdit AllowCellEdit { get; set; }
        public string NullText { get; set; }
        public int Width { get; set; }
        public bool Visible { get; set; } = true;
        public ColumnAutoSizeMode AutoSizeMode { get; set; }
        public UltraTreeNodeColumnLayoutInfo LayoutInfo { get; } = new UltraTreeNodeColumnLayoutInfo();
    }

    public enum NodeLayoutLabelPosition { Default, None, Top, Left, WithinNodeArea }
    public class UltraTreeNodeColumnLayoutInfo
    {
        public Size PreferredCellSize { get; set; }
        public Size PreferredLabelSize { get; set; }
        public NodeLayoutLabelPosition LabelPosition { get; set; }
    }

    public class UltraTreeColumnSet
    {
        public string Key { get; set; }
        public AllowCellEdit AllowCellEdit { get; set; }
        public string NullText { get; set; }
        public List<UltraTreeNodeColumn> Columns { get; } = new List<UltraTreeNodeColumn>();
    }

    public class UltraTreeColumnSettings
    {
        public List<UltraTreeColumnSet> ColumnSets { get; } = new List<UltraTreeColumnSet>();
        public int RootColumnSetIndex { get; set; } = -1;
        public UltraTreeColumnSet RootColumnSet
        {
            get { if (RootColumnSetIndex < 0 || RootColumnSetIndex >= ColumnSets.Count) { ColumnSets.Add(new UltraTreeColumnSet { Key = "Root" }); RootColumnSetIndex = ColumnSets.Count - 1; } return ColumnSets[RootColumnSetIndex]; }
        }
        public ColumnAutoSizeMode ColumnAutoSizeMode { get; set; }
        public DefaultableBoolean AutoFitColumns { get; set; }
    }

    public class NodeOverride
    {
        public DefaultableBoolean ShowColumns { get; set; }
        public AppearanceBase NodeAppearance { get; set; } = new Appearance();
    }

    public class UltraTreeNodeCell
    {
        readonly UltraTreeNode _node;
        object _value;
        internal UltraTreeNodeCell(UltraTreeNode node, UltraTreeNodeColumn column) { _node = node; Column = column; }
        public UltraTreeNodeColumn Column { get; }
        public object Value { get => _value; set { _value = value; _node.UpdateText(); } }
        public string Text => _value == null || _value == DBNull.Value ? Column.NullText ?? "" : _value.ToString();
        public AllowCellEdit AllowEdit { get; set; }
        public Control EditorControl { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
    }

    public class UltraTreeNode
    {
        string _text;
        readonly Dictionary<UltraTreeNodeColumn, UltraTreeNodeCell> _cells = new Dictionary<UltraTreeNodeColumn, UltraTreeNodeCell>();
        internal readonly TreeNode TreeNode = new TreeNode();
        public UltraTreeNode() { TreeNode.Tag = this; Nodes = new TreeNodesCollection(TreeNode.Nodes, () => Control); }
        public UltraTreeNode(string key) : this(key, key) { }
        public UltraTreeNode(string key, string text) : this() { Key = key; Text = text; }
        public string Key { get => TreeNode.Name; set => TreeNode.Name = value; }
        public string Text { get => _text; set { _text = value; UpdateText(); } }
        public object Tag { get; set; }
        public TreeNodesCollection Nodes { get; }
        public UltraTreeNode Parent => TreeNode.Parent?.Tag as UltraTreeNode;
        public UltraTree Control => TreeNode.TreeView?.Parent as UltraTree;
        public int Index => TreeNode.Index;
        public int Level => TreeNode.Level;
        public bool HasNodes => TreeNode.Nodes.Count > 0;
        public NodeOverride Override { get; } = new NodeOverride();
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public bool Expanded { get => TreeNode.IsExpanded; set { if (value) TreeNode.Expand(); else TreeNode.Collapse(); } }
        /// <summary>
        /// Setting Selected to false does nothing in this stub, while the Infragistics tree
        /// deselects the node.
        /// </summary>
        public bool Selected { get => TreeNode.TreeView?.SelectedNode == TreeNode; set { if (value && TreeNode.TreeView != null) TreeNode.TreeView.SelectedNode = TreeNode; } }
        /// <summary>
        /// Visible and Enabled are only stored here, so a hidden or disabled node still shows and
        /// can be selected, unlike Infragistics, where these hide or disable the node.
        /// </summary>
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        /// <summary>
        /// Only Checked and Unchecked exist here, and Indeterminate is stored as unchecked, while
        /// the real node keeps the three-state value.
        /// </summary>
        public CheckState CheckedState { get => TreeNode.Checked ? CheckState.Checked : CheckState.Unchecked; set => TreeNode.Checked = value == CheckState.Checked; }
        public void ExpandAll() => TreeNode.ExpandAll();
        public void CollapseAll() => TreeNode.Collapse(false);
        public void BringIntoView() => TreeNode.EnsureVisible();
        public void Remove() => TreeNode.Remove();

        UltraTreeColumnSet ColumnSet => Control?.ColumnSettings is UltraTreeColumnSettings s && s.RootColumnSetIndex >= 0 && s.RootColumnSetIndex < s.ColumnSets.Count ? s.ColumnSets[s.RootColumnSetIndex] : null;
        UltraTreeNodeColumn ColumnOf(string key) => ColumnSet?.Columns.FirstOrDefault(c => c.Key == key) ?? _cells.Keys.FirstOrDefault(c => c.Key == key) ?? new UltraTreeNodeColumn { Key = key };
        public UltraTreeNodeCell this[UltraTreeNodeColumn column] => Cells[column];
        public CellsAccessor Cells => new CellsAccessor(this);
        public void SetCellValue(UltraTreeNodeColumn column, object value) => Cells[column].Value = value;
        public object GetCellValue(UltraTreeNodeColumn column) => Cells[column].Value;

        public class CellsAccessor
        {
            readonly UltraTreeNode _n;
            internal CellsAccessor(UltraTreeNode n) { _n = n; }
            public int Count => _n._cells.Count;
            public UltraTreeNodeCell this[UltraTreeNodeColumn column] { get { if (!_n._cells.TryGetValue(column, out var c)) _n._cells[column] = c = new UltraTreeNodeCell(_n, column); return c; } }
            public UltraTreeNodeCell this[string key] => this[_n.ColumnOf(key)];
            public UltraTreeNodeCell this[int index] => this[_n.ColumnSet?.Columns.ElementAtOrDefault(index) ?? _n._cells.Keys.ElementAtOrDefault(index) ?? new UltraTreeNodeColumn { Key = index.ToString() }];
        }

        /// <summary>
        /// Node text becomes the non-null cell values joined by "  |  ", or the node's own text
        /// when no cell has a value or ShowColumns is False; the real UltraTree draws cells in
        /// their own columns and leaves the node text as set.
        /// </summary>
        internal void UpdateText()
        {
            var values = _cells.Values.Where(c => c.Value != null).Select(c => c.Text).ToList();
            TreeNode.Text = values.Count == 0 || Override.ShowColumns == DefaultableBoolean.False ? _text ?? "" : string.Join("  |  ", values);
        }
        public override string ToString() => Text;
    }

    public class TreeNodesCollection : IEnumerable<UltraTreeNode>, IEnumerable
    {
        readonly TreeNodeCollection _nodes;
        readonly Func<UltraTree> _tree;
        internal TreeNodesCollection(TreeNodeCollection nodes, Func<UltraTree> tree) { _nodes = nodes; _tree = tree; }
        public int Count => _nodes.Count;
        public UltraTreeNode this[int index] => (UltraTreeNode)_nodes[index].Tag;
        public UltraTreeNode this[string key] => _nodes.Cast<TreeNode>().FirstOrDefault(n => n.Name == key)?.Tag as UltraTreeNode;
        public bool Exists(string key) => this[key] != null;
        public UltraTreeNode Add() => Add(new UltraTreeNode());
        public UltraTreeNode Add(string key) => Add(new UltraTreeNode(key));
        public UltraTreeNode Add(string key, string text) => Add(new UltraTreeNode(key, text));
        public UltraTreeNode Add(UltraTreeNode node) { _nodes.Add(node.TreeNode); node.UpdateText(); return node; }
        public void AddRange(UltraTreeNode[] nodes) { foreach (var n in nodes) Add(n); }
        public void Insert(int index, UltraTreeNode node) { _nodes.Insert(index, node.TreeNode); node.UpdateText(); }
        public void Remove(UltraTreeNode node) => _nodes.Remove(node.TreeNode);
        public void RemoveAt(int index) => _nodes.RemoveAt(index);
        public void Clear() => _nodes.Clear();
        public NodeEnumerator GetEnumerator() => new NodeEnumerator(AsEnumerable());
        IEnumerable<UltraTreeNode> AsEnumerable() => _nodes.Cast<TreeNode>().Select(n => (UltraTreeNode)n.Tag);
        IEnumerator<UltraTreeNode> IEnumerable<UltraTreeNode>.GetEnumerator() => AsEnumerable().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => AsEnumerable().GetEnumerator();
    }

    public class NodeEnumerator : Infragistics.Shared.TypedEnumerator<UltraTreeNode> { public NodeEnumerator(IEnumerable<UltraTreeNode> items) : base(items) { } }

    public class SelectedNodesCollection : List<UltraTreeNode> { }

    public class SelectEventArgs : EventArgs { public SelectEventArgs(SelectedNodesCollection nodes) { NewSelections = nodes; } public SelectedNodesCollection NewSelections { get; } }
    public class NodeEventArgs : EventArgs { public NodeEventArgs(UltraTreeNode node) { TreeNode = node; } public UltraTreeNode TreeNode { get; } }
    public class CancelableNodeEventArgs : CancelEventArgs { public CancelableNodeEventArgs(UltraTreeNode node) { TreeNode = node; } public UltraTreeNode TreeNode { get; } }
    public delegate void AfterNodeSelectEventHandler(object sender, SelectEventArgs e);
    public delegate void AfterNodeChangedEventHandler(object sender, NodeEventArgs e);
    public delegate void BeforeNodeChangedEventHandler(object sender, CancelableNodeEventArgs e);

    /// <summary>A tree of keyed nodes.</summary>
    public class UltraTree : UltraControlBase
    {
        readonly TreeView _view = new TreeView { Dock = DockStyle.Fill, HideSelection = false };
        public UltraTree()
        {
            Controls.Add(_view);
            Nodes = new TreeNodesCollection(_view.Nodes, () => this);
            _view.AfterSelect += (s, e) => AfterSelect?.Invoke(this, new SelectEventArgs(SelectedNodes));
            _view.BeforeSelect += (s, e) => { var c = new CancelableNodeEventArgs(e.Node?.Tag as UltraTreeNode); BeforeSelect?.Invoke(this, c); e.Cancel = c.Cancel; };
            _view.AfterExpand += (s, e) => AfterExpand?.Invoke(this, new NodeEventArgs(e.Node?.Tag as UltraTreeNode));
            _view.AfterCollapse += (s, e) => AfterCollapse?.Invoke(this, new NodeEventArgs(e.Node?.Tag as UltraTreeNode));
            _view.AfterCheck += (s, e) => AfterCheck?.Invoke(this, new NodeEventArgs(e.Node?.Tag as UltraTreeNode));
            _view.NodeMouseDoubleClick += (s, e) => OnDoubleClick(e);
            _view.MouseDown += (s, e) => OnMouseDown(e);
            _view.MouseUp += (s, e) => OnMouseUp(e);
            _view.MouseClick += (s, e) => OnMouseClick(e);
            _view.KeyDown += (s, e) => OnKeyDown(e);
        }
        public TreeNodesCollection Nodes { get; }
        public UltraTreeColumnSettings ColumnSettings { get; } = new UltraTreeColumnSettings();
        public NodeOverride Override { get; } = new NodeOverride();
        /// <summary>
        /// ViewStyle is only stored in this stub and changes nothing drawn, unlike Infragistics,
        /// where it sets the tree's display style.
        /// </summary>
        public ViewStyle ViewStyle { get; set; }
        public bool HideSelection { get => _view.HideSelection; set => _view.HideSelection = value; }
        public ImageList ImageList { get => _view.ImageList; set => _view.ImageList = value; }
        public bool FullRowSelect { get => _view.FullRowSelect; set => _view.FullRowSelect = value; }
        /// <summary>
        /// The list holds at most the one TreeView selection, built fresh on each read, while the
        /// real tree can hold several selected nodes.
        /// </summary>
        public SelectedNodesCollection SelectedNodes { get { var c = new SelectedNodesCollection(); if (_view.SelectedNode?.Tag is UltraTreeNode n) c.Add(n); return c; } }
        public UltraTreeNode ActiveNode { get => _view.SelectedNode?.Tag as UltraTreeNode; set => _view.SelectedNode = value?.TreeNode; }
        public UltraTreeNode TopNode => _view.TopNode?.Tag as UltraTreeNode;
        public UltraTreeNode GetNodeFromPoint(Point p) => _view.GetNodeAt(p)?.Tag as UltraTreeNode;
        public UltraTreeNode GetNodeFromPoint(int x, int y) => GetNodeFromPoint(new Point(x, y));
        public UltraTreeNode GetNodeByKey(string key) => _view.Nodes.Find(key, true).FirstOrDefault()?.Tag as UltraTreeNode;
        public void ExpandAll() => _view.ExpandAll();
        public void CollapseAll() => _view.CollapseAll();
        public override void BeginUpdate() => _view.BeginUpdate();
        public override void EndUpdate() => _view.EndUpdate();
        public event AfterNodeSelectEventHandler AfterSelect;
        public event BeforeNodeChangedEventHandler BeforeSelect;
        public event AfterNodeChangedEventHandler AfterExpand;
        public event AfterNodeChangedEventHandler AfterCollapse;
        public event AfterNodeChangedEventHandler AfterCheck;
    }
}
