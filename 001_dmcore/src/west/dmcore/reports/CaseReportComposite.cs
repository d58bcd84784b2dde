using west.support;

namespace west.reports
{
    /// <summary>
    /// A case model as its reports see it; the results are read when asked for, so a composite
    /// made before a calculation shows that calculation's results.
    /// </summary>
    public class CaseReportComposite
    {
        private readonly CaseModel caseModel;
        private BonusReportSettings effectiveVariationReportSettings;

        public CaseReportComposite(CaseModel caseModel)
        {
            this.caseModel = caseModel;
        }

        public BonusReportSettings VariationReportSettings
        {
            get { return caseModel.SupportCase.VariationReportSettings; }
        }

        /// <summary>The settings the variation report runs with: those set for it, else the case's.</summary>
        public BonusReportSettings EffectiveVariationReportSettings
        {
            get { return effectiveVariationReportSettings ?? VariationReportSettings; }
            set { effectiveVariationReportSettings = value; }
        }

        public OptResultComposite OptResultComposite
        {
            get { return new OptResultComposite(caseModel); }
        }
    }

    /// <summary>
    /// The results of a case model's last calculation.
    /// </summary>
    public class OptResultComposite
    {
        private readonly CaseModel caseModel;

        public OptResultComposite(CaseModel caseModel)
        {
            this.caseModel = caseModel;
        }

        /// <summary>P1 as the calculation found it.</summary>
        public PartnerComposite P1Composite
        {
            get { return new PartnerComposite(caseModel.Results.Finances.P1Finances.Partner, new SupportCaseComposite(caseModel.SupportCase)); }
        }
    }
}
