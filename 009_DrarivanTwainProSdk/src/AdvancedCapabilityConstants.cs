/*
 * Collects the named values of many TWAIN capabilities into one enum, one block per capability as
 * the block comments label them. Each block counts from its own start, usually zero, so members of
 * different blocks often share a number: TwftRed, TwlpReflective and TwcpNone are all 0. The enum
 * stores only that number, so the capability a value is used with decides its meaning.
 * Enum.ToString on a shared number may also return a name from another block.
 */
namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// default(AdvancedCapabilityConstants) is 0. That is the first member of every block except
	/// the JPEG quality one, whose members start at -4 and so never equal the default.
	/// </summary>
	public enum AdvancedCapabilityConstants
	{    
		// ICAP_FILTER
        TwftRed                         = 0,
        /// <summary>
        /// Values 0 to 4 line up with the light-source block below: Red, Green, Blue, None and
        /// White come in the same order, so these colours keep their number between the two
        /// capabilities. From 5 on the blocks part, with 5 being TwftCyan here but TwlsUV there.
        /// </summary>
        TwftGreen                       = 1,
        TwftBlue                        = 2,
        TwftNone                        = 3,
        TwftWhite                       = 4,
        TwftCyan                        = 5,
        TwftMagenta                     = 6,
        TwftYellow                      = 7,
        TwftBlack                       = 8,
		// ICAP_LIGHTPATH
        TwlpReflective                  = 0,
        TwlpTransmissive                = 1,
		// ICAP_LIGHTSOURCE
        TwlsRed                         = 0,
        TwlsGreen                       = 1,
        TwlsBlue                        = 2,
        TwlsNone                        = 3,
        TwlsWhite                       = 4,
        TwlsUV                          = 5,
        TwlsIR                          = 6,
		// ICAP_PIXELFLAVORCODE
        TwpfChocolate                   = 0,
        TwpfVanilla                     = 1,
		// ICAP_BITDEPTHREDUCTION
        TwbrThreshold                   = 0,
        TwbrHalftone                    = 1,
        TwbrCustHalftone                = 2,
        TwbrDiffusion                   = 3,
		// CAP_ALARMS
        TwalAlarm                       = 0,
        TwalFeederError                 = 1,
        TwalFeederWarning               = 2,
        TwalBarcode                     = 3,
        TwalDoubleFeed                  = 4,
        TwalJam                         = 5,
        TwalPatchCode                   = 6,
        TwalPower                       = 7,
        TwalSkew                        = 8,
		// CAP_CLEARBUFFERS
        TwcbAuto                        = 0,
        TwcbClear                       = 1,
        TwcbNoClear                     = 2,
		// CAP_FEEDERALIGNMENT
        TwfaNone                        = 0,
        TwfaLeft                        = 1,
        TwfaCenter                      = 2,
        TwfaRight                       = 3,
		// CAP_FEEDERORDER
        TwfoFirstPageFirst              = 0,
        TwfoLastPageFirst               = 1,
		// CAP_POWERSUPPLY
        TwpsExternal                    = 0,
        TwpsBattery                     = 1,
		// ICAP_BARCODESEARCHMODE, ICAP_PATCHCODESEARCHMODE
        TwbdHorz                        = 0,
        /// <summary>
        /// The combined orders are numbers of their own, not flags. TwbdHorzVert is 2, whereas
        /// TwbdHorz | TwbdVert gives 0 | 1 = 1, which is TwbdVert.
        /// </summary>
        TwbdVert                        = 1,
        TwbdHorzVert                    = 2,
        TwbdVertHorz                    = 3,
		// ICAP_FLASHUSED2
        TwflNone                        = 0,
        TwflOff                         = 1,
        TwflOn                          = 2,
        TwflAuto                        = 3,
        TwflRedEye                      = 4,
		// ICAP_FLIPROTATION
        TwfrBook                        = 0,
        TwfrFanFold                     = 1,
		// ICAP_IMAGEFILTER
        TwifNone                        = 0,
        TwifAuto                        = 1,
        TwifLowPass                     = 2,
        TwifBandPass                    = 3,
        TwifHighPass                    = 4,
        TwifText                        = 3,
        TwifFineLine                    = 4,
		// ICAP_NOISEFILTER
        TwnfNone                        = 0,
        TwnfAuto                        = 1,
        TwnfLonePixel                   = 2,
        TwnfMajorityRule                = 3,
		// ICAP_OVERSCAN
        TwovNone                        = 0,
        TwovAuto                        = 1,
        TwovTopBottom                   = 2,
        TwovLeftRight                   = 3,
        /// <summary>
        /// TwovAll is 4, not the sum of TwovTopBottom and TwovLeftRight (2 + 3 = 5), so it is
        /// matched by equality rather than by combining the two sides.
        /// </summary>
        TwovAll                         = 4,
		// ICAP_COMPRESSION
        TwcpNone                        = 0,
        /// <summary>
        /// Numbers 0 to 6 match ScannedImageCompression member for member, so a cast between the
        /// two enums keeps the same compression.
        /// </summary>
        TwcpPackbits                    = 1,
        TwcpGroup31D                    = 2,
        TwcpGroup31DEol                 = 3,
        TwcpGroup32D                    = 4,
        TwcpGroup4                      = 5,
        TwcpJpeg                        = 6,
		// ICAP_JPEGQUALITY
        TwjqUnknown                     = -4,
        /// <summary>
        /// The named qualities are negative, -4 to -1, so no member of this block is 0. Any integer
        /// of 0 or above cast to this enum gets a name from another block, or none.
        /// </summary>
        TwjqLow                         = -3,
        TwjqMedium                      = -2,
        TwjqHigh                        = -1,
		// ICAP_BITORDER
        TwboLsbFirst                    = 0,
        TwboMsbFirst                    = 1,
		// ICAP_IMAGEFILEFORMAT
        TwffTiff                        = 0,
        /// <summary>
        /// File formats run 0 to 15 with no gaps. Because TwffTiff is 0, they do not line up with
        /// ScannedImageFormat, where Tiff is 1.
        /// </summary>
        TwffPict                        = 1,
        TwffBmp                         = 2,
        TwffXbm                         = 3,
        TwffJfif                        = 4,
        TwffFpx                         = 5,
        TwffTiffMulti                   = 6,
        TwffPng                         = 7,
        TwffSpiff                       = 8,
        TwffExif                        = 9,
        TwffPdf                         = 10,
        TwffJp2                         = 11,
        TwffJpn                         = 12,
        TwffJpx                         = 13,
        TwffDejavu                      = 14,
        TwffPdfa                        = 15,
		// ICAP_PLANARCHUNKY
        TwpcChunky                      = 0,
        TwpcPlanar                      = 1,
		// CAP_JOBCONTROL
        TwjcNone                        = 0,
        TwjcJsic                        = 1,
        TwjcJsis                        = 2,
        TwjcJsxc                        = 3,
        TwjcJsxs                        = 4,
		// ACAP_AUDIOFILEFORMAT
        TwafWav                         = 0,
        TwafAiff                        = 1,
        TwafAu                          = 3,
        TwafSnd                         = 4,
		// CAP_DEVICEEVENT
        TwdeCheckAutomaticCapture       = 0,
        /// <summary>
        /// Seventeen events are numbered 0 to 16 without gaps, so every integer in that range has a
        /// name in this block.
        /// </summary>
        TwdeCheckBattery                = 1,
        TwdeCheckDeviceOnline           = 2,
        TwdeCheckFlash                  = 3,
        TwdeCheckPowerSupply            = 4,
        TwdeCheckResolution             = 5,
        TwdeDeviceAdded                 = 6,
        TwdeDeviceOffline               = 7,
        TwdeDeviceReady                 = 8,
        TwdeDeviceRemoved               = 9,
        TwdeImageCaptured               = 10,
        TwdeImageDeleted                = 11,
        TwdePaperDoubleFeed             = 12,
        TwdePaperJam                    = 13,
        TwdeLampFailure                 = 14,
        TwdePowerSave                   = 15,
        TwdePowerSaveNotify             = 16,
		// CAP_PRINTER
        TwprImprinterTopBefore          = 0,
        /// <summary>
        /// Value = 4 for an endorser (0 for an imprinter) + 2 for bottom (0 for top) + 1 for after
        /// (0 for before). For example, endorser, bottom, after gives 4 + 2 + 1 = 7,
        /// TwprEndorserBottomAfter.
        /// </summary>
        TwprImprinterTopAfter           = 1,
        TwprImprinterBottomBefore       = 2,
        TwprImprinterBottomAfter        = 3,
        TwprEndorserTopBefore           = 4,
        TwprEndorserTopAfter            = 5,
        TwprEndorserBottomBefore        = 6,
        TwprEndorserBottomAfter         = 7,
		// CAP_PRINTERMODE
        TwpmSingleString                = 0,
        TwpmMultiString                 = 1,
        TwpmCompoundString              = 2,
		// CAP_CAMERASIDE
        TwcsBoth                        = 0,
        TwcsTop                         = 1,
        TwcsBottom                      = 2,
		// CAP_SEGMENTED
        TwsgNone                        = 0,
        TwsgAuto                        = 1,
		// ICAP_AUTOSIZE
        TwasNone                        = 0,
        TwasAuto                        = 1,
        TwasCurrent                     = 2,
		// ICAP_FEEDERTYPE
        TwfeGeneral                     = 0,
        TwfePhoto                       = 1,
		// CAP_FEEDERPOCKET
        TwfpPocketError                 = 0,
        /// <summary>
        /// Each TwfpPocketN has value N for N from 1 to 16, so a pocket number casts straight to
        /// its member: 5 gives TwfpPocket5. The value 0 is TwfpPocketError.
        /// </summary>
        TwfpPocket1                     = 1,
        TwfpPocket2                     = 2,
        TwfpPocket3                     = 3,
        TwfpPocket4                     = 4,
        TwfpPocket5                     = 5,
        TwfpPocket6                     = 6,
        TwfpPocket7                     = 7,
        TwfpPocket8                     = 8,
        TwfpPocket9                     = 9,
        TwfpPocket10                    = 10,
        TwfpPocket11                    = 11,
        TwfpPocket12                    = 12,
        TwfpPocket13                    = 13,
        TwfpPocket14                    = 14,
        TwfpPocket15                    = 15,
        TwfpPocket16                    = 16,
		// ICAP_ICCPROFILE
        TwicNone                        = 0,
        TwicLink                        = 1,
        /// <summary>
        /// TwicEmbed is the last member and has no trailing comma, so a member added after it needs
        /// one.
        /// </summary>
        TwicEmbed                       = 2
	}
}
