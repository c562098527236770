/*
 * Small numeric helpers: parity tests, digit conversion, character-set membership, tolerance-based
 * double comparisons and a weighted mod-10 check digit.
 */
using System;

namespace EvteNix
{
    internal static class MyMath
    {
        /// <summary>
        /// Absolute tolerance: any two numbers closer than 1e-9 count as equal, whatever their
        /// magnitude.
        /// </summary>
        private static readonly double Epsilon = 1e-9;

        public static bool IsEven(int x)
        {
            return x % 2 == 0;
        }
        /// <summary>
        /// Testing != 0 keeps negative odd numbers correct, since -3 % 2 is -1 in C#.
        /// </summary>
        public static bool IsOdd(int x)
        {
            return ((x % 2) != 0);
        }

        public static int ToDigit(char d)
        {
            if ((d < '0') || (d > '9'))
                throw new ArgumentException("Character is not a digit.");
            return (d - '0');
        }

        public static bool IsAscii128(int c)
        {
            return ((c >= 0) && (c < 128));
        }

        public static bool IsCharValid(int i, string s)
        {
            return s.Contains(((char)i).ToString());
        }

        public static bool IsEqualTo(double a, double b)
        {
            return Math.Abs(a - b) < Epsilon;
        }
        public static bool AreEqual(double a, double b)
        {
            return Math.Abs(a - b) < Epsilon;
        }
        public static bool EqualsZero(double a)
        {
            return Math.Abs(a) < Epsilon;
        }


        public static string Mod10(string s)
        {
            if (String.IsNullOrEmpty(s)) return "";
            var len = s.Length;

            var checkSum = 0;
            // Weights alternate from the right: the rightmost digit gets 3, the next 1, and so on.
            // Example "123": 3*3=9, then 9+2=11 -> 1, then 1+3*1=4, so the result is 10-4 = "6".
            for (var i = len - 1; i >= 0; --i)
            {
                // Check character
                var c = s[i];
                var di = c - '0';
                // Any non-digit makes the whole result an empty string.
                if ((di < 0) || (di > 9))
                {
                    return "";
                }

                if ((len - i) % 2 == 0)
                    checkSum += di;
                else
                    checkSum += 3 * di;
                checkSum %= 10;
            }

            var digit = 10 - checkSum;
            // A sum already divisible by 10 yields 0, not 10.
            if (digit == 10)
                digit = 0;
            return digit.ToString();
        }
    }
}
