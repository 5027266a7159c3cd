/*
 * Holds the layer and element whose text edit ended, for TextEditEnd handlers. The raising code
 * replaces both defaults with lookups by handle and sequence number.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for TextEditEndEventArgs.
    /// </summary>
    public class TextEditEndEventArgs
    {
        internal Layer lblLayer = new Layer();
        internal Element lblElement = new Element();

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

        public TextEditEndEventArgs()
        {
        }
    }
}
