using System;
using west.support;
using west.support.util;

namespace west.reports
{
    /// <summary>
    /// A support payment that reports and forms show for a case.
    /// </summary>
    public class UserPaymentComposite
    {
        public UserPaymentComposite(SupportCaseComposite supportCase)
        {
            SupportCase = supportCase;
        }

        public SupportCaseComposite SupportCase { get; private set; }
    }

    /// <summary>
    /// Spousal support; its payor is the partner with the greater wages, P1 when they are equal.
    /// </summary>
    public class UserSsPaymentComposite : UserPaymentComposite
    {
        public UserSsPaymentComposite(SupportCaseComposite supportCase) : base(supportCase)
        {
        }

        public PartnerComposite Payor
        {
            get { return SupportCase.p2.Partner.Wages > SupportCase.p1.Partner.Wages ? SupportCase.p2 : SupportCase.p1; }
        }
    }

    /// <summary>
    /// Guideline child support, calculated from the case as it stands.
    /// </summary>
    public class UserCsPaymentComposite : UserPaymentComposite
    {
        public UserCsPaymentComposite(SupportCaseComposite supportCase) : base(supportCase)
        {
        }

        /// <summary>The partner who pays, P1 when no one does.</summary>
        public PartnerComposite Payor
        {
            get { return Calculate().P2Finances.Partner.PrimaryPayer.ChildSupportPaid > 0M ? SupportCase.p2 : SupportCase.p1; }
        }

        /// <summary>The support paid, in the target period.</summary>
        public decimal Payment
        {
            get
            {
                var finances = Calculate();
                decimal annual = Math.Max(finances.P1Finances.Partner.PrimaryPayer.ChildSupportPaid, finances.P2Finances.Partner.PrimaryPayer.ChildSupportPaid);
                return PeriodUtil.FromAnnual(annual, SupportCase.TargetPeriod);
            }
        }

        private CaseFinances Calculate()
        {
            var model = new CaseModel { SupportCase = SupportCase.SupportCase };
            model.Calculate();
            return model.Results.Finances;
        }
    }
}
