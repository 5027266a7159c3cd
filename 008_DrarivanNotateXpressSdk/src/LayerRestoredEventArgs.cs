/*
 * Carries the layer the worker reports as restored, found by its handle, for LayerRestored
 * handlers.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for LayerRestoredEventArgs.
    /// </summary>
    public class LayerRestoredEventArgs
    {
        internal Layer lblLayer;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public LayerRestoredEventArgs()
        {
        }
    }
}
