/*
 * Holds the layer and element passed to AnnotationMoved handlers. The raising code overwrites the
 * field defaults with lookups by the worker's layer handle and sequence number.
 */
namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Summary description for AnnotationMovedEventArgs.
	/// </summary>
	public class AnnotationMovedEventArgs
	{
		internal Layer lblLayer = new Layer() ;
		internal Element lblElement = new Element();

		public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

		public Element Element { get { return lblElement; } set { lblElement = value; } }

        public AnnotationMovedEventArgs()
        {
        }
	}
}
