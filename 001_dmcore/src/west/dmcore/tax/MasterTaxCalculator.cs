using System;
using System.Linq;
using west.support;
using west.tax.state.ca.y2019;
using west.tax.us;

namespace west.tax
{
    /// <summary>
    /// Computes a partner's federal and California taxes for the case's year. The partner's
    /// dependents are the partner's own children and the guideline children in the partner's
    /// custody; stepchildren count only for the credits they qualify for.
    /// </summary>
    public class MasterTaxCalculator
    {
        public MasterTaxPackage Calculate(SupportCase supportCase, Partner partner)
        {
            var settings = supportCase.SettingsOf(partner);
            bool isP2 = partner == supportCase.P2;
            var dependents = partner.Children.Values
                .Concat(supportCase.PrimaryRelationship.Children.Where(c => c.CustodianIsP2 == isP2))
                .ToList();
            var creditChildren = dependents.Concat(partner.NewRelationship.StepChildren).ToList();
            var lastDay = new DateTime(supportCase.Year, 12, 31);

            var careChildren = creditChildren.Where(c => Qualifies(c.EnableChildCareCredit, c, UsTaxTable.CareCreditAgeLimit, lastDay));
            var careExpenses = partner.PerChildExpenses.Where(e => careChildren.Contains(e.Child)).ToList();

            var package = new MasterTaxPackage { UsTaxPackage = new UsTaxPackage(), StateTaxPackage = new CaTaxPackage2019(supportCase.Year) };
            package.UsTaxPackage.Compute(
                supportCase.Year,
                Resolve(settings.FilingStatus, supportCase.IsRdp, dependents.Count),
                partner,
                settings.DpSupportPaidIsDeductible != 0,
                dependents.Count,
                creditChildren.Count(c => Qualifies(c.EnableChildTaxCredit, c, UsTaxTable.ChildTaxCreditAgeLimit, lastDay)),
                careExpenses.Where(e => e.ChildCareCredit == null).Sum(e => Math.Min(e.ChildCareExpenses, UsTaxTable.CareExpenseLimitPerChild)),
                careExpenses.Sum(e => e.ChildCareCredit ?? 0M));
            package.StateTaxPackage.Compute(
                Resolve(settings.FilingStatus, false, dependents.Count),
                package.UsTaxPackage.Agi - partner.CaAdjustmentToAgi - partner.ElectivePtePayment,
                dependents.Count,
                partner.Wages - partner.HealthInsurancePreTaxWageDed);
            return package;
        }

        /// <summary>
        /// Other becomes Single, or Head of household with dependents; so does a joint return that
        /// is not allowed, as for registered domestic partners on the federal return.
        /// </summary>
        private static FilingStatus Resolve(FilingStatus chosen, bool jointNotAllowed, int dependents)
        {
            if (chosen == FilingStatus.Other || (chosen == FilingStatus.MarriedFilingJointly && jointNotAllowed))
            {
                return dependents > 0 ? FilingStatus.HeadOfHousehold : FilingStatus.Single;
            }

            return chosen;
        }

        internal static bool Qualifies(CreditQualificationMode mode, Child child, int ageLimit, DateTime lastDay)
        {
            return mode == CreditQualificationMode.AlwaysQualified
                || (mode == CreditQualificationMode.ByRules && child.GetAgeAsOf(lastDay) < ageLimit);
        }
    }
}
