/*
 * Holds a partner's federal and California packages, as MasterTaxCalculator fills them, and adds
 * their liabilities; Clone copies references only, so the copy shares both packages.
 */
using west.tax.state.ca.y2019;
using west.tax.us;

namespace west.tax
{
    /// <summary>
    /// A partner's federal and California tax packages.
    /// </summary>
    public class MasterTaxPackage
    {
        public UsTaxPackage UsTaxPackage { get; set; }

        public CaTaxPackage2019 StateTaxPackage { get; set; }

        public decimal TaxLiability
        {
            get { return UsTaxPackage.TaxLiability + StateTaxPackage.TaxLiability; }
        }

        public MasterTaxPackage Clone()
        {
            return (MasterTaxPackage)MemberwiseClone();
        }
    }
}
