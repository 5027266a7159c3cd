/*
 * Per-image data: ScannedImage is a file path, and a handler's Cancel goes back to the scanner.
 */
using System;

namespace DrarivanTwainBridge
{
    public class ScannedEventArgs : EventArgs
    {
        public bool Cancel { get; set; }
        public int PendingTransfers { get; set; }
        public string ScannedImage { get; set; }
    }
}
