using west.util;

namespace west.support.util
{
    /// <summary>
    /// Converts between an annual amount and the amount of one period.
    /// </summary>
    public static class PeriodUtil
    {
        /// <summary>Periods in a year, in the order of TimePeriod.</summary>
        private static readonly int[] PeriodsPerYear = { 52, 26, 24, 12, 6, 4, 2, 1 };

        public static decimal FromAnnual(decimal annual, TimePeriod period)
        {
            return annual / PeriodsPerYear[(int)period];
        }

        public static decimal ToAnnual(decimal amount, TimePeriod period)
        {
            return amount * PeriodsPerYear[(int)period];
        }
    }
}
