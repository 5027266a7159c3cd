/*
 * Holds the layer and element under a click. Both start null, and the raising code fills them by
 * looking up the worker's layer handle and sequence number.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for ClickEventArgs.
    /// </summary>
    public class ClickEventArgs
    {
        internal Layer lblLayer = null;
        internal Element lblElement = null;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

		public ClickEventArgs()
		{
		}
	}
}
