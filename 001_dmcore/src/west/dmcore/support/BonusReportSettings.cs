using west.util;
using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// Settings of a report that varies an amount.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class BonusReportSettings
    {
        [DMSerialization]
        public TimePeriod ReportPeriod { get; set; }

        /// <summary>The largest amount the report varies to.</summary>
        [DMSerialization]
        public decimal EndValue { get; set; } = 2000M;

        [DMSerialization]
        public int NumberOfIntervals { get; set; } = 20;

        public decimal Increment
        {
            get { return EndValue / NumberOfIntervals; }
        }
    }
}
