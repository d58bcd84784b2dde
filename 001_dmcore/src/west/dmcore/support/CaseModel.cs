using System;
using west.tax;

namespace west.support
{
    /// <summary>
    /// Calculates a support case: each partner's taxes and net disposable income and, unless the
    /// model computes taxes only, guideline child support.
    /// </summary>
    public class CaseModel
    {
        public SupportCase SupportCase { get; set; } = new SupportCase();

        public bool TaxesOnly { get; private set; }

        /// <summary>The last calculation's results; null before the first.</summary>
        public CaseResults Results { get; private set; }

        public static CaseModel GetTaxesOnlyModel()
        {
            return new CaseModel { TaxesOnly = true };
        }

        public void Calculate()
        {
            var calculator = new MasterTaxCalculator();
            var p1 = Finances(calculator, SupportCase.P1);
            var p2 = Finances(calculator, SupportCase.P2);
            if (!TaxesOnly && SupportCase.IncludeChildSupport)
            {
                decimal support = GuidelineChildSupport.AnnualP1ToP2(SupportCase, p1.NetDisposableIncome, p2.NetDisposableIncome);
                (support > 0M ? p1 : p2).Partner.PrimaryPayer.ChildSupportPaid = Math.Abs(support);
            }

            Results = new CaseResults { Finances = new CaseFinances { P1Finances = p1, P2Finances = p2 } };
        }

        /// <summary>
        /// Net disposable income (Family Code section 4059): gross income less taxes, mandatory
        /// retirement, health insurance, required union dues and support paid to others.
        /// </summary>
        private PartnerFinances Finances(MasterTaxCalculator calculator, Partner partner)
        {
            var package = calculator.Calculate(SupportCase, partner);
            return new PartnerFinances
            {
                Partner = partner.ForResults(package.UsTaxPackage.Agi, new DateTime(SupportCase.Year, 12, 31)),
                TaxPackage = package,
                NetDisposableIncome = partner.Wages - package.TaxLiability
                    - partner.MandatoryRetirementContributions - partner.NonQualMandatoryRetirementContributions
                    - partner.HealthInsurancePreTaxWageDed - partner.SelfEmployedHealthInsuranceDeduction
                    - partner.RequiredUnionDues - partner.PrimaryPayer.PartnerSupportPaidOther
            };
        }
    }

    public class CaseResults
    {
        public CaseFinances Finances { get; set; }
    }

    public class CaseFinances
    {
        public PartnerFinances P1Finances { get; set; }

        public PartnerFinances P2Finances { get; set; }
    }

    /// <summary>
    /// A partner's calculated figures; amounts are annual.
    /// </summary>
    public class PartnerFinances
    {
        /// <summary>The calculation's own partner, which carries the support it pays.</summary>
        public Partner Partner { get; set; }

        public MasterTaxPackage TaxPackage { get; set; }

        public decimal NetDisposableIncome { get; set; }
    }
}
