// Stand-in for the vendor assembly Infragistics.Win.UltraWinGrid: enumerations that the project's files name.
namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>
    /// Declares the grid enumeration types with only the members the program names; each numbers
    /// its members from zero in declaration order, except the three flags types, whose values are
    /// set explicitly.
    /// </summary>
    public enum Activation { ActivateOnly, AllowEdit, Disabled, NoEdit }
    public enum AllowAddNew { Default, No, Yes }
    public enum AllowColMoving { Default, NotAllowed, WithinBand }
    public enum AllowColSizing { Default, None, Free, Synchronized }
    [System.Flags] public enum AllowMultiCellOperation { Copy = 1, CopyWithHeaders = 2, Cut = 4 }
    public enum AllowRowSummaries { False, True }
    public enum AutoFitStyle { None, ExtendLastColumn, ResizeAllColumns }
    public enum ButtonDisplayStyle { Default, Always, OnCellActivate, OnMouseEnter }
    public enum CellClickAction { Default, CellSelect, Edit, EditAndSelectText, RowSelect }
    public enum ColumnAutoSizeMode { AllNodes, AllRowsInBand }
    public enum ColumnChooserStyle { Default, AllColumnsWithCheckBoxes }
    public enum ColumnSizingArea { EntireColumn }
    public enum ColumnStyle { Default, Button, CheckBox, DateTime, DropDownList }
    public enum FilterUIType { HeaderIcons }
    public enum HeaderClickAction { Default, Select, SortMulti, SortSingle }
    public enum LoadStyle { LoadOnDemand }
    public enum PerformAutoSizeType { None, AllRowsInBand, VisibleRows }
    [System.Flags] public enum PropertyCategories { All = 1, ColumnSizes = 2 }
    public enum RowConnectorStyle { None, Dashed, Solid }
    public enum RowEditTemplateUIType { Default }
    public enum RowLayoutSizing { None }
    public enum RowSizing { AutoFree }
    public enum ScrollBounds { ScrollToFill, ScrollToLastItem }
    public enum ScrollStyle { Immediate }
    public enum SelectType { Default, None, Extended, Single }
    public enum ShowExpansionIndicator { Never }
    public enum SiblingRow { First, Last, Next, Previous }
    public enum SortIndicator { None, Ascending, Descending, Disabled }
    [System.Flags] public enum SummaryDisplayAreas { None = 0 }
    public enum TabNavigation { NextControl, NextControlOnLastCell }
    public enum TipStyle { Show }
    public enum UltraGridAction { AboveRow, BelowRow, CommitRow, EnterEditMode, ExitEditMode, FirstRowInGrid, LastRowInGrid, NextRow, PrevRow, ToggleRowSel, UndoCell, UndoRow }
    public enum UpdateMode { OnCellChange }
    public enum ViewStyle { FreeForm, Office2003, Office2007, Office2010, OutlookExpress, SingleBand, Standard, VisualStudio2005 }
    public enum ViewStyleBand { OutlookGroupBy }
}
