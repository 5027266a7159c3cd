// Stand-in for the Base36 number library that 003's bCitation calls to check predipod citation
// numbers: only the member it calls.
using System;

namespace Base36
{
    public static class Base36
    {
        const string Digits = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ";

        /// <summary>The value of a base 36 number ("0000A" gives 10); throws on any other character.</summary>
        public static long Base36ToNumber(string value)
        {
            long n = 0;
            foreach (char ch in value.ToUpperInvariant())
            {
                int d = Digits.IndexOf(ch);
                if (d < 0) throw new ArgumentException("Not a base 36 digit: " + ch);
                n = n * 36 + d;
            }
            return n;
        }
    }
}
