/*
 * Carries the window handle of the toolbar that opened, forwarded unchanged from the worker to
 * ToolbarOpen handlers.
 */
using System;

namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for ToolbarOpenEventArgs.
    /// </summary>
    public class ToolbarOpenEventArgs
    {
        internal System.IntPtr lblHandle;

        public System.IntPtr Handle { get { return lblHandle; } set { lblHandle = value; } }

        public ToolbarOpenEventArgs()
        {
        }
    }
}
