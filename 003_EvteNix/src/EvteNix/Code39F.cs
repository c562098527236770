/*
 * Checks text against the 43-character Code 39 set and wraps it for a barcode font, with or
 * without a modulo-43 check character. Both methods remove one enclosing pair of asterisks. Any
 * character outside the set makes them return an empty string. Spaces become %20, and the result
 * is wrapped in asterisks again or in a fixed pair of digits.
 */
using System;
using System.Linq;

namespace EvteNix
{
    internal static class Code39F
    {
        private const string Code39Charset = @"0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%";

        public static string Code39check(string sDataIn)
        {
            if (string.IsNullOrEmpty(sDataIn))
                return "";
            var bHasStartStop = false;
            // Length > 2 stops a lone "*" or "**" from being stripped to nothing; such input then
            // fails the check below because '*' is not in the set.
            if (sDataIn.StartsWith(@"*") && sDataIn.EndsWith(@"*") && sDataIn.Length > 2)
            {
                sDataIn = sDataIn.Substring(1, sDataIn.Length - 2);
                bHasStartStop = true;
            }

            long iSum = 0;
            for (var i = 0; i < sDataIn.Length; i ++)
            {
                var pos = Code39Charset.IndexOf(sDataIn.Substring(i, 1), StringComparison.InvariantCulture);
                if (pos == -1)
                    return "";
                iSum += pos;
            }

            // The check character is the set entry at the sum of positions modulo 43: "ABC" gives
            // 10+11+12=33, which is 'X', so the result is "6ABCX3". The space replacement runs
            // after the check character is appended, so a check character at index 38 (space) also
            // becomes %20.
            return bHasStartStop
                ? "*" + (sDataIn + Code39Charset.Substring((int) (iSum % Code39Charset.Length), 1)).Replace(@" ", "%20") + "*"
                : "6" + (sDataIn + Code39Charset.Substring((int) (iSum % Code39Charset.Length), 1)).Replace(@" ", "%20") + "3";
        }

        public static string Code39(string sDataIn)
        {
            if (string.IsNullOrEmpty(sDataIn))
                return "";
            var bHasStartStop = false;
            if (sDataIn.StartsWith(@"*") && sDataIn.EndsWith(@"*") && sDataIn.Length > 2)
            {
                sDataIn = sDataIn.Substring(1, sDataIn.Length - 2);
                bHasStartStop = true;
            }

            for (var i = 0; i < sDataIn.Length; i ++)
                if (!Code39Charset.Contains(sDataIn.Substring(i, 1)))
                    return "";

            return bHasStartStop
                ? "*" + sDataIn.Replace(@" ", "%20") + "*"
                : "5" + sDataIn.Replace(@" ", "%20") + "8";
        }
    }
}
