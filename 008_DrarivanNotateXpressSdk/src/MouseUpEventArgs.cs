/*
 * Carries the layer, element, button, shift value and position of a mouse release to MouseUp
 * handlers. Buttons come from the same 1/2/4 to Left/Right/Middle mapping as MouseDown, with None
 * for other codes. Shift and coordinates are copied as reported.
 */
using System.Windows.Forms;

namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for MouseUpEventArgs.
    /// </summary>
    public class MouseUpEventArgs
    {
        internal Layer lblLayer = null;
        internal Element lblElement = null;
        internal MouseButtons lblMouseButtons;
        internal int lblShift;
        internal int lblX;
        internal int lblY;

        public Layer Layer { get {return lblLayer; } set {lblLayer = value; } }

        public Element Element { get { return lblElement; } set { lblElement = value; } }

        public MouseButtons MouseButtons { get { return lblMouseButtons; } set { lblMouseButtons = value; } }

        public int Shift { get { return lblShift; } set { lblShift = value; } }

        public int X { get { return lblX; } set { lblX = value; } }

        public int Y { get { return lblY; } set { lblY = value; } }
    }
}
