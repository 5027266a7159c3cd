// Stand-in for the vendor assembly Infragistics.Win.UltraWinExplorerBar: enumerations that the project's files name.
namespace Infragistics.Win.UltraWinExplorerBar
{
    public enum UltraExplorerBarStyle { Toolbox }
}
