/*
 * Holds the layer and element passed to AnnotationSelected handlers. The raising code sets both
 * properties from lookups by layer handle and sequence number, replacing the field defaults.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for AnnotationSelectedEventArgs.
    /// </summary>
    public class AnnotationSelectedEventArgs
    {
        internal Layer lblLayer = new Layer();
        internal Element lblElement = new Element();

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

		public AnnotationSelectedEventArgs()
		{
		}
	}
}
