/*
 * Wraps one Partner of a case for reports and keeps a back-reference to the SupportCaseComposite
 * that created it. The case, the target period and the guideline children are read through that
 * reference on every access. Money amounts come in families, where each member reads and writes
 * the same stored field on Partner through PeriodUtil in its own period, so setting any one
 * changes what all its siblings return. Custody is worked out by comparing each child's
 * CustodianIsP2 flag with whether the wrapped partner is the case's P2. Child lists are rebuilt on
 * each read.
 */
using System.Collections.Generic;
using System.Linq;
using west.support;
using west.support.util;
using west.util;

namespace west.reports
{
    /// <summary>
    /// A partner as reports and forms see it. Each amount is the partner's annual amount shown in
    /// a period: unprefixed in the target period, Primary in the case's display period, or in the
    /// period its name gives.
    /// </summary>
    public class PartnerComposite
    {
        /// <summary>
        /// Shared with the other partner's composite; its TargetPeriod decides the period of every
        /// unprefixed amount here, so changing it on the case composite changes these values
        /// without touching Partner.
        /// </summary>
        private readonly SupportCaseComposite supportCase;

        /// <summary>
        /// SupportCaseComposite calls this from its own constructor before p2 is assigned, so
        /// reading the other partner through supportCase here would see null; only the arguments
        /// are stored.
        /// </summary>
        public PartnerComposite(Partner partner, SupportCaseComposite supportCase)
        {
            Partner = partner;
            this.supportCase = supportCase;
        }

        public Partner Partner { get; private set; }

        /// <summary>
        /// Read from the case composite on each access, where it defaults to Monthly; there is no
        /// setter here, so one period applies to both partners.
        /// </summary>
        public TimePeriod TargetPeriod
        {
            get { return supportCase.TargetPeriod; }
        }

        /// <summary>
        /// Comes from the stored case, not from the composite, and drives only the Primary-prefixed
        /// amounts; it is independent of TargetPeriod.
        /// </summary>
        private TimePeriod DisplayPeriod
        {
            get { return supportCase.SupportCase.DisplayPeriod; }
        }

        public Person NewSpouse
        {
            get { return Partner.NewSpouse; }
        }

        public IList<ChildComposite> StepChildren
        {
            // Each read builds a new list of new wrappers, so adding to or removing from the
            // returned list leaves the case unchanged; SupportCaseComposite.AddStepChild and
            // RemoveStepChild change it.
            get { return Partner.NewRelationship.StepChildren.Select(c => new ChildComposite(c, supportCase)).ToList(); }
        }

        public IList<PerChildExpenses> PerChildExpenses
        {
            // Handed out as the partner exposes them, with no period conversion, unlike
            // PerChildExpensesComposite, which shows the amounts in the target period.
            get { return Partner.PerChildExpenses; }
        }

        public IList<Child> HardshipChildren
        {
            get { return Partner.HardshipChildren; }
        }

        public BonusReportSettings BonusReportSettings
        {
            get { return Partner.BonusReportSettings; }
        }

        /// <summary>The settings the partner's bonus report runs with.</summary>
        public BonusReportSettings EffectiveBonusReportSettings
        {
            get { return Partner.BonusReportSettings; }
        }

        /// <summary>Percent of the time each guideline child spends with this partner.</summary>
        public IDictionary<Child, decimal> PerChildTimeShare
        {
            // Built anew on each read over guideline children only, so writing to the dictionary
            // changes nothing. Example: a child with CustodianIsP2 true and TimeWithNcp 20 maps to
            // 80 in P2's composite and 20 in P1's, so for a case's p1 and p2 the entries for one
            // child sum to 100.
            get { return supportCase.SupportCase.PrimaryRelationship.Children.ToDictionary(c => c, c => IsCustodianOf(c) ? 100M - c.TimeWithNcp : c.TimeWithNcp); }
        }

        /// <summary>
        /// Percent of the time that the guideline children in the other partner's custody spend
        /// with this partner, at most ChildComposite.MaxTimeWithNcp; setting it sets each child's.
        /// </summary>
        public decimal TimeWithNcKids
        {
            get
            {
                // Taken once so the count and the average see the same children; with no children
                // Average would throw InvalidOperationException, hence the 0. Children at 20 and
                // 30 give 25.
                var children = NoncustodialChildren.ToList();
                return children.Count == 0 ? 0M : children.Average(c => c.TimeWithNcp);
            }

            set
            {
                // Each value goes through ChildComposite.TimeWithNcp, which caps it at
                // MaxTimeWithNcp: setting 70 stores 50 on every such child, and the getter then
                // returns 50. With no noncustodial children the set does nothing.
                foreach (var child in NoncustodialChildren)
                {
                    child.TimeWithNcp = value;
                }
            }
        }

        /// <summary>Support paid out in the target period: to others, and the guideline child support found by a calculation.</summary>
        public decimal TotalSupportPaidOut
        {
            // The two annual amounts are added first and converted once, into the target period;
            // there is no setter.
            get { return PeriodUtil.FromAnnual(Partner.PrimaryPayer.PartnerSupportPaidOther + Partner.PrimaryPayer.ChildSupportPaid, TargetPeriod); }
        }

        public decimal PartnerSupportPaidOther
        {
            get { return PeriodUtil.FromAnnual(Partner.PrimaryPayer.PartnerSupportPaidOther, TargetPeriod); }
            // Writes the same stored field that TotalSupportPaidOut reads, so setting this also
            // changes the total.
            set { Partner.PrimaryPayer.PartnerSupportPaidOther = PeriodUtil.ToAnnual(value, TargetPeriod); }
        }

        /// <summary>The whole California adjustment: the partner's own plus the elective pass-through entity tax.</summary>
        public decimal ParentCaAdjustmentToAgi
        {
            get { return CaAdjustmentToAgi + ElectivePtePayment; }
            // Only the partner's own part is stored: with an ElectivePtePayment of 300, setting
            // 1000 stores 700 as CaAdjustmentToAgi, and the getter returns 700 + 300 = 1000. Set
            // ElectivePtePayment first; changing it later moves this total while CaAdjustmentToAgi
            // stays.
            set { CaAdjustmentToAgi = value - ElectivePtePayment; }
        }

        /// <summary>
        /// Flags, counts and the factor pass straight through, with no period conversion.
        /// </summary>
        public bool IncludeMinWagesOnReport { get => Partner.IncludeMinWagesOnReport; set => Partner.IncludeMinWagesOnReport = value; }
        public bool AutoExemptionMode { get => Partner.AutoExemptionMode; set => Partner.AutoExemptionMode = value; }
        public int PersonalExemptions { get => Partner.PersonalExemptions; set => Partner.PersonalExemptions = value; }
        public int SuperExemptions { get => Partner.SuperExemptions; set => Partner.SuperExemptions = value; }
        public double HardshipChildrenFactor { get => Partner.HardshipChildrenFactor; set => Partner.HardshipChildrenFactor = value; }

        /// <summary>
        /// The next six properties read and write this same annual field, in the display period and
        /// in fixed periods.
        /// </summary>
        public decimal SelfEmployedHealthInsuranceDeduction { get => PeriodUtil.FromAnnual(Partner.SelfEmployedHealthInsuranceDeduction, TargetPeriod); set => Partner.SelfEmployedHealthInsuranceDeduction = PeriodUtil.ToAnnual(value, TargetPeriod); }
        /// <summary>
        /// Shows a different number from the unprefixed property for the same stored value whenever
        /// DisplayPeriod differs from TargetPeriod.
        /// </summary>
        public decimal PrimarySelfEmployedHealthInsuranceDeduction { get => PeriodUtil.FromAnnual(Partner.SelfEmployedHealthInsuranceDeduction, DisplayPeriod); set => Partner.SelfEmployedHealthInsuranceDeduction = PeriodUtil.ToAnnual(value, DisplayPeriod); }
        public decimal AnnualSelfEmployedHealthInsuranceDeduction { get => PeriodUtil.FromAnnual(Partner.SelfEmployedHealthInsuranceDeduction, TimePeriod.Yearly); set => Partner.SelfEmployedHealthInsuranceDeduction = PeriodUtil.ToAnnual(value, TimePeriod.Yearly); }
        public decimal MonthlySelfEmployedHealthInsuranceDeduction { get => PeriodUtil.FromAnnual(Partner.SelfEmployedHealthInsuranceDeduction, TimePeriod.Monthly); set => Partner.SelfEmployedHealthInsuranceDeduction = PeriodUtil.ToAnnual(value, TimePeriod.Monthly); }
        public decimal SemiMonthlySelfEmployedHealthInsuranceDeduction { get => PeriodUtil.FromAnnual(Partner.SelfEmployedHealthInsuranceDeduction, TimePeriod.Semi_monthly); set => Partner.SelfEmployedHealthInsuranceDeduction = PeriodUtil.ToAnnual(value, TimePeriod.Semi_monthly); }
        public decimal BiWeeklySelfEmployedHealthInsuranceDeduction { get => PeriodUtil.FromAnnual(Partner.SelfEmployedHealthInsuranceDeduction, TimePeriod.Bi_weekly); set => Partner.SelfEmployedHealthInsuranceDeduction = PeriodUtil.ToAnnual(value, TimePeriod.Bi_weekly); }
        public decimal WeeklySelfEmployedHealthInsuranceDeduction { get => PeriodUtil.FromAnnual(Partner.SelfEmployedHealthInsuranceDeduction, TimePeriod.Weekly); set => Partner.SelfEmployedHealthInsuranceDeduction = PeriodUtil.ToAnnual(value, TimePeriod.Weekly); }
        /// <summary>
        /// This field is offered here only in the four fixed sub-annual periods, monthly to weekly.
        /// </summary>
        public decimal MonthlyHealthInsurancePreTaxWageDed { get => PeriodUtil.FromAnnual(Partner.HealthInsurancePreTaxWageDed, TimePeriod.Monthly); set => Partner.HealthInsurancePreTaxWageDed = PeriodUtil.ToAnnual(value, TimePeriod.Monthly); }
        public decimal SemiMonthlyHealthInsurancePreTaxWageDed { get => PeriodUtil.FromAnnual(Partner.HealthInsurancePreTaxWageDed, TimePeriod.Semi_monthly); set => Partner.HealthInsurancePreTaxWageDed = PeriodUtil.ToAnnual(value, TimePeriod.Semi_monthly); }
        public decimal BiWeeklyHealthInsurancePreTaxWageDed { get => PeriodUtil.FromAnnual(Partner.HealthInsurancePreTaxWageDed, TimePeriod.Bi_weekly); set => Partner.HealthInsurancePreTaxWageDed = PeriodUtil.ToAnnual(value, TimePeriod.Bi_weekly); }
        public decimal WeeklyHealthInsurancePreTaxWageDed { get => PeriodUtil.FromAnnual(Partner.HealthInsurancePreTaxWageDed, TimePeriod.Weekly); set => Partner.HealthInsurancePreTaxWageDed = PeriodUtil.ToAnnual(value, TimePeriod.Weekly); }
        /// <summary>
        /// All five union-dues properties share Partner.RequiredUnionDues.
        /// </summary>
        public decimal AnnualRequiredUnionDues { get => PeriodUtil.FromAnnual(Partner.RequiredUnionDues, TimePeriod.Yearly); set => Partner.RequiredUnionDues = PeriodUtil.ToAnnual(value, TimePeriod.Yearly); }
        public decimal MonthlyRequiredUnionDues { get => PeriodUtil.FromAnnual(Partner.RequiredUnionDues, TimePeriod.Monthly); set => Partner.RequiredUnionDues = PeriodUtil.ToAnnual(value, TimePeriod.Monthly); }
        public decimal SemiMonthlyRequiredUnionDues { get => PeriodUtil.FromAnnual(Partner.RequiredUnionDues, TimePeriod.Semi_monthly); set => Partner.RequiredUnionDues = PeriodUtil.ToAnnual(value, TimePeriod.Semi_monthly); }
        public decimal BiWeeklyRequiredUnionDues { get => PeriodUtil.FromAnnual(Partner.RequiredUnionDues, TimePeriod.Bi_weekly); set => Partner.RequiredUnionDues = PeriodUtil.ToAnnual(value, TimePeriod.Bi_weekly); }
        public decimal WeeklyRequiredUnionDues { get => PeriodUtil.FromAnnual(Partner.RequiredUnionDues, TimePeriod.Weekly); set => Partner.RequiredUnionDues = PeriodUtil.ToAnnual(value, TimePeriod.Weekly); }
        /// <summary>
        /// The full family: target, display, annual and the four fixed periods, all over one stored
        /// field.
        /// </summary>
        public decimal MandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.MandatoryRetirementContributions, TargetPeriod); set => Partner.MandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal PrimaryMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.MandatoryRetirementContributions, DisplayPeriod); set => Partner.MandatoryRetirementContributions = PeriodUtil.ToAnnual(value, DisplayPeriod); }
        public decimal AnnualMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.MandatoryRetirementContributions, TimePeriod.Yearly); set => Partner.MandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Yearly); }
        public decimal MonthlyMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.MandatoryRetirementContributions, TimePeriod.Monthly); set => Partner.MandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Monthly); }
        public decimal SemiMonthlyMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.MandatoryRetirementContributions, TimePeriod.Semi_monthly); set => Partner.MandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Semi_monthly); }
        public decimal BiWeeklyMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.MandatoryRetirementContributions, TimePeriod.Bi_weekly); set => Partner.MandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Bi_weekly); }
        public decimal WeeklyMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.MandatoryRetirementContributions, TimePeriod.Weekly); set => Partner.MandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Weekly); }
        /// <summary>
        /// A stored field separate from MandatoryRetirementContributions, so setting one family
        /// leaves the other unchanged.
        /// </summary>
        public decimal NonQualMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.NonQualMandatoryRetirementContributions, TargetPeriod); set => Partner.NonQualMandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal PrimaryNonQualMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.NonQualMandatoryRetirementContributions, DisplayPeriod); set => Partner.NonQualMandatoryRetirementContributions = PeriodUtil.ToAnnual(value, DisplayPeriod); }
        public decimal AnnualNonQualMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.NonQualMandatoryRetirementContributions, TimePeriod.Yearly); set => Partner.NonQualMandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Yearly); }
        public decimal MonthlyNonQualMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.NonQualMandatoryRetirementContributions, TimePeriod.Monthly); set => Partner.NonQualMandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Monthly); }
        public decimal SemiMonthlyNonQualMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.NonQualMandatoryRetirementContributions, TimePeriod.Semi_monthly); set => Partner.NonQualMandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Semi_monthly); }
        public decimal BiWeeklyNonQualMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.NonQualMandatoryRetirementContributions, TimePeriod.Bi_weekly); set => Partner.NonQualMandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Bi_weekly); }
        public decimal WeeklyNonQualMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.NonQualMandatoryRetirementContributions, TimePeriod.Weekly); set => Partner.NonQualMandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TimePeriod.Weekly); }
        /// <summary>
        /// Offered in the display period and the four fixed periods only.
        /// </summary>
        public decimal PrimaryVoluntaryRetirement { get => PeriodUtil.FromAnnual(Partner.VoluntaryRetirement, DisplayPeriod); set => Partner.VoluntaryRetirement = PeriodUtil.ToAnnual(value, DisplayPeriod); }
        public decimal MonthlyVoluntaryRetirement { get => PeriodUtil.FromAnnual(Partner.VoluntaryRetirement, TimePeriod.Monthly); set => Partner.VoluntaryRetirement = PeriodUtil.ToAnnual(value, TimePeriod.Monthly); }
        public decimal SemiMonthlyVoluntaryRetirement { get => PeriodUtil.FromAnnual(Partner.VoluntaryRetirement, TimePeriod.Semi_monthly); set => Partner.VoluntaryRetirement = PeriodUtil.ToAnnual(value, TimePeriod.Semi_monthly); }
        public decimal BiWeeklyVoluntaryRetirement { get => PeriodUtil.FromAnnual(Partner.VoluntaryRetirement, TimePeriod.Bi_weekly); set => Partner.VoluntaryRetirement = PeriodUtil.ToAnnual(value, TimePeriod.Bi_weekly); }
        public decimal WeeklyVoluntaryRetirement { get => PeriodUtil.FromAnnual(Partner.VoluntaryRetirement, TimePeriod.Weekly); set => Partner.VoluntaryRetirement = PeriodUtil.ToAnnual(value, TimePeriod.Weekly); }
        /// <summary>
        /// From here on each field has only its target-period form. TotalAdjustments is a stored
        /// field that can be set like the rest; it is not summed from the neighbouring properties.
        /// </summary>
        public decimal TotalAdjustments { get => PeriodUtil.FromAnnual(Partner.TotalAdjustments, TargetPeriod); set => Partner.TotalAdjustments = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal DomesticProductionDed { get => PeriodUtil.FromAnnual(Partner.DomesticProductionDed, TargetPeriod); set => Partner.DomesticProductionDed = PeriodUtil.ToAnnual(value, TargetPeriod); }
        /// <summary>
        /// The partner's own part of ParentCaAdjustmentToAgi; setting it leaves ElectivePtePayment
        /// alone, so the total moves by the same amount.
        /// </summary>
        public decimal CaAdjustmentToAgi { get => PeriodUtil.FromAnnual(Partner.CaAdjustmentToAgi, TargetPeriod); set => Partner.CaAdjustmentToAgi = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal ElectivePtePayment { get => PeriodUtil.FromAnnual(Partner.ElectivePtePayment, TargetPeriod); set => Partner.ElectivePtePayment = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal SuperOtherTaxableIncome { get => PeriodUtil.FromAnnual(Partner.SuperOtherTaxableIncome, TargetPeriod); set => Partner.SuperOtherTaxableIncome = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal SuperNontaxableIncome { get => PeriodUtil.FromAnnual(Partner.SuperNontaxableIncome, TargetPeriod); set => Partner.SuperNontaxableIncome = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal SuperHealthInsurance { get => PeriodUtil.FromAnnual(Partner.SuperHealthInsurance, TargetPeriod); set => Partner.SuperHealthInsurance = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal SuperMandatoryRetirementContributions { get => PeriodUtil.FromAnnual(Partner.SuperMandatoryRetirementContributions, TargetPeriod); set => Partner.SuperMandatoryRetirementContributions = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal SuperOtherGuidelineDeductions { get => PeriodUtil.FromAnnual(Partner.SuperOtherGuidelineDeductions, TargetPeriod); set => Partner.SuperOtherGuidelineDeductions = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal SuperItemizedDeductions { get => PeriodUtil.FromAnnual(Partner.SuperItemizedDeductions, TargetPeriod); set => Partner.SuperItemizedDeductions = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal SuperAmtInfo { get => PeriodUtil.FromAnnual(Partner.SuperAmtInfo, TargetPeriod); set => Partner.SuperAmtInfo = PeriodUtil.ToAnnual(value, TargetPeriod); }
        /// <summary>
        /// Addons is its own stored field and is not computed here from ChildCareAddons,
        /// TravelAddons and UninsuredHealthAddons.
        /// </summary>
        public decimal Addons { get => PeriodUtil.FromAnnual(Partner.Addons, TargetPeriod); set => Partner.Addons = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal ChildCareAddons { get => PeriodUtil.FromAnnual(Partner.ChildCareAddons, TargetPeriod); set => Partner.ChildCareAddons = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal TravelAddons { get => PeriodUtil.FromAnnual(Partner.TravelAddons, TargetPeriod); set => Partner.TravelAddons = PeriodUtil.ToAnnual(value, TargetPeriod); }
        public decimal UninsuredHealthAddons { get => PeriodUtil.FromAnnual(Partner.UninsuredHealthAddons, TargetPeriod); set => Partner.UninsuredHealthAddons = PeriodUtil.ToAnnual(value, TargetPeriod); }

        private IEnumerable<ChildComposite> NoncustodialChildren
        {
            // Goes through supportCase.Children, so only guideline children count and stepchildren
            // never do. The wrappers are new on each read, but writes through them land on the
            // shared Child objects and persist.
            get { return supportCase.Children.Values.Where(c => !IsCustodianOf(c.Child)); }
        }

        private bool IsCustodianOf(Child child)
        {
            // P2's composite is custodian of children with CustodianIsP2 true: that gives true ==
            // true for P2 and true == false for P1. The case's P2 is read at call time, so a
            // partner that is not the current P2 is treated as P1.
            return child.CustodianIsP2 == (Partner == supportCase.SupportCase.P2);
        }
    }
}
