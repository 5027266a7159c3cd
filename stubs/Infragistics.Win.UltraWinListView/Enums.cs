// Stand-in for the vendor assembly Infragistics.Win.UltraWinListView: enumerations that the project's files name.
namespace Infragistics.Win.UltraWinListView
{
    public enum SelectionType { Extended, Single }
    public enum Sorting { Ascending }
    public enum UltraListViewStyle { Details }
}
