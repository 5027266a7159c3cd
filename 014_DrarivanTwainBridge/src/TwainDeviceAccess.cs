/*
 * Chooses the device: force32Bit runs scanning in the helper process, otherwise the SDK runs in
 * this process.
 */
namespace DrarivanTwainBridge
{
    public static class TwainDeviceAccess
    {
        public static ITwainDevice GetTwainDevice(bool force32Bit)
        {
            if (force32Bit)
            {
                return new ExternalTwainDevice();
            }

            return new InternalTwainDevice();
        }
    }
}
