/*
 * Exercises the report composites built over a taxes-only CaseModel: CaseReportComposite, which
 * exposes variation report settings and per-partner result composites, and PartnerComposite and
 * ChildComposite, which wrap a partner or child together with a SupportCaseComposite. Most tests
 * set wages or children on the model's SupportCase, run Calculate, then write and read properties
 * on the P1 composite. A few build composites directly without calculating. The assertions fix
 * defaults, read-back behaviour and caps on custody-time inputs.
 */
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
    [TestFixture]
    internal class CaseReportCompositeTest
    {
        /// <summary>
        /// SetUp fills this, yet every test also reassigns it from GetTaxesOnlyModel at its start,
        /// so no state carries between tests.
        /// </summary>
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

            // The taxes-only model's default variation settings are expected to end at 2000.
            BonusReportSettings settings = reportComposite.VariationReportSettings;
            Assert.IsTrue(settings.EndValue == 2000);
            var results = reportComposite.OptResultComposite;

            // Assigning the default settings back as the effective settings must keep the same end
            // value.
            reportComposite.EffectiveVariationReportSettings = settings;
            Assert.IsTrue(reportComposite.EffectiveVariationReportSettings.EndValue == 2000);
        }

        [Test]
        public void PartnerCompositeNewspouseTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();
            // A PartnerComposite built straight from P1, with no Calculate, is expected to name
            // the new spouse "New spouse". The composite reached after Calculate in
            // EmployeeHealthInsuranceDeductionTest reports an empty name instead.
            Assert.AreEqual(new PartnerComposite(caseModel.SupportCase.P1, new SupportCaseComposite(caseModel.SupportCase)).NewSpouse.Name, "New spouse");
        }


        [Test]
        public void TotalSupportPaidOutTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 100000M;
            caseModel.SupportCase.P2.Wages = 200000M;

            // The report composite is created before Calculate and read after it. With P1 earning
            // 100000 and P2 earning 200000, P1 is expected to pay out no support.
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
            // A default Child is added under P1 so that GetAvailableChildCareCredit has a child to
            // evaluate, and the test expects zero credit for it.
            var childOfPrimary = new Child(); 
            caseModel.SupportCase.P1.Children.Add("child1", childOfPrimary);
            caseModel.Calculate();
            var p1Composite = (PartnerComposite)new CaseReportComposite(caseModel).OptResultComposite.P1Composite;
            // These setters are checked only by reading the same values back: the flag and the 100
            // paid to others.
            p1Composite.IncludeMinWagesOnReport = true;
            p1Composite.PartnerSupportPaidOther = 100;
            var availableChildCareCredit = p1Composite.Partner.GetAvailableChildCareCredit(childOfPrimary);

            Assert.IsTrue(p1Composite.PartnerSupportPaidOther == 100);
            Assert.IsTrue(p1Composite.IncludeMinWagesOnReport);
            Assert.IsTrue(availableChildCareCredit == 0);
            Assert.IsNotNull(p1Composite.TotalAdjustments);
        }

        [Test]
        public void TotalAdjustmentsANdDeDTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 10000M;
            caseModel.SupportCase.P2.Wages = 2000M;
            // The yearly display period and year 2017 are set before Calculate, ahead of the
            // adjustment values that are overwritten afterwards.
            caseModel.SupportCase.DisplayPeriod = TimePeriod.Yearly;
            var childOfPrimary = new Child();
            caseModel.SupportCase.P1.Children.Add("child1", childOfPrimary);
            caseModel.SupportCase.Year = 2017;
            caseModel.Calculate();
            var p1Composite = (PartnerComposite)new CaseReportComposite(caseModel).OptResultComposite.P1Composite;
            // Both values are set after Calculate, and the assertions only require them to be
            // non-null, not that any total is recomputed.
            p1Composite.TotalAdjustments = 10000M;
            p1Composite.DomesticProductionDed = 5000M;

            Assert.IsNotNull(p1Composite.TotalAdjustments);
            Assert.IsNotNull(p1Composite.DomesticProductionDed);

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
            // P1's self-employed health insurance deduction is set on the model before Calculate.
            // The composite amounts below are then overwritten with flat values for each
            // pay-period variant.
            caseModel.SupportCase.P1.SelfEmployedHealthInsuranceDeduction = 20000M;
            caseModel.Calculate();
            var p1Composite = (PartnerComposite)new CaseReportComposite(caseModel).OptResultComposite.P1Composite;
            p1Composite.SelfEmployedHealthInsuranceDeduction = 100M;
            p1Composite.PrimarySelfEmployedHealthInsuranceDeduction = 100M;
            p1Composite.MonthlySelfEmployedHealthInsuranceDeduction = 100M;
            p1Composite.AnnualSelfEmployedHealthInsuranceDeduction = 100M;
            p1Composite.SemiMonthlySelfEmployedHealthInsuranceDeduction = 100M;
            p1Composite.BiWeeklySelfEmployedHealthInsuranceDeduction = 100M;
            p1Composite.WeeklySelfEmployedHealthInsuranceDeduction = 100M;
            p1Composite.AnnualSelfEmployedHealthInsuranceDeduction = 100M;
            p1Composite.MonthlyHealthInsurancePreTaxWageDed = 100M;


            p1Composite.SemiMonthlyHealthInsurancePreTaxWageDed = 100M;
            p1Composite.BiWeeklyHealthInsurancePreTaxWageDed = 100M;
            p1Composite.WeeklyHealthInsurancePreTaxWageDed = 100M;
            p1Composite.MonthlyRequiredUnionDues = 100M;
            p1Composite.AnnualRequiredUnionDues = 100M;
            p1Composite.SemiMonthlyRequiredUnionDues = 100M;
            p1Composite.BiWeeklyRequiredUnionDues = 100M;
            p1Composite.WeeklyRequiredUnionDues = 100M;
            p1Composite.NonQualMandatoryRetirementContributions = 100M;
            p1Composite.PrimaryNonQualMandatoryRetirementContributions = 100M;
            p1Composite.MonthlyNonQualMandatoryRetirementContributions = 100M;
            p1Composite.AnnualNonQualMandatoryRetirementContributions = 100M;
            p1Composite.SemiMonthlyNonQualMandatoryRetirementContributions = 100M;
            p1Composite.BiWeeklyNonQualMandatoryRetirementContributions = 100M;
            p1Composite.WeeklyNonQualMandatoryRetirementContributions = 100M;
            p1Composite.MandatoryRetirementContributions = 100M;
            p1Composite.PrimaryMandatoryRetirementContributions = 100M;
            p1Composite.MonthlyMandatoryRetirementContributions = 100M;
            p1Composite.AnnualMandatoryRetirementContributions = 100M;
            p1Composite.SemiMonthlyMandatoryRetirementContributions = 100M;
            p1Composite.BiWeeklyMandatoryRetirementContributions = 100M;
            p1Composite.WeeklyMandatoryRetirementContributions = 100M;
            p1Composite.ElectivePtePayment = 400M;
            p1Composite.PrimaryVoluntaryRetirement = 100M;
            p1Composite.MonthlyVoluntaryRetirement = 100M;
            p1Composite.SemiMonthlyVoluntaryRetirement = 100M;
            p1Composite.BiWeeklyVoluntaryRetirement = 100M;
            p1Composite.WeeklyVoluntaryRetirement = 100M;

            // Only non-null is checked here; none of the union-dues, retirement or pre-tax wage
            // setters above is read back.
            Assert.IsNotNull(p1Composite.SelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(p1Composite.PrimarySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(p1Composite.MonthlySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(p1Composite.AnnualSelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(p1Composite.SemiMonthlySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(p1Composite.BiWeeklySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(p1Composite.WeeklySelfEmployedHealthInsuranceDeduction);
            Assert.IsNotNull(p1Composite.TotalAdjustments);
            Assert.IsNotNull(p1Composite.DomesticProductionDed);
            // Reached through the calculated report, the new spouse is expected to have an empty
            // name.
            Assert.IsEmpty(p1Composite.NewSpouse.Name);
        }


        [Test]
        public void IncludeMinWagesOnReportTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            caseModel.SupportCase.P1.Wages = 100000M;
            caseModel.SupportCase.P2.Wages = 20000M;
            // The flag is set on the Partner itself rather than on a composite, and it must hold
            // without running Calculate.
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
            // Just above, P1's settings are cast to IUsTaxSettings and support paid is marked not
            // deductible (0). After Calculate, the primary payer's support paid to others is
            // expected to be zero.
            caseModel.Calculate();
            Assert.IsTrue(caseModel.SupportCase.P1.PrimaryPayer.PartnerSupportPaidOther == 0);
        }
        [Test]
        public void PartnerCompositeTimeWithNCPKidsTest()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();
            // AddChild returns the key used to fetch the child's settings. The bool result of
            // TryGetValue is ignored, so the settings must exist for the assignment that follows.
            var child1 = caseModel.SupportCase.PrimaryRelationship.AddChild();
            caseModel.SupportCase.ChildSettings.TryGetValue(child1, out IChildSettings cSet);
            Partner p = caseModel.SupportCase.P1;
            // P1 is made the custodian, and P2 is the parent whose time with the children is set
            // below.
            cSet.Custodian = p;
            Partner pNCP = caseModel.SupportCase.P2;
            caseModel.SupportCase.IncludeChildSupport = true;
            var cs = new SupportCaseComposite(caseModel.SupportCase);
            var pc = new PartnerComposite(pNCP, cs);
            // A value of 20 reads back unchanged but 60 reads back as 50, so the composite is
            // expected to cap this time at 50.
            pc.TimeWithNcKids = 20;
            Assert.AreEqual(pc.TimeWithNcKids, 20);
            pc.TimeWithNcKids = 60;
            Assert.AreEqual(pc.TimeWithNcKids, 50);

            var ckids = new ChildComposite(child1, new SupportCaseComposite(caseModel.SupportCase));
            // A TimeWithNcp of 20 gives 73 days a year, which matches 20 percent of 365.
            ckids.TimeWithNcp = 20;
            Assert.AreEqual(ckids.TimeWithNcp, 20);
            Assert.AreEqual(ckids.DaysPerYearWithNcp, 73.00m);
            // Setting 360 days reads back 182.50, which is half of 365, so the day count is
            // expected to be capped at half a year.
            ckids.DaysPerYearWithNcp = 360;
            Assert.AreEqual(ckids.DaysPerYearWithNcp, 182.50m);
        }

        [Test]
        public void PartnerComposite_ParentCaAdjustmentToAgi()
        {
            caseModel = CaseModel.GetTaxesOnlyModel();

            var pc = new PartnerComposite(caseModel.SupportCase.P1, new SupportCaseComposite(caseModel.SupportCase));
            // After only the parent value is set, both it and CaAdjustmentToAgi read 2000.
            pc.ParentCaAdjustmentToAgi = 2000;
            Assert.AreEqual(2000, pc.ParentCaAdjustmentToAgi);
            Assert.AreEqual(2000, pc.CaAdjustmentToAgi);
            // After the elective payment is set to 3000, the parent value reads 5000 while the
            // payment itself reads 3000. The parent adjustment is therefore expected to add the
            // elective payment to the 2000 set earlier.
            pc.ElectivePtePayment = 3000;
            Assert.AreEqual(2000 + 3000m, pc.ParentCaAdjustmentToAgi);
            Assert.AreEqual(3000,  pc.ElectivePtePayment);
        }
    }
}
