/*
 * Holds the layer and element under a double click. Both start null, and the raising code fills
 * them from lookups by the worker's layer handle and sequence number.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for DoubleClickEventArgs.
    /// </summary>
    public class DoubleClickEventArgs
    {
        internal Layer lblLayer = null;
        internal Element lblElement = null;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

        public DoubleClickEventArgs()
        {
        }
    }
}
