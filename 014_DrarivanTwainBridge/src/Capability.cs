namespace DrarivanTwainBridge
{
    /// <summary>
    /// The subset of capabilities exposed for common use; the values match those in
    /// AdvancedCapability.
    /// </summary>
    public enum Capability
    {
        /// <summary>
        ///  A hint to the user interface of the number of images the Source expects to transfer for the current scan request.
        /// </summary>
        CapXferCount = 0x0001,
        /// <summary>
        ///  A hint to the user interface of the pixel type of the image to be transferred.
        /// </summary>
        IcapPixelType = 0x0101,
        /// <summary>
        ///  Defines the unit of measurement other size-related values.
        /// </summary>
        IcapUnits = 0x0102,
        /// <summary>
        ///  A hint to the user interface of the feeder's state.
        /// </summary>
        CapFeederEnabled = 0x1002,
        /// <summary>
        ///  A hint to the user interface of the feeder’s state: true => paper in Feeder
        /// </summary>
        CapFeederLoaded = 0x1003,
        /// <summary>
        ///  Enables or disables the Feeder to automatically feed the next sheet of paper.
        /// </summary>
        CapAutoFeed = 0x1007,
        /// <summary>
        ///  Requests the Source to clear the data from the current page or row buffers.
        /// </summary>
        CapClearPage = 0x1008,
        /// <summary>
        ///  Requests the feeder to feed the next sheet of paper.
        /// </summary>
        CapFeedPage = 0x1009,
        /// <summary>
        ///  Display or hide indicators.
        /// </summary>
        CapIndicators = 0x100B,
        /// <summary>
        ///  Indicates if a source can determine if any paper is loaded in the feeder.
        /// </summary>
        CapPaperDetectable = 0x100D,
        /// <summary>
        ///  Can the source's user interface be controlled by the application?
        /// </summary>
        CapUIControllable = 0x100E,
        /// <summary>
        ///  Is the hardware loaded and ready for transfer?
        /// </summary>
        CapDeviceOnline = 0x100F,
        /// <summary>
        ///  Controls automatic scanning feature of certain scanners.
        /// </summary>
        CapAutoScan = 0x1010,
        /// <summary>
        ///  Supports duplex?
        /// </summary>
        CapDuplex = 0x1012,
        /// <summary>
        ///  Enable duplex scanning?
        /// </summary>
        CapDuplexEnabled = 0x1013,
        /// <summary>
        ///  Determines auto-brightness on or off.
        /// </summary>
        IcapAutoBright = 0x1100,
        /// <summary>
        ///  Sets brightness level.
        /// </summary>
        IcapBrightness = 0x1101,
        /// <summary>
        ///  Gets/Sets contrast level.
        /// </summary>
        IcapContrast = 0x1103,
        /// <summary>
        ///  Sets image gamma curve.
        /// </summary>
        IcapGamma = 0x1108,
        /// <summary>
        ///  Lamp state (on or off) miscellaneous use.
        /// </summary>
        IcapLampstate = 0x110D,
        /// <summary>
        ///  Size of physical page in current units.
        /// </summary>
        IcapPhysicalWidth = 0x1111,
        /// <summary>
        ///  Size of physical page in current units.
        /// </summary>
        IcapPhysicalHeight = 0x1112,
        /// <summary>
        ///  Horiz. DPI scanner hardware is natively capable of
        /// </summary>
        IcapXNativeResolution = 0x1116,
        /// <summary>
        ///  Vert. DPI scanner hardware is natively capable of
        /// </summary>
        IcapYNativeResolution = 0x1117,
        /// <summary>
        ///  Rounds to nearest native resolution
        /// </summary>
        IcapXResolution = 0x1118,
        /// <summary>
        ///  Rounds to nearest native resolution
        /// </summary>
        IcapYResolution = 0x1119,
        /// <summary>
        ///  Specifies the degree to rotate an image.
        /// </summary>
        IcapRotation = 0x1121,
        /// <summary>
        ///  Used with IcapFrames.
        /// </summary>
        IcapSupportedSizes = 0x1122,
        /// <summary>
        ///  Asks the source to scale the image by a particular factor (this is a request, not a command).
        /// </summary>
        IcapXScaling = 0x1124,
        /// <summary>
        ///  Asks the source to scale the image by a particular factor (this is a request, not a command).
        /// </summary>
        IcapYScaling = 0x1125,
        /// <summary>
        ///  Bits per pixel in current ICAP_PIXELTYPE.
        /// </summary>
        IcapBitDepth = 0x112B
    }
}
