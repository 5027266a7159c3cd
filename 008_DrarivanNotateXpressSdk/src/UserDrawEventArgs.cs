/*
 * Carries a draw request to UserDraw handlers: the device context, the target rectangle, the layer
 * and element being drawn, and the element's user value. The component fills the rectangle and
 * context from int callback parameters widened to long, and the element from a lookup within the
 * found layer.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for UserDrawEventArgs.
    /// </summary>
    public class UserDrawEventArgs
    {
        internal Layer lblLayer = null;
        internal Element lblElement = null;
        internal long lblHandleDeviceContext;
        internal long lblX;
        internal long lblY;
        internal long lblWidth;
        internal long lblHeight;
        internal int lblUserLong;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

        public long HandleDeviceContext { get { return lblHandleDeviceContext; } set { lblHandleDeviceContext = value; } }

        public long X { get { return lblX; } set { lblX = value; } }

        public long Y { get { return lblY; } set { lblY = value; } }

        public long Width { get { return lblWidth; } set { lblWidth = value; } }

        public long Height { get { return lblHeight; } set { lblHeight = value; } }

        public int UserLong { get { return lblUserLong; } set { lblUserLong = value; } }
    }
}
