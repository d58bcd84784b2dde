/*
 * Computes a partner's federal figures in one pass: Compute looks up the year's UsTaxTable,
 * derives AGI from wages, then taxable income, bracket tax, credits and payroll taxes, and stores
 * each in a property that TaxLiability combines. MasterTaxCalculator calls Compute with an already
 * resolved status, then reads Agi to start the California figures, so every property stays zero
 * until Compute has run.
 */
using System;
using System.Linq;
using west.support;

namespace west.tax.us
{
    /// <summary>
    /// A partner's federal income tax (form 1040) and employee social security and Medicare tax.
    /// </summary>
    public class UsTaxPackage
    {
        public int Year { get; private set; }

        public FilingStatus FilingStatus { get; private set; }

        public decimal Agi { get; private set; }

        public decimal TaxableIncome { get; private set; }

        public decimal IncomeTax { get; private set; }

        /// <summary>Child tax and child care credits, no more than the income tax.</summary>
        public decimal Credits { get; private set; }

        public decimal SocialSecurityTax { get; private set; }

        public decimal MedicareTax { get; private set; }

        public decimal TaxLiability
        {
            get { return IncomeTax - Credits + SocialSecurityTax + MedicareTax; }
        }

        /// <param name="status">A status resolved to Single, joint, separate or head of household.</param>
        /// <param name="careExpenses">Child care expenses of the qualifying children, each within its limit.</param>
        /// <param name="enteredCareCredits">Child care credits the user entered for other qualifying children.</param>
        internal void Compute(int year, FilingStatus status, Partner partner, bool supportPaidIsDeductible, int dependents, int childTaxCreditChildren, decimal careExpenses, decimal enteredCareCredits)
        {
            // For throws ArgumentException for a year with no table, before any property is set.
            var table = UsTaxTable.For(year);
            int index = UsTaxTable.Index(status);
            Year = year;
            FilingStatus = status;

            // Wages less pre-tax health insurance, floored at zero; this is both the payroll-tax
            // base and the start of AGI.
            decimal ficaWages = Math.Max(0M, partner.Wages - partner.HealthInsurancePreTaxWageDed);
            Agi = ficaWages - partner.MandatoryRetirementContributions - partner.VoluntaryRetirement
                - partner.SelfEmployedHealthInsuranceDeduction - partner.TotalAdjustments
                - (year < 2018 ? partner.DomesticProductionDed : 0M)
                - (supportPaidIsDeductible ? partner.PrimaryPayer.PartnerSupportPaidOther : 0M);

            // Automatic mode counts the filer, a spouse on a joint return and each dependent, so
            // joint with two dependents gives 4; the 2019 and 2020 tables set no
            // PersonalExemption, so exemptions reduce nothing there.
            int exemptions = partner.AutoExemptionMode
                ? 1 + (status == FilingStatus.MarriedFilingJointly ? 1 : 0) + dependents
                : partner.PersonalExemptions;
            // A positive entered deduction wins over the worksheets; before 2018 there is none.
            decimal qbid = year < 2018 ? 0M
                : partner.QualifiedBusinessIncomeDeduction > 0M ? partner.QualifiedBusinessIncomeDeduction
                : partner.QbidWorksheets.Sum(w => w.TotalQbi);
            TaxableIncome = Math.Max(0M, Agi - table.StandardDeductions[index] - exemptions * table.PersonalExemption - qbid);
            IncomeTax = table.IncomeTax(TaxableIncome, status);

            // The credit falls by 50 for each started 1,000 over the threshold: single in 2019
            // with AGI 201,500 gives ceil(1.5) = 2 steps, 100 off.
            decimal phaseOut = 50M * Math.Ceiling(Math.Max(0M, Agi - table.ChildTaxCreditPhaseOut[index]) / 1000M);
            decimal childTaxCredit = Math.Max(0M, childTaxCreditChildren * table.ChildTaxCredit - phaseOut);
            // The 6,000 overall cap is passed as the limit too, so the per-child cap is not
            // reapplied; at AGI 20,000 the steps are ceil(5,000 / 2,000) = 3, the rate 32%, and
            // 6,000 of expenses gives 1,920.
            decimal careCredit = UsTaxTable.ChildCareCredit(Math.Min(careExpenses, UsTaxTable.CareExpenseLimit), Agi, UsTaxTable.CareExpenseLimit);
            // All credits together are capped at the income tax, so they never turn it negative.
            Credits = Math.Min(IncomeTax, childTaxCredit + careCredit + enteredCareCredits);

            // Only wages up to the year's base are taxed: 132,900 in 2019.
            SocialSecurityTax = Math.Min(ficaWages, table.SocialSecurityWageBase) * UsTaxTable.SocialSecurityRate;
            MedicareTax = ficaWages * UsTaxTable.MedicareRate
                + Math.Max(0M, ficaWages - UsTaxTable.AdditionalMedicareThreshold(status)) * UsTaxTable.AdditionalMedicareRate;
        }
    }
}
