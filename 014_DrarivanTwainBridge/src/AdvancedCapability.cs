namespace DrarivanTwainBridge
{
    public enum AdvancedCapability
    {
        /// <summary>
        ///  A hint to the user interface of the number of images the Source expects to transfer for the current scan request.
        /// </summary>
        CapXferCount = 0x0001,
        /// <summary>
        ///  Requests the compression type of the data being transferred.
        /// </summary>
        IcapCompression = 0x0100,
        /// <summary>
        ///  A hint to the user interface of the pixel type of the image to be transferred.
        /// </summary>
        IcapPixelType = 0x0101,
        /// <summary>
        ///  Defines the unit of measurement other size-related values.
        /// </summary>
        IcapUnits = 0x0102,
        /// <summary>
        ///  Requests the data transfer mechanism currently selected in Source.
        /// </summary>
        IcapXferMech = 0x0103,
        /// <summary>
        ///  Identifies the author of the image data.
        /// </summary>
        CapAuthor = 0x1000,
        /// <summary>
        ///  Requests a text description that serves as a caption of an individual image.
        /// </summary>
        CapCaption = 0x1001,
        /// <summary>
        ///  A hint to the user interface of the feeder's state.
        /// </summary>
        CapFeederEnabled = 0x1002,
        /// <summary>
        ///  A hint to the user interface of the feeder’s state: true => paper in Feeder
        /// </summary>
        CapFeederLoaded = 0x1003,
        /// <summary>
        ///  Requests the particular time/date a particular image was created.
        /// </summary>
        CapTimeDate = 0x1004,
        /// <summary>
        ///  Queries capabilities that the Source and User Interface jointly support.
        /// </summary>
        CapSupportedCaps = 0x1005,
        /// <summary>
        ///  Queries if a Source supports any of Capabilities 0x8000 and greater.
        /// </summary>
        CapExtendedCaps = 0x1006,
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
        ///  Requests the Source to rewind (or return) the last page.
        /// </summary>
        CapRewindPage = 0x100A,
        /// <summary>
        ///  Display or hide indicators.
        /// </summary>
        CapIndicators = 0x100B,
        /// <summary>
        ///  Same as CAP_SUPPORTEDCAPS, but used with CAP_SETEXTCAPS.
        /// </summary>
        CapSupportedCapsExt = 0x100C,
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
        ///  Enable thumbnail generation.
        /// </summary>
        CapThumbnailsEnabled = 0x1011,
        /// <summary>
        ///  Supports duplex?
        /// </summary>
        CapDuplex = 0x1012,
        /// <summary>
        ///  Enable duplex scanning?
        /// </summary>
        CapDuplexEnabled = 0x1013,
        /// <summary>
        ///  Set source's user interface only?
        /// </summary>
        CapEnableDSUIOnly = 0x1014,
        /// <summary>
        ///  Enables private custom data exchange between source and application.
        /// </summary>
        CapCustomDSData = 0x1015,
        /// <summary>
        ///  Application endorses a document
        /// </summary>
        CapEndorser = 0x1016,
        /// <summary>
        ///  Get or set the JobControl setting for a source.
        /// </summary>
        CapJobControl = 0x1017,
        /// <summary>
        ///  Get or set the alarm mechanism(s) for communicating alarm conditions.
        /// </summary>
        CapAlarms = 0x1018,
        /// <summary>
        ///  Get or set the alarm loudness.
        /// </summary>
        CapAlarmVolume = 0x1019,
        /// <summary>
        ///  Controls automatic capture feature of certain devices.
        /// </summary>
        CapAutomaticCapture = 0x101A,
        /// <summary>
        ///  Controls camera timer feature.
        /// </summary>
        CapTimeBeforeFirstCapture = 0x101B,
        /// <summary>
        ///  Controls camera timer feature.
        /// </summary>
        CapTimeBetweenCaptures = 0x101C,
        /// <summary>
        ///  Controls camera buffer clear behavior.
        /// </summary>
        CapClearBuffers = 0x101D,
        /// <summary>
        ///  Controls camera maximum batch size.
        /// </summary>
        CapMaxBatchBuffers = 0x101E,
        /// <summary>
        ///  Used for getting device-specific date time values for a digital camera.
        /// </summary>
        CapDeviceTimeDate = 0x101F,
        /// <summary>
        ///  Controls type of power supply for the scanning device
        /// </summary>
        CapPowerSupply = 0x1020,
        /// <summary>
        ///  Controls the display of a preview UI for connected cameras.
        /// </summary>
        CapCameraPreviewUI = 0x1021,
        /// <summary>
        ///  For getting notification of optional device events.
        /// </summary>
        CapDeviceEvent = 0x1022,
        /// <summary>
        ///  Allows for the selection of a single or multiple page acquire for a device.
        /// </summary>
        CapPageMultipleAcquire = 0x1023,
        /// <summary>
        ///  Used for getting device serial number.
        /// </summary>
        CapSerialNumber = 0x1024,
        /// <summary>
        ///  Used for specifying a native file system.
        /// </summary>
        CapFileSystem = 0x1025,
        /// <summary>
        ///  Controls printer.
        /// </summary>
        CapPrinter = 0x1026,
        /// <summary>
        ///  Controls printer.
        /// </summary>
        CapPrinterEnabled = 0x1027,
        /// <summary>
        ///  Controls printer.
        /// </summary>
        CapPrinterIndex = 0x1028,
        /// <summary>
        ///  Controls printer.
        /// </summary>
        CapPrinterMode = 0x1029,
        /// <summary>
        ///  Controls printer.
        /// </summary>
        CapPrinterString = 0x102A,
        /// <summary>
        ///  Controls printer.
        /// </summary>
        CapPrinterSuffix = 0x102B,
        /// <summary>
        ///  Language in GUI
        /// </summary>
        CapLanguage = 0x102C,
        /// <summary>
        ///  Feeder alignment
        /// </summary>
        CapFeederAlignment = 0x102D,
        /// <summary>
        ///  Feeder order
        /// </summary>
        CapFeederOrder = 0x102E,
        /// <summary>
        ///  PaperBinding
        /// </summary>
        CapPaperBinding = 0x102F,
        /// <summary>
        ///  Reacquire Allowed
        /// </summary>
        CapReacquireAllowed = 0x1030,
        /// <summary>
        ///  PassThru capability
        /// </summary>
        CapPassThru = 0x1031,
        /// <summary>
        /// Battery capabilities.
        /// </summary>
        CapBatteryMinutes = 0x1032,
        CapBatteryPercentage = 0x1033,
        /// <summary>
        ///  Which side(s) of the paper have scanning taken place on camera.
        /// </summary>
        CapCameraSide = 0x1034,
        /// <summary>
        ///  Are all sides of paper to get images taken on same camera?
        /// </summary>
        CapSegmented = 0x1035,
        /// <summary>
        ///  Is the camera enabled to run automatically during scanning?
        /// </summary>
        CapCameraEnabled = 0x1036,
        /// <summary>
        ///  What is the order of camera image sides?
        /// </summary>
        CapCameraOrder = 0x1037,
        /// <summary>
        ///  Is the MICR in use?
        /// </summary>
        CapMicrEnabled = 0x1038,
        /// <summary>
        ///  Does the feeder have Prep Pick?
        /// </summary>
        CapFeederPrep = 0x1039,
        /// <summary>
        ///  Does the feeder have Prep Pick?
        /// </summary>
        CapFeederPocket = 0x103A,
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
        ///  Custom halftone (dither) pattern
        /// </summary>
        IcapCustHalftone = 0x1104,
        /// <summary>
        ///  Specifies length of scan light
        /// </summary>
        IcapExposureTime = 0x1105,
        /// <summary>
        ///  Sets color filtering
        /// </summary>
        IcapFilter = 0x1106,
        /// <summary>
        ///  Flash used in taking photo
        /// </summary>
        IcapFlashUsed = 0x1107,
        /// <summary>
        ///  Sets image gamma curve.
        /// </summary>
        IcapGamma = 0x1108,
        /// <summary>
        ///  Describes patterns used in each plane.
        /// </summary>
        IcapHalftones = 0x1109,
        /// <summary>
        ///  Sets empty percentage at start of scan.
        /// </summary>
        IcapHighlight = 0x110A,
        /// <summary>
        ///  Universal file format for image transfer.
        /// </summary>
        IcapImageFileFormat = 0x110C,
        /// <summary>
        ///  Lamp state (on or off) miscellaneous use.
        /// </summary>
        IcapLampState = 0x110D,
        /// <summary>
        ///  Obsolete - sets scanner lamp color
        /// </summary>
        IcapLightSource = 0x110E,
        /// <summary>
        ///  The orientation of the image data.
        /// </summary>
        IcapOrientation = 0x1110,
        /// <summary>
        ///  Size of physical page in current units.
        /// </summary>
        IcapPhysicalWidth = 0x1111,
        /// <summary>
        ///  Size of physical page in current units.
        /// </summary>
        IcapPhysicalHeight = 0x1112,
        /// <summary>
        ///  Sets empty percentage at end of scan.
        /// </summary>
        IcapShadow = 0x1113,
        /// <summary>
        ///  Sets scanning boundary on physical page.
        /// </summary>
        IcapFrames = 0x1114,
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
        ///  The maximum number of frames that can be
        /// </summary>
        IcapMaxFrames = 0x111A,
        /// <summary>
        ///  Whether the image transfer implementation will
        /// </summary>
        IcapTiles = 0x111B,
        /// <summary>
        ///  Controls whether Source transfers bits of Image data
        /// </summary>
        IcapBitOrder = 0x111C,
        /// <summary>
        ///  K factor for CCITT compression.
        /// </summary>
        IcapCcittKFactor = 0x111D,
        /// <summary>
        ///  Describes the light path for scanning -- reflection or transmission.
        /// </summary>
        IcapLightPath = 0x111E,
        /// <summary>
        /// Pixel flavor capability.
        /// </summary>
        IcapPixelFlavor = 0x111F,
        /// <summary>
        ///  Controls whether image data is to be transferred Chunky or Planar.
        /// </summary>
        IcapPlanarChunky = 0x1120,
        /// <summary>
        ///  Specifies the degree to rotate an image.
        /// </summary>
        IcapRotation = 0x1121,
        /// <summary>
        ///  Used with IcapFrames.
        /// </summary>
        IcapSupportedSizes = 0x1122,
        /// <summary>
        ///  Controls level above which bits are black.
        /// </summary>
        IcapThreshold = 0x1123,
        /// <summary>
        ///  Asks the source to scale the image by a particular factor (this is a request, not a command).
        /// </summary>
        IcapXScaling = 0x1124,
        /// <summary>
        ///  Asks the source to scale the image by a particular factor (this is a request, not a command).
        /// </summary>
        IcapYScaling = 0x1125,
        /// <summary>
        ///  Data order to transfer multiple frame images (little or 128 big endian).
        /// </summary>
        IcapBitOrderCodes = 0x1126,
        /// <summary>
        ///  Data values of a pixel.
        /// </summary>
        IcapPixelFlavorCodes = 0x1127,
        /// <summary>
        ///  Specific pixel arrangement of JPEG data.
        /// </summary>
        IcapJpegPixelType = 0x1128,
        /// <summary>
        ///  Percent of bits per 8 bit byte to fill on decompression.
        /// </summary>
        IcapTimeFill = 0x112A,
        /// <summary>
        ///  Bits per pixel in current ICAP_PIXELTYPE.
        /// </summary>
        IcapBitDepth = 0x112B,
        /// <summary>
        ///  Used to specify a reduction when the scanner is tranferring a bitmap.
        /// </summary>
        IcapBitDepthReduction = 0x112C,
        /// <summary>
        ///  Sizing stuff.
        /// </summary>
        IcapUndefinedImageSize = 0x112D,
        /// <summary>
        ///  Describes the data sent with DAT_IMAGEDATASET transfers.
        /// </summary>
        IcapImageDataSet = 0x112E,
        /// <summary>
        ///  Describes extended data from scanner to application, eg for deskewing.
        /// </summary>
        IcapExtImageInfo = 0x112F,
        /// <summary>
        /// Minimum size and flip rotation capabilities.
        /// </summary>
        IcapMinimumHeight = 0x1130,
        IcapMinimumWidth = 0x1131,
        IcapFlipRotation = 0x1136,
        /// <summary>
        ///  Whether or not Barcode Extraction is enabled.
        /// </summary>
        IcapBarcodeDetectionEnabled = 0x1137,
        /// <summary>
        ///  Which Barcode types does the source support?
        /// </summary>
        IcapSupportedBarcodeTypes = 0x1138,
        /// <summary>
        ///  How many Barcodes can the source look for? (or, how many can the app request?)
        /// </summary>
        IcapBarcodeMaxSearchPriorities = 0x1139,
        /// <summary>
        ///  Which Barcodes to look for, and in what order?
        /// </summary>
        IcapBarcodeSearchPriorities = 0x113A,
        /// <summary>
        ///  Whether the barcode should be searched for in all orientations, or just the portrait orientation.
        /// </summary>
        IcapBarcodeSearchMode = 0x113B,
        /// <summary>
        ///  How many times the Source should look for a barcode before giving up.
        /// </summary>
        IcapBarcodeMaxRetries = 0x113C,
        /// <summary>
        ///  How many milliseconds the Source should spend looking for a barcode before giving up.
        /// </summary>
        IcapBarcodeTimeout = 0x113D,
        /// <summary>
        ///  Specifies how much to zoom the image by.
        /// </summary>
        IcapZoomFactor = 0x113E,
        /// <summary>
        ///  Whether or not Patch Code Extraction is enabled.
        /// </summary>
        IcapPatchCodeDetectionEnabled = 0x113F,
        /// <summary>
        ///  Which Patch Code types does the source support?
        /// </summary>
        IcapSupportedPatchCodeTypes = 0x1140,
        /// <summary>
        ///  How many Patch Codes can the source look for? (or, how many can the app request?)
        /// </summary>
        IcapPatchCodeMaxSearchPriorities = 0x1141,
        /// <summary>
        ///  Which Patch Code types to look for, and in what order?
        /// </summary>
        IcapPatchCodeSearchPriorities = 0x1142,
        /// <summary>
        ///  Whether the Patch Code should be searched for in all orientations, or just the portrait orientation.
        /// </summary>
        IcapPatchCodeSearchMode = 0x1143,
        /// <summary>
        ///  How many times the Source should look for a Patch Code before giving up.
        /// </summary>
        IcapPatchCodeMaxRetries = 0x1144,
        /// <summary>
        ///  How many milliseconds the Source should spend looking for a Patch Code before giving up.
        /// </summary>
        IcapPatchCodeTimeout = 0x1145,
        /// <summary>
        ///  Was the flash used in taking the last image?
        /// </summary>
        IcapFlashUsed2 = 0x1146,
        /// <summary>
        ///  Specifies the image filter the source should use, eg. descreen, diffusion, dynamic threshold, etc.
        /// </summary>
        IcapImageFilter = 0x1147,
        /// <summary>
        ///  Specifies the type of noise filter that the source should use.
        /// </summary>
        IcapNoiseFilter = 0x1148,
        /// <summary>
        ///  Enable overscan.
        /// </summary>
        IcapOverscan = 0x1149,
        /// <summary>
        ///  Automatically detect and extract the borders in an image.
        /// </summary>
        IcapAutomaticBorderDetection = 0x1150,
        /// <summary>
        ///  Correct skew by detecting borders and then rotating.
        /// </summary>
        IcapAutomaticDeskew = 0x1151,
        /// <summary>
        ///  Automatically detect portrait/landscape and then rotate image.
        /// </summary>
        IcapAutomaticRotate = 0x1152,
        /// <summary>
        ///  Compression quality level requested; unitless, source-defined.
        /// </summary>
        IcapJpegQuality = 0x1153,
        /// <summary>
        ///  Single sheet feed or multi-page feed?
        /// </summary>
        IcapFeederType = 0x1154,
        /// <summary>
        ///  Pass embedded ICC profiles.
        /// </summary>
        IcapIccProfile = 0x1155,
        /// <summary>
        ///  Automatic size detection.
        /// </summary>
        IcapAutoSize = 0x1156,
        /// <summary>
        ///  Specifies the audio file for for info sent with DF_APP2. 
        /// </summary>
        AcapAudioFileFormat = 0x1201,
        /// <summary>
        ///  The transfer mechanism to be used to move audio information between the application and the Source.
        /// </summary>
        AcapXferMech = 0x1202
    }
}
