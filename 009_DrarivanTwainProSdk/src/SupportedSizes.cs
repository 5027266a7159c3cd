/*
 * Names the paper sizes a source may report; TwssNone is 0, so an unset value means no size.
 * Several names are aliases that share a number: TwssA4 and TwssA4Letter (0x01), TwssIsoB3 and
 * TwssB3 (0x0C), TwssIsoB4 and TwssB4 (0x06), TwssIsoB6 and TwssB6 (0x07), and TwssJisB5 and
 * TwssB5Letter (0x02). Enum.ToString on such a number may return either name. A switch cannot list
 * two aliases as separate cases, because C# rejects duplicate case labels.
 */
namespace Drarivan.TwainProSdk
{
	public enum SupportedSizes
	{
        TwssNone                        = 0x00,
		// ISO sizes
        TwssA4Letter                    = 0x01,
        TwssB5Letter                    = 0x02,
        TwssUSLetter                    = 0x03,
        TwssUSLegal                     = 0x04,
        TwssA5                          = 0x05,
        TwssB4                          = 0x06,
        TwssB6                          = 0x07,
        TwssUSLedger                    = 0x09,
        TwssUSExecutive                 = 0x0A,
        TwssA3                          = 0x0B,
        TwssB3                          = 0x0C,
        TwssA6                          = 0x0D,
        TwssC4                          = 0x0E,
        TwssC5                          = 0x0F,
        TwssC6                          = 0x10,
        Twss4A0                         = 0x11,
        Twss2A0                         = 0x12,
        TwssA0                          = 0x13,
        TwssA1                          = 0x14,
        TwssA2                          = 0x15,
        TwssA4                          = 0x01,
        TwssA7                          = 0x16,
        TwssA8                          = 0x17,
        TwssA9                          = 0x18,
        TwssA10                         = 0x19,
        TwssIsoB0                       = 0x1a,
        TwssIsoB1                       = 0x1b,
        TwssIsoB2                       = 0x1c,
        TwssIsoB3                       = 0x0C,
        TwssIsoB4                       = 0x06,
        /// <summary>
        /// TwssIsoB5 takes the new value 0x1d and does not reuse TwssB5Letter. ISO B3, B4 and B6,
        /// by contrast, reuse the older B-size numbers.
        /// </summary>
        TwssIsoB5                       = 0x1d,
        TwssIsoB6                       = 0x07,
        TwssIsoB7                       = 0x1e,
        TwssIsoB8                       = 0x1f,
        TwssIsoB9                       = 0x20,
        TwssIsoB10                      = 0x21,
        // Japanese sizes
        TwssJisB0                       = 0x22,
        TwssJisB1                       = 0x23,
        TwssJisB2                       = 0x24,
        TwssJisB3                       = 0x25,
        TwssJisB4                       = 0x26,
        /// <summary>
        /// TwssJisB5 reuses 0x02, the TwssB5Letter number. The other JIS sizes take new values from
        /// 0x22 to 0x2b.
        /// </summary>
        TwssJisB5                       = 0x02,
        TwssJisB6                       = 0x27,
        TwssJisB7                       = 0x28,
        TwssJisB8                       = 0x29,
        TwssJisB9                       = 0x2a,
        TwssJisB10                      = 0x2b,
		// Misc sizes
        TwssC0                          = 0x2c,
        TwssC1                          = 0x2d,
        TwssC2                          = 0x2e,
        TwssC3                          = 0x2f,
        TwssC7                          = 0x30,
        TwssC8                          = 0x31,
        TwssC9                          = 0x32,
        TwssC10                         = 0x33,
        TwssUSStatement                 = 0x34,
        TwssBusinessCard                = 0x35
	}
}
