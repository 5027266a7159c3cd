// Stand-in for the vendor assembly Infragistics.Win.UltraWinSchedule: enumerations that the project's files name.
namespace Infragistics.Win.UltraWinSchedule
{
    public enum SelectType { Default, None, Extended, Single }
    public enum ViewStyle { FreeForm, Office2003, Office2007, Office2010, OutlookExpress, SingleBand, Standard, VisualStudio2005 }
}
