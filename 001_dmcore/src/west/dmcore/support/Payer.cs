using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// What a partner pays as support: to a partner outside the case, and (in results) the
    /// guideline child support of the case.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class Payer
    {
        /// <summary>Annual partner support paid to someone outside the case.</summary>
        [DMSerialization]
        public decimal PartnerSupportPaidOther { get; set; }

        /// <summary>Annual guideline child support that a calculation found this partner pays.</summary>
        public decimal ChildSupportPaid { get; set; }
    }
}
