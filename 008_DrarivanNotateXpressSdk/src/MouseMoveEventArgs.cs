/*
 * Carries the layer and element under the pointer during a move, along with button, shift and
 * position fields. MouseButtons has no setter, and the raising code fills only layer and element,
 * so the other values keep their defaults for handlers.
 */
using System.Windows.Forms;

namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for MouseMoveEventArgs.
    /// </summary>
    public class MouseMoveEventArgs
    {
        internal Layer lblLayer = null;
        internal Element lblElement = null;
        internal MouseButtons lblMouseButtons;
        internal int lblShift;
        internal int lblX;
        internal int lblY;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

        public MouseButtons MouseButtons { get { return lblMouseButtons; } }

        public int Shift { get { return lblShift; } set { lblShift = value; } }

        public int X { get { return lblX; } set { lblX = value; } }

        public int Y { get { return lblY; } set { lblY = value; } }
    }
}
