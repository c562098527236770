/*
 * Small numeric helpers: parity tests, digit and ASCII range checks, tolerance-based double
 * comparison, and a weighted modulo-10 check digit over a digit string.
 */
using System;
using System.Linq;

namespace EvteNix
{
    internal static class MyMath
    {
        /// <summary>
        /// A fixed absolute tolerance of 1e-9 shared by the three equality helpers, whatever the
        /// size of the operands.
        /// </summary>
        private const double Epsilon = 0.000000001;

        public static bool IsEven(int i)
        {
            return i % 2 == 0;
        }

        public static bool IsOdd(int i)
        {
            return i % 2 != 0;
        }

        public static int ToDigit(char c)
        {
            if (c < '0' || c > '9')
                throw new ArgumentException("arg1 is not a digit");
            return c - '0';
        }

        public static bool IsAscii128(int iChar)
        {
            return iChar >= 0 && iChar < 128;
        }

        public static bool IsCharValid(int iChar, string sCharset)
        {
            return sCharset.Contains(((char) iChar).ToString());
        }

        public static bool IsEqualTo(double double1, double double2)
        {
            return System.Math.Abs(double1 - double2) < Epsilon;
        }

        public static bool AreEqual(double double1, double double2)
        {
            return System.Math.Abs(double1 - double2) < Epsilon;
        }

        public static bool EqualsZero(double double1)
        {
            return System.Math.Abs(double1) < Epsilon;
        }

        /// <summary>
        /// Returns an empty string for null, empty or any non-digit input. Starting from the
        /// rightmost digit, the weights alternate 3, 1, 3…; for "123": 3×3 + 2 + 3×1 = 14, so the
        /// result is 10 − 4 = 6.
        /// </summary>
        public static string Mod10(string data)
        {
            if (string.IsNullOrEmpty(data))
                return "";
            var dataLength = data.Length;
            var sum = 0;
            for (var i = dataLength - 1; i >= 0; i--)
            {
                var digit = data[i] - '0';
                if (digit < 0 || digit > 9) return "";
                sum += (dataLength - i)%2 == 0 ? digit : 3*digit;
                // Reducing after every step keeps the sum below 10 without changing its final
                // value modulo 10.
                sum %= 10;
            }
            var mod10 = 10 - sum;
            // A sum of 0 would give 10, which is folded to the check digit 0.
            if (mod10 == 10)
                mod10 = 0;
            return mod10.ToString();
        }
    }
}
