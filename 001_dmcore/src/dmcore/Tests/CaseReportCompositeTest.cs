using NUnit.Framework;
using System.Xml.XPath;
using west.support;
using west.util;
using west.tax;
using System.Xml.Xsl;
using west;
using west.reports;
using west.tax.us;

namespace dmcore.Tests
{
    /// <summary>
    /// Checks values shown on case reports, each starting from the taxes-only model.
    /// </summary>
    [TestFixture]
    internal class CaseReportCompositeTest
    {
        private CaseModel caseModel;

        [SetUp]
        public void CreateDependents()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();
        }

        [Test]
        public void VariationReportSettingsTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();
            var reportComposite = new CaseReportComposite(this.caseModel);

            BonusReportSettings settings = reportComposite.VariationReportSettings;
            // The taxes-only model is expected to start with a variation report end value of 2000.
            Assert.IsTrue(settings.EndValue == 2000);
            var results = reportComposite.OptResultComposite;

            reportComposite.EffectiveVariationReportSettings = settings;
            Assert.IsTrue(reportComposite.EffectiveVariationReportSettings.EndValue == 2000);
        }

        [Test]
        public void PartnerCompositeNewspouseTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();
            Assert.AreEqual(new PartnerComposite(caseModel.SupportCase.P1, new SupportCaseComposite(caseModel.SupportCase)).NewSpouse.Name, "New spouse");
        }


        [Test]
        public void TotalSupportPaidOutTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 100000M;
            caseModel.SupportCase.P2.Wages = 200000M;

            // The composite is made before Calculate, so the check relies on it reading results
            // after the model has run.
            CaseReportComposite reportComposite = new CaseReportComposite(caseModel);
            
            caseModel.Calculate();
            Assert.IsTrue(reportComposite.OptResultComposite.P1Composite.TotalSupportPaidOut == 0);
        }


        [Test]
        public void GetAvailableChildCareCreditTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 10000M;
            caseModel.SupportCase.P2.Wages = 2000M;
            var childOfPrimary = new Child(); 
            caseModel.SupportCase.P1.Children.Add("child1", childOfPrimary);
            caseModel.Calculate();
            var tstAgency1PartnerComposite = (PartnerComposite)new CaseReportComposite(caseModel).OptResultComposite.P1Composite;
            tstAgency1PartnerComposite.IncludeMinWagesOnReport = true;
            tstAgency1PartnerComposite.PartnerSupportPaidOther = 100;
            // A child with no care costs is expected to get no child care credit.
            var actualtstAgencyAvailableChildCareCreditTest = tstAgency1PartnerComposite.Partner.GetAvailableChildCareCredit(childOfPrimary);

            Assert.IsTrue(tstAgency1PartnerComposite.PartnerSupportPaidOther == 100);
            Assert.IsTrue(tstAgency1PartnerComposite.IncludeMinWagesOnReport);
            Assert.IsTrue(actualtstAgencyAvailableChildCareCreditTest == 0);
            Assert.IsNotNull(tstAgency1PartnerComposite.TotalAdjustments);
        }

        [Test]
        public void TotalAdjustmentsANdDeDTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 10000M;
            caseModel.SupportCase.P2.Wages = 2000M;
            caseModel.SupportCase.DisplayPeriod = TimePeriod.Yearly;
            var childOfPrimary = new Child();
            caseModel.SupportCase.P1.Children.Add("child1", childOfPrimary);
            caseModel.SupportCase.Year = 2017;
            caseModel.Calculate();
            var tstAgency1PartnerComposite = (PartnerComposite)new CaseReportComposite(caseModel).OptResultComposite.P1Composite;
            tstAgency1PartnerComposite.TotalAdjustments = 10000M;
            tstAgency1PartnerComposite.DomesticProductionDed = 5000M;

            Assert.IsNotNull(tstAgency1PartnerComposite.TotalAdjustments);
            Assert.IsNotNull(tstAgency1PartnerComposite.DomesticProductionDed);

        }

        [Test]
        public void EmployeeHealthInsuranceDeductionTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 10000M;
            caseModel.SupportCase.P2.Wages = 2000M;
            caseModel.SupportCase.DisplayPeriod = TimePeriod.Yearly;
            var childOfPrimary = new Child();
            caseModel.SupportCase.P1.Children.Add("child1", childOfPrimary);
            caseModel.SupportCase.Year = 2017;
            caseModel.SupportCase.P1.SelfEmployedHealthInsuranceDeduction = decimal.Parse("20000");
            caseModel.Calculate();
            var tstAgency1PartnerComposite = (PartnerComposite)new CaseReportComposite(caseModel).OptResultComposite.P1Composite;
            tstAgency1PartnerComposite.SelfEmployedHealthInsuranceDeduction = 100M;
            tstAgency1PartnerComposite.PrimarySelfEmployedHealthInsuranceDeduction = 100M;
            tstAgency1PartnerComposite.MonthlySelfEmployedHealthInsuranceDeduction = 100M;
            tstAgency1PartnerComposite.AnnualSelfEmployedHealthInsuranceDeduction = 100M;
            tstAgency1PartnerComposite.SemiMonthlySelfEmployedHealthInsuranceDeduction = 100M;
            tstAgency1PartnerComposite.BiWeeklySelfEmployedHealthInsuranceDeduction = 100M;
            tstAgency1PartnerComposite.WeeklySelfEmployedHealthInsuranceDeduction = 100M;
            tstAgency1PartnerComposite.AnnualSelfEmployedHealthInsuranceDeduction = 100M;
            tstAgency1PartnerComposite.MonthlyHealthInsurancePreTaxWageDed = 100M;


            tstAgency1PartnerComposite.SemiMonthlyHealthInsurancePreTaxWageDed = 100M;
            tstAgency1PartnerComposite.BiWeeklyHealthInsurancePreTaxWageDed = 100M;
            tstAgency1PartnerComposite.WeeklyHealthInsurancePreTaxWageDed = 100M;
            tstAgency1PartnerComposite.MonthlyRequiredUnionDues = 100M;
            tstAgency1PartnerComposite.AnnualRequiredUnionDues = 100M;
            tstAgency1PartnerComposite.SemiMonthlyRequiredUnionDues = 100M;
            tstAgency1PartnerComposite.BiWeeklyRequiredUnionDues = 100M;
            tstAgency1PartnerComposite.WeeklyRequiredUnionDues = 100M;
            tstAgency1PartnerComposite.NonQualMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.PrimaryNonQualMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.MonthlyNonQualMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.AnnualNonQualMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.SemiMonthlyNonQualMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.BiWeeklyNonQualMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.WeeklyNonQualMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.MandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.PrimaryMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.MonthlyMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.AnnualMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.SemiMonthlyMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.BiWeeklyMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.WeeklyMandatoryRetirementContributions = 100M;
            tstAgency1PartnerComposite.ElectivePtePayment = 400M;
            tstAgency1PartnerComposite.PrimaryVoluntaryRetirement = 100M;
            tstAgency1PartnerComposite.MonthlyVoluntaryRetirement = 100M;
            tstAgency1PartnerComposite.SemiMonthlyVoluntaryRetirement = 100M;
            tstAgency1PartnerComposite.BiWeeklyVoluntaryRetirement = 100M;
            tstAgency1PartnerComposite.WeeklyVoluntaryRetirement = 100M;

            Assert.IsNotNull(tstAgency1PartnerComposite.SelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(tstAgency1PartnerComposite.PrimarySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(tstAgency1PartnerComposite.MonthlySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(tstAgency1PartnerComposite.AnnualSelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(tstAgency1PartnerComposite.SemiMonthlySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(tstAgency1PartnerComposite.BiWeeklySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(tstAgency1PartnerComposite.WeeklySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(tstAgency1PartnerComposite.TotalAdjustments);
            Assert.IsNotNull(tstAgency1PartnerComposite.DomesticProductionDed);
            // With no new spouse set up, the name is expected to be empty, unlike the "New spouse"
            // name checked elsewhere.
            Assert.IsEmpty(tstAgency1PartnerComposite.NewSpouse.Name);
        }


        [Test]
        public void NewSpouseTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 100000M;
            caseModel.SupportCase.P2.Wages = 20000M;
            caseModel.SupportCase.P1.IncludeMinWagesOnReport = true;
            Assert.AreEqual(caseModel.SupportCase.P1.IncludeMinWagesOnReport, true);
        }

        [Test]
        public void PartnetSupportPaidIsDeductibleTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 100000M;
            caseModel.SupportCase.P2.Wages = 20000M;
            ((IUsTaxSettings)caseModel.SupportCase.P1Settings).DpSupportPaidIsDeductible = 0;
            caseModel.Calculate();
            Assert.IsTrue(caseModel.SupportCase.P1.PrimaryPayer.PartnerSupportPaidOther == 0);
        }
        [Test]
        public void PartnerCompositeTimeWithNCPKidsTest()
        {
            // Sets up one child kept by P1, so P2 is the noncustodial parent whose time is tested.
            caseModel = CaseModel.GetTaxesOnlyModel();
            var child1 = caseModel.SupportCase.PrimaryRelationship.AddChild();
            caseModel.SupportCase.ChildSettings.TryGetValue(child1, out IChildSettings cSet);
            Partner p = caseModel.SupportCase.P1;
            cSet.Custodian = p;
            Partner pNCP = caseModel.SupportCase.P2;
            caseModel.SupportCase.IncludeChildSupport = true;
            var cs = new SupportCaseComposite(caseModel.SupportCase);
            var pc = new PartnerComposite(pNCP, cs);
            pc.TimeWithNcKids = 20;
            Assert.AreEqual(pc.TimeWithNcKids, 20);
            pc.TimeWithNcKids = 60;
            // Time with noncustodial children is capped at 50, so setting 60 reads back as 50.
            Assert.AreEqual(pc.TimeWithNcKids, 50);

            var ckids = new ChildComposite(child1, new SupportCaseComposite(caseModel.SupportCase));
            ckids.TimeWithNcp = 20;
            Assert.AreEqual(ckids.TimeWithNcp, 20);
            // 20% of a 365-day year is 73.00 days.
            Assert.AreEqual(ckids.DaysPerYearWithNcp, 73.00m);
            ckids.DaysPerYearWithNcp = 360;
            // 360 days is more than half a year, so it is cut to 182.50, half of 365.
            Assert.AreEqual(ckids.DaysPerYearWithNcp, 182.50m);
        }

        [Test]
        public void PartnerComposite_ParentCaAdjustmentToAgi()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            var pc = new PartnerComposite(caseModel.SupportCase.P1, new SupportCaseComposite(caseModel.SupportCase));
            pc.ParentCaAdjustmentToAgi = 2000;
            Assert.AreEqual(2000, pc.ParentCaAdjustmentToAgi);
            Assert.AreEqual(2000, pc.CaAdjustmentToAgi);
            pc.ElectivePtePayment = 3000;
            // The elective payment adds into the parent adjustment: 2000 plus 3000 gives 5000.
            Assert.AreEqual(2000 + 3000m, pc.ParentCaAdjustmentToAgi);
            Assert.AreEqual(3000,  pc.ElectivePtePayment);
        }
    }
}
