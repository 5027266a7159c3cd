/*
 * Delegate for handlers that receive the sender and a ScanningEventArgs.
 */
namespace Drarivan.TwainProSdk
{
    public delegate void ScanningEventHandler(object sender, ScanningEventArgs e);
}
