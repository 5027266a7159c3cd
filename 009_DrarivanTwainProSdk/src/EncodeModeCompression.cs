/*
 * AutoDetect is 0, and ten modes follow, numbered 1 to 10. Every odd value ends in Mq and every
 * even one in Mmr.
 */
namespace Drarivan.TwainProSdk
{
    public enum EncodeModeCompression
    {
        AutoDetect = 0,
        LosslessGenericMq = 1,
        LosslessGenericMmr = 2,
        LosslessTextMq = 3,
        LosslessTextMmr = 4,
        LosslessTextSpmMq = 5,
        LosslessTextSpmMmr = 6,
        LossyTextMq = 7,
        LossyTextMmr = 8,
        LossyHalftoneMq = 9,
        LossyHalftoneMmr = 10
    }
}
