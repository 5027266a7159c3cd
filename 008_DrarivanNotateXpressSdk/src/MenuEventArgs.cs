/*
 * Carries a menu selection to MenuSelect handlers: menu type, tool, top and sub menu ids, and the
 * two user values registered with the item. The component casts the worker's integer menu and tool
 * codes directly to MenuType and AnnotationTool.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for MenuEventArgs.
    /// </summary>
    public class MenuEventArgs
    {
        internal MenuType lblMenu;
        internal AnnotationTool lblTool;
        internal int lblTopMenuId;
        internal int lblSubMenuId;
        internal int lblUser1;
        internal int lblUser2;

        /// <summary>
        /// Filled only for context menus. For every other menu type the component sets both to
        /// null.
        /// </summary>
        internal Layer lblLayer = null;
        internal Element lblElement = null;

        public MenuType Menu { get { return lblMenu; } set { lblMenu = value; } }

        public AnnotationTool Tool { get { return lblTool; } set { lblTool = value; } }

        public int TopMenuId { get { return lblTopMenuId; } set { lblTopMenuId = value; } }

        public int SubMenuId { get { return lblSubMenuId; } set { lblSubMenuId = value; } }

        public int User1 { get { return lblUser1; } set { lblUser1 = value; } }

        public int User2 { get { return lblUser2; } set { lblUser2 = value; } }

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

        public MenuEventArgs()
		{
		}
	}
}
