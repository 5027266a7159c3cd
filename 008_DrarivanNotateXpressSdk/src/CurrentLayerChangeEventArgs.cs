/*
 * Holds the layer that became current, found by the handle the worker reports, for
 * CurrentLayerChange handlers.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for CurrentLayerChangeEventArgs.
    /// </summary>
    public class CurrentLayerChangeEventArgs
    {
        internal Layer lblLayer = new Layer();

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public CurrentLayerChangeEventArgs()
        {
        }
    }
}
