using System.Linq;
using west.support;
using west.support.util;
using west.tax;
using west.tax.us;
using west.util;

namespace west.reports
{
    /// <summary>
    /// A partner's expenses for one child, shown in the case composite's target period.
    /// </summary>
    public class PerChildExpensesComposite
    {
        private readonly SupportCaseComposite supportCase;
        private readonly PerChildExpenses expenses;

        public PerChildExpensesComposite(SupportCaseComposite supportCase, PerChildExpenses expenses)
        {
            this.supportCase = supportCase;
            this.expenses = expenses;
        }

        public Child Child
        {
            get { return expenses.Child; }
        }

        public TimePeriod TargetPeriod
        {
            get { return supportCase.TargetPeriod; }
        }

        public decimal ChildCareExpenses
        {
            get { return PeriodUtil.FromAnnual(expenses.ChildCareExpenses, TargetPeriod); }
            set { expenses.ChildCareExpenses = PeriodUtil.ToAnnual(value, TargetPeriod); }
        }

        public decimal UninsHealthExpenses
        {
            get { return PeriodUtil.FromAnnual(expenses.UninsHealthExpenses, TargetPeriod); }
            set { expenses.UninsHealthExpenses = PeriodUtil.ToAnnual(value, TargetPeriod); }
        }

        public decimal TravelExpenses
        {
            get { return PeriodUtil.FromAnnual(expenses.TravelExpenses, TargetPeriod); }
            set { expenses.TravelExpenses = PeriodUtil.ToAnnual(value, TargetPeriod); }
        }

        public decimal TotalExpeses
        {
            get { return ChildCareExpenses + UninsHealthExpenses + TravelExpenses; }
        }

        /// <summary>
        /// The credit entered; else, for a child whose care credit mode and age at the end of the tax
        /// year qualify it as in the calculation, the credit on the expenses at the rate for the AGI
        /// of the partner who has them.
        /// </summary>
        public decimal ChildCareCredit
        {
            get
            {
                if (expenses.ChildCareCredit != null)
                {
                    return PeriodUtil.FromAnnual(expenses.ChildCareCredit.Value, TargetPeriod);
                }

                if (!MasterTaxCalculator.Qualifies(Child.EnableChildCareCredit, Child, UsTaxTable.CareCreditAgeLimit, supportCase.LastDayOfTaxYear))
                {
                    return 0M;
                }

                var payer = supportCase.Partners.FirstOrDefault(p => p.PerChildExpenses.Contains(expenses));
                decimal agi = payer == null ? 0M : new MasterTaxCalculator().Calculate(supportCase.SupportCase, payer.Partner).UsTaxPackage.Agi;
                return PeriodUtil.FromAnnual(UsTaxTable.ChildCareCredit(expenses.ChildCareExpenses, agi), TargetPeriod);
            }

            set { expenses.ChildCareCredit = PeriodUtil.ToAnnual(value, TargetPeriod); }
        }
    }
}
