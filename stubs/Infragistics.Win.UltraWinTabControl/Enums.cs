// Stand-in for the vendor assembly Infragistics.Win.UltraWinTabControl: enumerations that the project's files name.
namespace Infragistics.Win.UltraWinTabControl
{
    public enum UltraTabControlStyle { Flat, Office2003, VisualStudio, VisualStudio2005, VisualStudio2005EqualTabs }
    public enum ViewStyle { FreeForm, Office2003, Office2007, Office2010, OutlookExpress, SingleBand, Standard, VisualStudio2005 }
}
