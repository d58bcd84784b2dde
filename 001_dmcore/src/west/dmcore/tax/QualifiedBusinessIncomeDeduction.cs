using System;
using west.xml.toolkit;

namespace west.tax
{
    /// <summary>
    /// The qualified business income deduction worksheet (IRC section 199A) for one business.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class QualifiedBusinessIncomeDeduction
    {
        /// <summary>Taxable income up to which no wage limit applies: single, then married.</summary>
        private static readonly decimal[] Thresholds = { 157500M, 315000M };

        /// <summary>Width of the phase-in range above the threshold: single, then married.</summary>
        private static readonly decimal[] PhaseInRanges = { 50000M, 100000M };

        [DMSerialization]
        public string BusinessName { get; set; }

        [DMSerialization]
        public bool IsMarried { get; set; }

        [DMSerialization]
        public bool IsServiceBusiness { get; set; }

        [DMSerialization]
        public decimal QualifiedBusinessIncome { get; set; }

        [DMSerialization]
        public decimal TaxableIncome { get; set; }

        [DMSerialization]
        public decimal BusinessWages { get; set; }

        [DMSerialization]
        public decimal UnadjustedTaxBasisInProperty { get; set; }

        /// <summary>
        /// Share of the phase-in range that taxable income has passed: 0 up to the threshold, 1 beyond the range.
        /// </summary>
        private decimal PhaseInFraction
        {
            get
            {
                int status = IsMarried ? 1 : 0;
                decimal excess = Math.Max(0M, TaxableIncome - Thresholds[status]);
                return Math.Min(1M, excess / PhaseInRanges[status]);
            }
        }

        /// <summary>Share of a service business that counts; any other business counts in full.</summary>
        public decimal AllocablePercentage
        {
            get { return IsServiceBusiness ? 1M - PhaseInFraction : 1M; }
        }

        public decimal AllocableWages
        {
            get { return BusinessWages * AllocablePercentage; }
        }

        public decimal AllocableUnadjustedTaxBasisInProperty
        {
            get { return UnadjustedTaxBasisInProperty * AllocablePercentage; }
        }

        public decimal FiftyPercentWages
        {
            get { return AllocableWages * 0.5M; }
        }

        public decimal TwentyFivePercentWages
        {
            get { return AllocableWages * 0.25M; }
        }

        public decimal TwentyFivePercentWagesPlusTaxBsis
        {
            get { return TwentyFivePercentWages + AllocableUnadjustedTaxBasisInProperty * 0.025M; }
        }

        /// <summary>
        /// The QBI component, limited by wages and basis as the phase-in runs, then capped at 20% of taxable income.
        /// </summary>
        public decimal TotalQbi
        {
            get
            {
                decimal component = QualifiedBusinessIncome * AllocablePercentage * 0.2M;
                decimal wageLimit = Math.Max(FiftyPercentWages, TwentyFivePercentWagesPlusTaxBsis);
                if (wageLimit < component)
                {
                    component -= (component - wageLimit) * PhaseInFraction;
                }

                return Math.Max(0M, Math.Min(component, TaxableIncome * 0.2M));
            }
        }
    }
}
