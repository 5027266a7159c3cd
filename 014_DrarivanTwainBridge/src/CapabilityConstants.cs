namespace DrarivanTwainBridge
{
    /// <summary>
    /// Values repeat across groups; each applies only to its own capability, such as duplex, pixel
    /// type or units.
    /// </summary>
    public enum CapabilityConstants
    {
        /// <summary>
        /// Which direction to duplex scan.
        ///  None.
        /// </summary>
        TwdxNone = 0x0000,
        /// <summary>
        ///  Black/White
        /// </summary>
        TwptBW = 0x0000,
        /// <summary>
        ///  Inches
        /// </summary>
        TwunInches = 0x0000,
        /// <summary>
        ///  Which direction to duplex scan.
        ///  1-pass duplex
        /// </summary>
        Twdx1PassDuplex = 0x0001,
        /// <summary>
        ///  Gray
        /// </summary>
        TwptGray = 0x0001,
        /// <summary>
        ///  Centimeters
        /// </summary>
        TwunCentimeters = 0x0001,
        /// <summary>
        ///  Which direction to duplex scan.
        ///  2-pass duplex
        /// </summary>
        Twdx2PassDuplex = 0x0002,
        /// <summary>
        ///  RGB
        /// </summary>
        TwptRgb = 0x0002,
        /// <summary>
        ///  Picas
        /// </summary>
        TwunPicas = 0x0002,
        /// <summary>
        ///  Palette
        /// </summary>
        TwptPalette = 0x0003,
        /// <summary>
        ///  Points
        /// </summary>
        TwunPoints = 0x0003,
        /// <summary>
        ///  Twips - There are 1440 Twips in an inch.
        /// </summary>
        TwunTwips = 0x0004,
        /// <summary>
        ///  Device dependent pixels - should be avoided.
        /// </summary>
        TwunPixels = 0x0005,
        /// <summary>
        ///  Millimeters
        /// </summary>
        TwunMillimeters = 0x0006
    }
}
