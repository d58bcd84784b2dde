using System;
using west.support;
using west.tax;

namespace west.reports
{
    /// <summary>
    /// A child as reports and forms see it.
    /// </summary>
    public class ChildComposite
    {
        /// <summary>A noncustodial parent has the child at most half the time.</summary>
        public const decimal MaxTimeWithNcp = 50M;

        private const decimal DaysPerYear = 365M;

        public ChildComposite(Child child, SupportCaseComposite supportCase)
        {
            Child = child;
        }

        public Child Child { get; private set; }

        /// <summary>Percent of the time with the noncustodial parent.</summary>
        public decimal TimeWithNcp
        {
            get { return Child.TimeWithNcp; }
            set { Child.TimeWithNcp = Math.Min(value, MaxTimeWithNcp); }
        }

        public decimal DaysPerYearWithNcp
        {
            get { return TimeWithNcp * DaysPerYear / 100M; }
            set { TimeWithNcp = value * 100M / DaysPerYear; }
        }

        public CreditQualificationMode EnableChildTaxCredit
        {
            get { return Child.EnableChildTaxCredit; }
            set { Child.EnableChildTaxCredit = value; }
        }

        public CreditQualificationMode EnableChildCareCredit
        {
            get { return Child.EnableChildCareCredit; }
            set { Child.EnableChildCareCredit = value; }
        }

        public CreditQualificationMode EnableEarnedIncomeCredit
        {
            get { return Child.EnableEarnedIncomeCredit; }
            set { Child.EnableEarnedIncomeCredit = value; }
        }
    }
}
