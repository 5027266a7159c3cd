/*
 * Holds the layer and element passed to ContextMenu handlers, which the component raises on a
 * right click. Both values come from handle and sequence-number lookups.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for ContextMenuEventArgs.
    /// </summary>
    public class ContextMenuEventArgs
    {
        internal Layer lblLayer = null;
        internal Element lblElement = null;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

		public ContextMenuEventArgs()
		{
		}
	}
}
