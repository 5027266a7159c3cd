/*
 * Carries the layer, element, button, shift value and position of a mouse press to MouseDown
 * handlers. The component maps the worker's button code 1, 2 or 4 to Left, Right or Middle, and
 * any other code to None. Shift and coordinates are copied unchanged.
 */
using System.Windows.Forms;

namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for MouseDownEventArgs.
    /// </summary>
    public class MouseDownEventArgs
    {
        internal Layer lblLayer = null;
        internal Element lblElement = null;
        internal MouseButtons lblMouseButtons;
        internal int lblShift;
        internal int lblX;
        internal int lblY;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

        public MouseButtons MouseButtons { get { return lblMouseButtons; } set { lblMouseButtons = value; } }

        public int Shift { get { return lblShift; } set { lblShift = value; } }

        public int X { get { return lblX; } set { lblX = value; } }

        public int Y { get { return lblY; } set { lblY = value; } }
    }
}
