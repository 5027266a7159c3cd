// Stand-in for the vendor's C1.Win.C1FlexGrid assembly: the enumerations that the court system names.
using System;

namespace C1.Win.C1FlexGrid
{
    public enum AllowDraggingEnum { None, Columns, Rows, Both }
    public enum AllowSortingEnum { None, SingleColumn, MultiColumn, Custom }
    public enum AllowMergingEnum { None, Free, RestrictRows, RestrictCols, RestrictAll, Fixed, Spill, Outline, Nodes, Custom }
    public enum AllowResizingEnum { None, Columns, Rows, Both }
    public enum AllowFreezingEnum { None, Columns, Rows, Both }
    public enum AllowFiltering { Default, None, ByValue, ByCondition, Custom }
    public enum SelectionModeEnum { Default, Cell, CellRange, Row, RowRange, Column, ColumnRange, ListBox, MultiRange, ByRow }
    public enum KeyActionEnum { None, MoveDown, MoveAcross, MoveAcrossOut, EditCell }
    public enum FocusRectEnum { None, Light, Heavy, Solid, Raised, Inset }
    public enum HighLightEnum { Never, Always, WithFocus }
    public enum ShowSortPositionEnum { None, Top, Bottom }
    public enum DrawModeEnum { Normal, OwnerDraw }
    public enum TextAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom, GeneralTop, GeneralCenter, GeneralBottom }
    public enum ImageAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom, Scale, Stretch, Tile, Hide, TileStretch, General }
    public enum BorderStyleEnum { None, Flat, Double, Raised, Inset, Groove, Fillet, Dotted }
    public enum BorderDirEnum { Both, Horizontal, Vertical }
    [Flags] public enum SortFlags { None = 0, Ascending = 1, Descending = 2, AsDisplayed = 4, IgnoreCase = 8, UseColSort = 16 }
    [Flags] public enum EditFlags { None = 0, AutoSearch = 1, CycleOnDoubleClick = 2, MultilineEdit = 4, ExitOnLeftRightKeys = 8, All = 15 }
    [Flags] public enum AutoSizeFlags { None = 0, IgnoreHidden = 1, IgnoreMerged = 2, SameSize = 4 }
    [Flags] public enum ClearFlags { Content = 1, Style = 2, UserData = 4, All = 7 }
    [Flags] public enum TreeStyleFlags { None = 0, Lines = 1, Symbols = 2, ButtonBar = 4, Leaf = 8, Simple = 3, Complete = 7, SimpleLeaf = 11, CompleteLeaf = 15 }
    public enum ShowButtonsEnum { WithFocus, Always, Never }
    [Flags] public enum ScrollFlags { None = 0, DelayedScroll = 1, AlwaysVisible = 2 }
    public enum DragModeEnum { Manual, Automatic, AutomaticCopy, AutomaticMove }
    public enum DropModeEnum { None, Manual, Automatic }
    public enum DisplayEnum { TextOnly, ImageOnly, Overlay, Stack, None }
    public enum TextEffectEnum { Flat, Raised, Inset }
    public enum VisualStyle { Custom, System, Office2007Blue, Office2007Silver, Office2007Black, Office2010Blue, Office2010Silver, Office2010Black }
    public enum AutoSearchEnum { None, FromTop, FromCursor }
    public enum AggregateEnum { None, Clear, Sum, Percent, Count, Average, Max, Min }
    public enum SubtotalPositionEnum { AboveData, BelowData }
    public enum HitTestTypeEnum { None, Cell, ColumnHeader, RowHeader, TopLeftCell, ColumnResize, RowResize, Checkbox, EditButton, OutlineTree }
    public enum GlyphEnum { Ascending, Descending, Checked, Unchecked, Grayed, Collapsed, Expanded, DBCursor, DBAdd, ErrorInfo }
    public enum CheckEnum { None, Checked, Unchecked, TSChecked, TSUnchecked, TSGrayed }
    public enum CellStyleEnum { Normal, Alternate, Fixed, Highlight, Focus, Editor, Search, Frozen, NewRow, EmptyArea, Subtotal0, GrandTotal }
    [Flags] public enum PrintGridFlags { None = 0, ActualSize = 1, FitToPageWidth = 2, FitToPage = 4, ShowPreviewDialog = 8, ShowPageSetupDialog = 16, ShowPrintDialog = 32, ExtendLastCol = 64 }
}

namespace C1.Win.C1FlexGrid.Util.BaseControls
{
    public enum BorderStyleEnum { None, FixedSingle, Fixed3D, Light3D, Flat, XpThemes }
}
