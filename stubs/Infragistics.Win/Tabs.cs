// Stand-in for the vendor assembly Infragistics.Win: the tab header's element types.
namespace Infragistics.Win.UltraWinTabs
{
    // Parts of a tab header that a creation filter may reach; this stand-in's tab strips make none.
    public class TabHeaderAreaUIElement : UIElement { }
    public class TabScrollButtonUIElement : UIElement { }
    public class TabRowUIElement : UIElement { }
}
