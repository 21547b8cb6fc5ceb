using System;
using System.Linq;

namespace TWO.Shared
{
    /// <summary>
    /// Null defaults and bit helpers; bits are numbered from 1 (bit n is 2^(n-1)).
    /// </summary>
    public static class Common
    {
        public static T IsNull<T>(T value, T defaultValue)
        {
            return value == null ? defaultValue : value;
        }

        public static short BitSet(ref short value, int bit)
        {
            value |= (short)(1 << (bit - 1));
            return value;
        }

        public static int BitSet(ref int value, int bit)
        {
            value |= 1 << (bit - 1);
            return value;
        }

        public static short BitClear(ref short value, int bit)
        {
            value = (short)(value & ~(1 << (bit - 1)));
            return value;
        }

        public static int BitClear(ref int value, int bit)
        {
            value &= ~(1 << (bit - 1));
            return value;
        }

        public static bool BitTest(int value, int bit)
        {
            return (value & (1 << (bit - 1))) != 0;
        }

        /// <summary>Binary digits of a number, most significant first, at least 16 (a status word's bits), so callers can index any bit.</summary>
        public static string DecToBin(int value)
        {
            return Convert.ToString(value, 2).PadLeft(16, '0');
        }

        public static string Flip(string value)
        {
            return new string(value.Reverse().ToArray());
        }

        public static T Clone<T>(T value)
        {
            return (T)((ICloneable)value).Clone();
        }

        /// <summary>End of month: the last day of the date's month.</summary>
        public static DateTime EOM(DateTime date)
        {
            return new DateTime(date.Year, date.Month, DateTime.DaysInMonth(date.Year, date.Month));
        }
    }

    /// <summary>
    /// The extension form of Common.IsNull (kept apart so that unqualified VB calls bind to Common.IsNull).
    /// </summary>
    public static class CommonExtensions
    {
        public static T IsNull<T>(this T value, T defaultValue)
        {
            return Common.IsNull(value, defaultValue);
        }
    }
}
