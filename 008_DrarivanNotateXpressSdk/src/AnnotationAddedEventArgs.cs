/*
 * Holds the layer and element passed to AnnotationAdded handlers. The raising code fills both
 * properties and raises the event only when both lookups succeeded.
 */
namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Summary description for AnnotationAddedEventArgs.
	/// </summary>
	public class AnnotationAddedEventArgs
	{
		internal Layer lblLayer = new Layer() ;
		internal Element lblElement = null;

		public Layer Layer { get { return lblLayer;} set { lblLayer = value;} }

		public Element Element { get { return lblElement; } set { lblElement = value; } }

		public AnnotationAddedEventArgs()
		{
		}
	}
}
