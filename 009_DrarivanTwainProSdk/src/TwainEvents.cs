using System;

namespace Drarivan.TwainProSdk
{
    #region delegates

    /// <summary>
    /// ScanningEvent handler (called Immediately before the Caller 
    /// should capture the ScannedImageData that is contained in
    /// the ScanningEvent).
    /// </summary>
    /// <param name="sender">TwainDevice firing the event.</param>
    /// <param name="e">ScanningEventArgs object holding the cancel flag.</param>
    public delegate void ScanningEventHandler(object sender, ScanningEventArgs e);

    /// <summary>
    /// ScannedEvent handler (called when an image transfer has completed).
    /// </summary>
    /// <param name="sender">TwainDevice firing the event.</param>
    /// <param name="e">ScannedEventArgs object holding the cancel flag and ScannedImage.</param>
    public delegate void ScannedEventHandler(object sender, ScannedEventArgs e);

    #endregion

    #region Event Arg classes

    /// <summary>
    /// Event Arg object sent when a scanned image is ready.
    /// </summary>
    public class ScannedEventArgs : EventArgs
    {

        /// <summary>
        /// Read back by OnPostScan after the handlers run. True is returned to the worker as 1 and
        /// cancels the transfer.
        /// </summary>
        private bool cancel;
        /// <summary>
        /// True to abort the scan/transfer process.
        /// </summary>
        public bool Cancel
        {
            get { return cancel; }
            set { cancel = value; }
        }

        private ScannedImage scannedImage;
        /// <summary>
        /// The ScannedImage.
        /// </summary>
        public ScannedImage ScannedImage
        {
            get { return scannedImage; }
            set { scannedImage = value; }
        }

        /// <summary>
        /// Filled from the worker's pending transfer count just before the event is raised. It
        /// stays 0 if that read failed and HandleError returned.
        /// </summary>
        private int pendingTransfers;
        /// <summary>
        /// Number of Twain transfers (images) remaining in the queue.
        /// </summary>
        public int PendingTransfers
        {
            get { return pendingTransfers; }
        }

        /// <summary>
        /// Sets the value for PendingTransfers property.
        /// </summary>
        /// <param name="newVal">Value to set to.</param>
        internal void SetPendingTransfers(int newVal)
        {
            // Internal, so only TwainDevice sets the count and handlers see it as read-only.
            this.pendingTransfers = newVal;
        }
    }

    /// <summary>
    /// Event Args for the TwainDevice's 'Scanning' Event. 
    /// </summary>
    public class ScanningEventArgs : EventArgs
    {
        /// <summary>
        /// Reset to false before each raise; true goes back to the worker as 1.
        /// </summary>
        private bool cancel;
        /// <summary>
        /// True to abort the scan/transfer process.
        /// </summary>
        public bool Cancel
        {
            get { return cancel; }
            set { cancel = value; }
        }

        private ScannedImageData scannedImageData;
        /// <summary>
        /// Intermediate data.
        /// </summary>
        public ScannedImageData ScannedImageData
        {
            get { return scannedImageData; }
            set { scannedImageData = value; }
        }

        /// <summary>
        /// Same source as ScannedEventArgs.PendingTransfers, read just before Scanning is raised.
        /// </summary>
        private int pendingTransfers;
        /// <summary>
        /// Number of Twain transfers (images) remaining in the queue.
        /// </summary>
        public int PendingTransfers
        {
            get { return pendingTransfers; }
        }
        /// <summary>
        /// Sets the value for PendingTransfers property.
        /// </summary>
        /// <param name="newVal">Value to set to.</param>
        internal void SetPendingTransfers(int newVal)
        {
            this.pendingTransfers = newVal;
        }
    }

    #endregion
}
