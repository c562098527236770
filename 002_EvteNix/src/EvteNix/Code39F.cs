/*
 * Prepares strings for a Code 39 barcode font. Both methods accept input with or without a
 * matching pair of delimiters and return an empty string for any character outside the allowed
 * set. They replace one looked-up substring with a space and wrap the result in delimiters.
 * Code39check also appends a check character: the sum of character positions taken modulo 43, the
 * length of Chars.
 */
using System;

namespace EvteNix
{
    internal static class Code39F
    {
        private const string Chars = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%";

        public static string Code39check(string str)
        {
            if (String.IsNullOrEmpty(str)) return "";
            var hasStartStop = false;
            // Strip off start and stop characters
            if (str.StartsWith(ResourceStrings.Lookup(@"%", 60769)) && str.EndsWith(ResourceStrings.Lookup(@"%", 60769)) && (str.Length > 2))
            {
                // Runs only when both ends match and the length exceeds 2, so a bare pair of
                // delimiters is not stripped and is validated as ordinary characters.
                str = str.Substring(1, str.Length - 2);
                hasStartStop = true;
            }

            // long keeps the running sum of positions from overflowing on very long input.
            long total = 0;
            for (var i = 0; i < str.Length; i++)
            {
                var index = ResourceStrings.Lookup(@"$", 60272).IndexOf(str.Substring(i, 1), StringComparison.InvariantCulture);
                if (index == -1)
                    return "";             // bad character
                total += index;
            }
            // Example: positions summing to 50 give 50 % 43 = 7, so the character at position 7 of
            // the looked-up set is appended.
            var sDest = str + ResourceStrings.Lookup(@"$", 60272).Substring((int)(total % Chars.Length), 1);
            // Input that arrived wrapped is rewrapped with the same delimiter; otherwise separate
            // looked-up leading and trailing strings are used.
            if (hasStartStop)
                return ResourceStrings.Lookup(@"%", 60769) + sDest.Replace(ResourceStrings.Lookup(@"2", 63269), @" ") + ResourceStrings.Lookup(@"%", 60769);
            else
                return ResourceStrings.Lookup(@"*", 61909) + sDest.Replace(ResourceStrings.Lookup(@"2", 63269), @" ") + ResourceStrings.Lookup(@"*", 61873);
        }

        public static string Code39(string str)
        {
            if (String.IsNullOrEmpty(str)) return "";

            var hasStartStop = false;
            // Strip off start and stop characters
            if (str.StartsWith(ResourceStrings.Lookup(@"+", 60142)) && str.EndsWith(ResourceStrings.Lookup(@"+", 60142)) && (str.Length > 2))
            {
                str = str.Substring(1, str.Length - 2);
                hasStartStop = true;
            }

            // Validation only, with no check character: any character absent from Chars rejects
            // the whole string.
            for (var i = 0; i < str.Length; i++)
            {
                if (!Chars.Contains(str.Substring(i, 1)))
                {
                    return "";
                }
            }
            if (hasStartStop)
                return ResourceStrings.Lookup(@"+", 60142) + str.Replace(ResourceStrings.Lookup(@"$", 62617), @" ") + ResourceStrings.Lookup(@"+", 60142);
            else
                return ResourceStrings.Lookup(@"*", 62875) + str.Replace(ResourceStrings.Lookup(@"$", 62617), @" ") + ResourceStrings.Lookup(@"*", 62545);

        }
    }
}
