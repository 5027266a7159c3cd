// Stand-in for the vendor assembly Infragistics.Win.UltraWinToolbars: enumerations that the project's files name.
namespace Infragistics.Win.UltraWinToolbars
{
    public enum DockedPosition { Bottom, Floating, Left, Right, Top }
    public enum GrabHandleStyle { None, Flat, Hidden, Hide, Near, NoGlyph, Separate, Single, Standard, VerticalDots }
    public enum MiniToolbarAutoShow { Never }
    public enum ToolDisplayStyle { Default, ImageAndText, ImageOnlyOnToolbars, TextOnlyAlways, TextOnlyInMenus }
    public enum ToolbarStyle { Office2003, Office2007, WindowsXPCommand }
}
