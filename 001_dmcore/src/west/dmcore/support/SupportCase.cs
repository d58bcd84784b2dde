using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// A support case: the two partners, the attorney and the report settings.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class SupportCase
    {
        [DMSerialization(Recurse = true)]
        public Partner P1 { get; set; } = new Partner();

        [DMSerialization(Recurse = true)]
        public Partner P2 { get; set; } = new Partner();

        [DMSerialization(Recurse = true)]
        public Attorney Attorney { get; set; } = new Attorney();

        [DMSerialization(Recurse = true)]
        public BonusReportSettings VariationReportSettings { get; set; } = new BonusReportSettings();
    }
}
