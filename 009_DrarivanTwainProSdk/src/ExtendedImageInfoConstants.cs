/*
 * Collects the value sets for several extended image info items in one enum. Each block restarts
 * at 0, so Twbt3Of9, TwdskSuccess, TwpchPatch1, TwbcorRot0 and TwmdMicr are all 0, and only the
 * item being read tells them apart.
 */
namespace Drarivan.TwainProSdk
{
    public enum ExtendedImageInfoConstants
    {
        // ***TWEI_BARCODETYPE***
        Twbt3Of9 = 0,
        Twbt2Of5Interleaved = 1,
        Twbt2Of5Noninterleaved = 2,
        TwbtCode93 = 3,
        TwbtCode128 = 4,
        TwbtUcc128 = 5,
        TwbtCodabar = 6,
        TwbtUpca = 7,
        TwbtUpce = 8,
        TwbtEan8 = 9,
        TwbtEan13 = 10,
        TwbtPostNet = 11,
        TwbtPdf417 = 12,
        Twbt2Of5Industrial = 13,
        Twbt2Of5Matrix = 14,
        Twbt2Of5DataLogic = 15,
        Twbt2Of5Iata = 16,
        Twbt3Of9FullAscii = 17,
        TwbtCodabarWithStartStop = 18,
        TwbtMaxicode = 19,
        // ***TWEI_DESKEWSTATUS***
        TwdskSuccess = 0,
        TwdskReportOnly = 1,
        TwdskFail = 2,
        TwdskDisabled = 3,
        // ***TWEI_PATCHCODE***
        TwpchPatch1 = 0,
        TwpchPatch2 = 1,
        TwpchPatch3 = 2,
        TwpchPatch4 = 3,
        /// <summary>
        /// The value is not the patch number: TwpchPatch6 is 4 and TwpchPatchT is 5.
        /// </summary>
        TwpchPatch6 = 4,
        TwpchPatchT = 5,
        // ***TWEI_BARCODEROTATION***
        TwbcorRot0 = 0,
        TwbcorRot90 = 1,
        TwbcorRot180 = 2,
        TwbcorRot270 = 3,
        TwbcorRotX = 4,
        // ***TWEI_MAGTYPE***
        TwmdMicr = 0
    }
}
