using System.Collections.Generic;
using west.tax;
using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// One of the two partners of a support case.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class Partner
    {
        [DMSerialization(Recurse = true)]
        public IList<QualifiedBusinessIncomeDeduction> QbidWorksheets { get; set; } = new List<QualifiedBusinessIncomeDeduction>();

        /// <summary>The QBI deduction as the user enters it.</summary>
        [DMSerialization]
        public decimal QualifiedBusinessIncomeDeduction { get; set; }
    }
}
