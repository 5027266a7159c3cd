// Stand-in for the vendor assembly Infragistics.Win.UltraWinTree: enumerations that the project's files name.
namespace Infragistics.Win.UltraWinTree
{
    public enum AllowCellEdit { AllowEdit, DisplayOnly }
    public enum ColumnAutoSizeMode { AllNodes, AllRowsInBand }
    public enum ShowExpansionIndicator { Never }
    public enum ViewStyle { FreeForm, Office2003, Office2007, Office2010, OutlookExpress, SingleBand, Standard, VisualStudio2005 }
}
