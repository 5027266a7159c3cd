/*
 * Delegate for handlers that receive the sender and a ScannedEventArgs.
 */
namespace Drarivan.TwainProSdk
{
    public delegate void ScannedEventHandler(object sender, ScannedEventArgs e);
}
