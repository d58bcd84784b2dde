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
    }
}
