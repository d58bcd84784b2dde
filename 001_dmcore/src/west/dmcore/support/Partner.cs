using System;
using System.Collections.Generic;
using System.Linq;
using west.tax;
using west.tax.us;
using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// One of the two partners of a support case. Amounts are annual.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class Partner
    {
        [DMSerialization(Recurse = true)]
        public IList<QualifiedBusinessIncomeDeduction> QbidWorksheets { get; set; } = new List<QualifiedBusinessIncomeDeduction>();

        /// <summary>The QBI deduction as the user enters it.</summary>
        [DMSerialization]
        public decimal QualifiedBusinessIncomeDeduction { get; set; }

        [DMSerialization(Recurse = true)]
        public Person NewSpouse { get; set; } = new Person();

        /// <summary>The relationship with the new spouse, whose children are this partner's stepchildren.</summary>
        [DMSerialization(Recurse = true)]
        public PersonalRelationship NewRelationship { get; set; } = new PersonalRelationship();

        /// <summary>The partner's own children outside the case, by name; they are dependents for tax.</summary>
        [DMSerialization(Recurse = true)]
        public IDictionary<string, Child> Children { get; set; } = new Dictionary<string, Child>();

        /// <summary>Other children living with the partner, for the hardship deduction.</summary>
        [DMSerialization(Recurse = true)]
        public IList<Child> HardshipChildren { get; set; } = new List<Child>();

        [DMSerialization(Recurse = true)]
        public IList<PerChildExpenses> PerChildExpenses { get; set; } = new List<PerChildExpenses>();

        [DMSerialization(Recurse = true)]
        public Payer PrimaryPayer { get; set; } = new Payer();

        [DMSerialization(Recurse = true)]
        public BonusReportSettings BonusReportSettings { get; set; } = new BonusReportSettings();

        [DMSerialization]
        public decimal Wages { get; set; }

        /// <summary>Health insurance paid from wages before tax.</summary>
        [DMSerialization]
        public decimal HealthInsurancePreTaxWageDed { get; set; }

        /// <summary>Retirement contributions the job requires, taken from wages before tax.</summary>
        [DMSerialization]
        public decimal MandatoryRetirementContributions { get; set; }

        /// <summary>Retirement contributions the job requires, taken from wages after tax.</summary>
        [DMSerialization]
        public decimal NonQualMandatoryRetirementContributions { get; set; }

        /// <summary>Retirement contributions of the partner's choice, taken from wages before tax.</summary>
        [DMSerialization]
        public decimal VoluntaryRetirement { get; set; }

        [DMSerialization]
        public decimal RequiredUnionDues { get; set; }

        [DMSerialization]
        public decimal SelfEmployedHealthInsuranceDeduction { get; set; }

        /// <summary>Other federal adjustments to income.</summary>
        [DMSerialization]
        public decimal TotalAdjustments { get; set; }

        /// <summary>The domestic production activities deduction, an adjustment before 2018.</summary>
        [DMSerialization]
        public decimal DomesticProductionDed { get; set; }

        /// <summary>California's own adjustment, subtracted from federal AGI.</summary>
        [DMSerialization]
        public decimal CaAdjustmentToAgi { get; set; }

        /// <summary>Elective pass-through entity tax paid, a further California adjustment.</summary>
        [DMSerialization]
        public decimal ElectivePtePayment { get; set; }

        [DMSerialization]
        public bool IncludeMinWagesOnReport { get; set; }

        /// <summary>With it the calculation counts the exemptions; without, PersonalExemptions.</summary>
        [DMSerialization]
        public bool AutoExemptionMode { get; set; } = true;

        [DMSerialization]
        public int PersonalExemptions { get; set; }

        [DMSerialization]
        public int SuperExemptions { get; set; }

        [DMSerialization]
        public decimal SuperOtherTaxableIncome { get; set; }

        [DMSerialization]
        public decimal SuperNontaxableIncome { get; set; }

        [DMSerialization]
        public decimal SuperHealthInsurance { get; set; }

        [DMSerialization]
        public decimal SuperMandatoryRetirementContributions { get; set; }

        [DMSerialization]
        public decimal SuperOtherGuidelineDeductions { get; set; }

        [DMSerialization]
        public decimal SuperItemizedDeductions { get; set; }

        [DMSerialization]
        public decimal SuperAmtInfo { get; set; }

        [DMSerialization]
        public double HardshipChildrenFactor { get; set; }

        [DMSerialization]
        public decimal Addons { get; set; }

        [DMSerialization]
        public decimal ChildCareAddons { get; set; }

        [DMSerialization]
        public decimal TravelAddons { get; set; }

        [DMSerialization]
        public decimal UninsuredHealthAddons { get; set; }

        /// <summary>Federal AGI found by the calculation that made this result partner.</summary>
        public decimal Agi { get; private set; }

        /// <summary>The last day of the tax year of the calculation that made this result partner.</summary>
        private DateTime lastDayOfTaxYear;

        /// <summary>
        /// The child care credit for a child who qualifies for it on the last day of the tax year:
        /// the amount entered, else the expenses at the rate for Agi.
        /// </summary>
        public decimal GetAvailableChildCareCredit(Child child)
        {
            var expenses = PerChildExpenses.FirstOrDefault(e => e.Child == child);
            if (expenses == null || !MasterTaxCalculator.Qualifies(child.EnableChildCareCredit, child, UsTaxTable.CareCreditAgeLimit, lastDayOfTaxYear))
            {
                return 0M;
            }

            return expenses.ChildCareCredit ?? UsTaxTable.ChildCareCredit(expenses.ChildCareExpenses, Agi);
        }

        /// <summary>
        /// The calculation's own partner: this partner's figures and lists, its AGI, its own payer
        /// and no new spouse set up.
        /// </summary>
        internal Partner ForResults(decimal agi, DateTime lastDayOfTaxYear)
        {
            var result = (Partner)MemberwiseClone();
            result.Agi = agi;
            result.lastDayOfTaxYear = lastDayOfTaxYear;
            result.NewSpouse = new Person();
            result.NewRelationship = new PersonalRelationship();
            result.PrimaryPayer = new Payer { PartnerSupportPaidOther = PrimaryPayer.PartnerSupportPaidOther };
            return result;
        }
    }
}
