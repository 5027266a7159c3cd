/*
 * Carries the tool chosen on the toolbar, cast from the worker's code, and the layer found by the
 * reported handle, to ToolbarSelect handlers.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for ToolbarEventArgs.
    /// </summary>
    public class ToolbarEventArgs
    {
        internal AnnotationTool lblTool;
        internal Layer lblLayer = new Layer();

        public AnnotationTool Tool { get { return lblTool; } set { lblTool = value; } }

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public ToolbarEventArgs()
        {
        }
    }
}
