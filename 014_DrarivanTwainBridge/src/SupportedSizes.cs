namespace DrarivanTwainBridge
{
    /// <summary>
    /// Paper sizes supported by Twain.
    /// </summary>
    public enum SupportedSizes
    {
        /// <summary>
        /// Values follow the TWAIN TWSS numbering, so the numbers matter and must not be
        /// renumbered. TwssNone (0) means no fixed paper size.
        /// </summary>
        TwssNone = 0,
        TwssA4 = 1,
        /// <summary>
        /// Shares value 1 with TwssA4, so the two names are interchangeable. Enum.ToString and
        /// parsing cannot tell them apart, and a switch cannot list both as separate cases.
        /// </summary>
        TwssA4Letter = 1,
        /// <summary>
        /// Shares value 2 with TwssJisB5; the same alias rules apply to TwssB4/TwssIsoB4 (6),
        /// TwssB6/TwssIsoB6 (7) and TwssB3/TwssIsoB3 (12).
        /// </summary>
        TwssB5Letter = 2,
        TwssJisB5 = 2,
        TwssUSLetter = 3,
        TwssUSLegal = 4,
        TwssA5 = 5,
        TwssB4 = 6,
        TwssIsoB4 = 6,
        TwssB6 = 7,
        TwssIsoB6 = 7,
        /// <summary>
        /// Value 8 has no name here, so a scanner reporting 8 yields an unnamed SupportedSizes
        /// value.
        /// </summary>
        TwssUSLedger = 9,
        TwssUSExecutive = 10,
        TwssA3 = 11,
        TwssB3 = 12,
        TwssIsoB3 = 12,
        TwssA6 = 13,
        TwssC4 = 14,//     TWSS_C4
        TwssC5 = 15,//     TWSS_C5
        TwssC6 = 16,//     TWSS_C6
        Twss4A0 = 17,//    TWSS_4A0
        Twss2A0 = 18,//    TWSS_2A0
        TwssA0 = 19,//     TWSS_A0
        TwssA1 = 20,//     TWSS_A1
        TwssA2 = 21,//     TWSS_A2
        TwssA7 = 22,//     TWSS_A7
        TwssA8 = 23,//     TWSS_A8
        TwssA9 = 24,//     TWSS_A9
        TwssA10 = 25,//    TWSS_A10
        TwssIsoB0 = 26,//  TWSS_ISO_B0
        TwssIsoB1 = 27,//  TWSS_ISO_B1
        TwssIsoB2 = 28,//  TWSS_ISO_B2
        TwssIsoB5 = 29,//  TWSS_ISO_B5
        TwssIsoB7 = 30,//  TWSS_ISO_B7
        TwssIsoB8 = 31,//  TWSS_ISO_B8
        TwssIsoB9 = 32,//  TWSS_ISO_B9
        TwssIsoB10 = 33,// TWSS_ISO_B10
        TwssJisB0 = 34,//  TWSS_JIS_B0
        TwssJisB1 = 35,//  TWSS_JIS_B1
        TwssJisB2 = 36,//  TWSS_JIS_B2
        TwssJisB3 = 37,//  TWSS_JIS_B3
        TwssJisB4 = 38,//  TWSS_JIS_B4
        TwssJisB6 = 39,//  TWSS_JIS_B6
        TwssJisB7 = 40,//  TWSS_JIS_B7
        TwssJisB8 = 41,//  TWSS_JIS_B8
        TwssJisB9 = 42,//  TWSS_JIS_B9
        TwssJisB10 = 43,// TWSS_JIS_B10
        TwssC0 = 44,//     TWSS_C0
        TwssC1 = 45,//     TWSS_C1
        TwssC2 = 46,//     TWSS_C2
        TwssC3 = 47,//     TWSS_C3
        TwssC7 = 48,//     TWSS_C7
        TwssC8 = 49,//     TWSS_C8
        TwssC9 = 50,//     TWSS_C9
        TwssC10 = 51,//    TWSS_C10
        TwssUSStatement = 52,//   TWSS_USSTATEMENT
        TwssBusinessCard = 53,//  TWSS_BUSINESSCARD
    };
}
