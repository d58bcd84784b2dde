using west.xml.toolkit;

namespace west.tax.us
{
    public interface IUsTaxSettings
    {
        FilingStatus FilingStatus { get; set; }

        /// <summary>Nonzero when partner support paid to someone outside the case is deductible.</summary>
        int DpSupportPaidIsDeductible { get; set; }
    }

    /// <summary>
    /// A partner's tax settings on a case.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class TaxSettings : IUsTaxSettings
    {
        [DMSerialization]
        public FilingStatus FilingStatus { get; set; } = FilingStatus.Other;

        [DMSerialization]
        public int DpSupportPaidIsDeductible { get; set; }
    }
}
