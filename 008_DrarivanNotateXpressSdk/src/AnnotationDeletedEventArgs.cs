/*
 * Holds the layer and element passed to AnnotationDeleted handlers. Both come from lookups by
 * layer handle and sequence number, so the element is null when the deleted annotation was never
 * mirrored in the managed collection.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for AnnotationDeletedEventArgs.
    /// </summary>
    public class AnnotationDeletedEventArgs
    {
        internal Layer lblLayer = new Layer();
        internal Element lblElement = null;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }
		
        public Element Element { get { return lblElement; } set { lblElement = value; } }
		
		public AnnotationDeletedEventArgs()
		{
		}
	}
}
