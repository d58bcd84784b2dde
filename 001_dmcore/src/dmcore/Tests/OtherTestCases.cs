/*
 * Tests for the support-case composites, the step-child helpers and two taxes-only calculations of
 * a registered-domestic-partner case. Each test works on the shared fields that the setup method
 * rebuilds before every test, or on a new composite built over the same fresh `supportCase`. Most
 * tests follow one pattern: change values through a composite or the model, call the operation,
 * then assert on what reads back. Several tests change `supportCase` after the composites were
 * built and expect the composites to show those changes, so the composites are expected to read
 * through to that case.
 */
namespace dmcore.Tests
{
   using System;
   using System.Linq;

   using NUnit.Framework;

   using west;
   using west.reports;
   using west.support;
   using west.support.util;
   using west.tax;
   using west.tax.state.ca.y2019;
   using west.tax.us;
   using west.util;

   [TestFixture]
   public class OtherTestCases
   {
      private SupportCase               supportCase;
      private SupportCaseComposite      supportCaseCompsite;
      private CaseModel                 caseModel;
      private MasterTaxCalculator       taxCalculator;
      private CaTaxPackage2019          taxPackage;
      private MasterTaxPackage          masterTaxPackage;
      private PerChildExpenses          perChildExpenses;
      private PerChildExpensesComposite perChildExpensesComposite;

      /// <summary>
      /// NUnit runs this before every test, so the mutations each test makes to `supportCase` and
      /// the per-child expenses start from a new 2020 case every time.
      /// </summary>
      [SetUp]
      public void CreateDependents()
      {
         this.masterTaxPackage = new MasterTaxPackage();

         this.supportCase = new SupportCase(2020);
         this.caseModel = CaseModel.GetTaxesOnlyModel();
         this.taxCalculator = new MasterTaxCalculator();

         this.masterTaxPackage.Clone();
         this.taxPackage = new CaTaxPackage2019(2019);

         this.supportCaseCompsite = new SupportCaseComposite(this.supportCase);
         this.perChildExpenses = new PerChildExpenses(new Child());
         // Chain of wrappers: the expenses composite sits on `supportCaseCompsite`, which sits on
         // `supportCase`, and `perChildExpenses` belongs to a new `Child` that is not yet in any
         // partner's expense list.
         this.perChildExpensesComposite = new PerChildExpensesComposite(this.supportCaseCompsite, this.perChildExpenses);
      }

      [Test]
      public void UserPaymentCompositeTest()
      {
         var supportCaseComposite = new SupportCaseComposite(this.supportCase);
         // The period change and the add-then-remove of a guideline child come before the read, so
         // the default bonus-report values asserted below are expected to hold after these edits.
         supportCaseComposite.OverwriteKidsWhenIncreasingHsFactor = true;
         supportCaseComposite.TargetPeriod = TimePeriod.Bi_monthly;
         var children = supportCaseComposite.Children;
         var guidelineChild = supportCaseComposite.AddGuidelineChild();
         supportCaseComposite.RemoveChild(guidelineChild);
         var upc = new UserPaymentComposite(supportCaseComposite);
         var partner = supportCaseComposite.PartnerOptions;
         var report = upc.SupportCase.Partners[0].BonusReportSettings;

         // The three expected values agree with each other: 20 intervals of 100 reach the end
         // value of 2000.
         Assert.IsTrue(report.EndValue == 2000);
         Assert.IsTrue(report.NumberOfIntervals == 20);
         Assert.IsTrue(report.Increment == 100);
      }

      [Test]
      public void UserSSPaymentCompositeTest()
      {
         var supportCaseComposite = new SupportCaseComposite(this.supportCase);
         UserSsPaymentComposite ussp = new UserSsPaymentComposite(supportCaseComposite);
         var payor = ussp.Payor;
         // The period and both collections are read before any setter below runs, so the
         // assertions check the state of a new composite; the get/set pairs in between only
         // exercise each property.
         var tp = payor.TargetPeriod;
         var dictionary = payor.PerChildExpenses;
         var list = payor.HardshipChildren;
         var supertaxable = payor.SuperOtherTaxableIncome;

         payor.SuperOtherTaxableIncome = 1000.0M;
         var superNonTaxable = payor.SuperNontaxableIncome;
         payor.SuperNontaxableIncome = 100.0M;
         var superInsurance = payor.SuperHealthInsurance;
         payor.SuperHealthInsurance = 100.0M;
         var superRetirement = payor.SuperMandatoryRetirementContributions;
         payor.SuperMandatoryRetirementContributions = 100.0M;
         var superOtherDeductions = payor.SuperOtherGuidelineDeductions;
         payor.SuperOtherGuidelineDeductions = 100.0M;
         var superItemizedDeductions = payor.SuperItemizedDeductions;
         payor.SuperItemizedDeductions = 100.0M;
         var superAMT = payor.SuperAmtInfo;
         payor.SuperAmtInfo = 100.0M;
         var autoExModel = payor.AutoExemptionMode;
         payor.AutoExemptionMode = true;
         var superEx = payor.SuperExemptions;
         payor.SuperExemptions = 10;
         var personalEx = payor.PersonalExemptions;
         payor.PersonalExemptions = 10;
         var hardship = payor.HardshipChildrenFactor;
         payor.HardshipChildrenFactor = 100.0;

         var addOns = payor.Addons;
         payor.Addons = 100.0M;
         var childCare = payor.ChildCareAddons;
         payor.ChildCareAddons = 100.0M;
         var travel = payor.TravelAddons;
         payor.TravelAddons = 100.0M;
         var uninsured = payor.UninsuredHealthAddons;
         payor.UninsuredHealthAddons = 100.0M;
         var perckTimeShare = payor.PerChildTimeShare;
         var effective = payor.EffectiveBonusReportSettings;

         Assert.AreEqual(tp, TimePeriod.Monthly);
         Assert.IsTrue(dictionary.Count() == 0);
         Assert.IsTrue(list.Count() == 0);
      }

      [Test]
      public void UserCSPaymentCompositeTest()
      {
         var supportCaseComposite = new SupportCaseComposite(this.supportCase);
         var user = new UserCsPaymentComposite(supportCaseComposite);
         var payor = user.Payor;
         var payment = user.Payment;
         // A case built only from its year is expected to yield a child-support payment of zero.
         Assert.AreEqual(0, payment);
      }

      [Test]
      public void TestRDPRelatedChangesForMFJ()
      {
         // Both partners file jointly on a registered-domestic-partner case; the assertion expects
         // P1 to owe federal tax on 10000 of wages.
         this.supportCase.IsRdp = true;
         this.supportCase.P1Settings.FilingStatus = FilingStatus.MarriedFilingJointly;
         this.supportCase.P2Settings.FilingStatus = FilingStatus.MarriedFilingJointly;
         // `caseModel.SupportCase` and `supportCase` are the same object, so the wages set through
         // the model on the next line are part of the case; `Calculate` has to run after all
         // inputs are set, because the results are read from it.
         this.caseModel.SupportCase = this.supportCase;
         this.caseModel.SupportCase.P1.Wages = 10000;
         this.caseModel.Calculate();

         var owed = this.caseModel.Results.Finances.P1Finances.TaxPackage.UsTaxPackage.TaxLiability;
         Assert.IsTrue(owed > 0);
      }

      [Test]
      public void TestRDPRelatedChangesForOther()
      {
         this.supportCase.IsRdp = true;
         // Unlike the joint test, only P1's filing status changes here, and P2 keeps its default.
         this.supportCase.P1Settings.FilingStatus = FilingStatus.Other;
         this.caseModel.SupportCase = this.supportCase;
         this.caseModel.SupportCase.P1.Wages = 10000;
         this.caseModel.Calculate();

         var owed = this.caseModel.Results.Finances.P1Finances.TaxPackage.UsTaxPackage.TaxLiability;
         Assert.IsTrue(owed > 0);
      }

      [Test]
      public void PerChildExpensesCompositeTest()
      {
         // Traced age: the case year is 2020, so the child is born 2007-02-02, and on 2020-12-30
         // (one day before the last day of the tax year, if that is 2020-12-31) the child is 13.
         this.perChildExpensesComposite.Child.DateOfBirth = new DateTime(this.supportCase.Year - 13, 02, 02);
         this.perChildExpensesComposite.ChildCareExpenses = 1000;
         // The credit is set here but is not part of the total: 1000 care + 700 uninsured health +
         // 800 travel = 2500.
         this.perChildExpensesComposite.ChildCareCredit = 150;

         this.perChildExpensesComposite.UninsHealthExpenses = 700;
         this.perChildExpensesComposite.TravelExpenses = 800;


         var timePeriod = this.perChildExpensesComposite.TargetPeriod;
         var childCare = this.perChildExpensesComposite.ChildCareExpenses;
         var childAge = (int)this.perChildExpensesComposite.Child.GetAgeAsOf(this.supportCaseCompsite.LastDayOfTaxYear.AddDays(-1));
         var uninsHealth = this.perChildExpensesComposite.UninsHealthExpenses;
         var travel = this.perChildExpensesComposite.TravelExpenses;
         var totalExpenses = this.perChildExpensesComposite.TotalExpeses;

         Assert.AreEqual(1000, childCare);
         Assert.AreEqual(700, uninsHealth);
         Assert.AreEqual(800, travel);
         Assert.AreEqual(2500, totalExpenses);
         Assert.AreEqual(13, childAge);
         Assert.IsNotNull(timePeriod);
      }

      [Test]
      public void PCECompositeChildCareCeditTest()
      {
         // The credit is set before the expenses, and the assertion expects setting the expenses
         // afterwards to leave the explicit 1000 credit in place.
         this.perChildExpensesComposite.ChildCareCredit = 1000;
         this.perChildExpensesComposite.ChildCareExpenses = 1000;
         var childcareCredit = this.perChildExpensesComposite.ChildCareCredit;
         Assert.AreEqual(1000, childcareCredit);
      }


      [Test]
      public void PCECompositeZeroChildCareCeditTest()
      {
         // A 15-year-old with the default qualification mode is expected to get no credit on 1000
         // of expenses; the last credit test shows the same age earning credit only once the mode
         // is forced to qualified.
         this.perChildExpensesComposite.Child.DateOfBirth = new DateTime(this.supportCase.Year - 15, 02, 02);
         this.perChildExpensesComposite.ChildCareExpenses = 1000;
         var childcareCredit = this.perChildExpensesComposite.ChildCareCredit;
         Assert.AreEqual(0, childcareCredit);
      }

      [Test]
      public void PCECompositeChildCareCreditFollowsTheCalculationsRule()
      {
         // A step child starts disqualified, so at 6 it gets no credit on P1's 3000.
         this.supportCase.P1.Wages = 70000;
         var step = this.supportCaseCompsite.AddStepChild(this.supportCaseCompsite.p1);
         step.DateOfBirth = new DateTime(this.supportCase.Year - 6, 01, 01);
         var stepExpenses = new PerChildExpenses(step) { ChildCareExpenses = 3000 };
         // The step child's expenses are registered in P1's list, whose wages give the AGI the
         // credit is figured from.
         this.supportCase.P1.PerChildExpenses.Add(stepExpenses);
         Assert.AreEqual(0, new PerChildExpensesComposite(this.supportCaseCompsite, stepExpenses).ChildCareCredit);

         // At 15 but always qualified: 20% of 100 a month at P1's AGI of 70000.
         this.perChildExpensesComposite.Child.DateOfBirth = new DateTime(this.supportCase.Year - 15, 02, 02);
         this.perChildExpensesComposite.Child.EnableChildCareCredit = CreditQualificationMode.AlwaysQualified;
         this.perChildExpensesComposite.ChildCareExpenses = 100;
         // The composite's expenses join P1's list so that the 100 is credited at P1's income,
         // giving the expected 20.
         this.supportCase.P1.PerChildExpenses.Add(this.perChildExpenses);
         Assert.AreEqual(20, this.perChildExpensesComposite.ChildCareCredit);
      }

      [Test]
      public void AddStepChildTest()
      {
         var comp = new SupportCaseComposite(this.supportCase);
         var p1 = comp.Partners[0];
         // This goes through the partner's `NewRelationship` directly instead of the composite's
         // `AddStepChild`, and only checks that a child comes back.
         var step = p1.Partner.NewRelationship.AddStepChild();
         Assert.IsNotNull(step);
      }

      [Test]
      public void AddStepChildUsingCompositeElements()
      {
         SupportCaseComposite supportCaseComposite = this.supportCaseCompsite;
         PartnerComposite p1 = supportCaseComposite.p1;
         Child step = supportCaseComposite.AddStepChild(p1);
         Assert.IsNotNull(step);
         supportCaseComposite.AddGuidelineChild();

         // The step child was added first, yet the first entry of `Children` is expected to be
         // neither a step child nor a hardship child; step children show up in the partner's
         // `StepChildren` list, as the counter test shows.
         var children = supportCaseComposite.Children.Values;
         ChildComposite child = children.First();

         bool isStepchild = supportCaseComposite.IsStepChild(child);
         bool isHardshipChild = supportCaseComposite.IsHardshipChild(child);

         Assert.IsFalse(isHardshipChild);
         Assert.IsFalse(isStepchild);
      }

      [Test]
      public void StepChildCompositeCounterTest()
      {
         SupportCaseComposite supportCaseComposite = new SupportCaseComposite(supportCase);
         PartnerComposite p1Composite = supportCaseComposite.p1;
         Assert.IsTrue(supportCaseComposite.p1.StepChildren.Count == 0);

         Child stepChild = supportCaseComposite.AddStepChild(p1Composite);
         Assert.IsTrue(supportCaseComposite.p1.StepChildren.Count == 1);

         ChildComposite child = p1Composite.StepChildren[0];
         Assert.IsFalse(supportCaseComposite.IsGuidelineChild(child));
         Assert.IsFalse(supportCaseComposite.IsHardshipChild(child));
         Assert.IsTrue(supportCaseComposite.IsStepChild(child));

         // Removal takes the `Child` model returned by `AddStepChild`, not the `ChildComposite`,
         // and is expected to bring P1's step-child count back to 0.
         supportCaseComposite.RemoveStepChild(stepChild);
         Assert.IsTrue(supportCaseComposite.p1.StepChildren.Count == 0);
      }

      [Test]
      public void StepChildCompositePropertiesTest()
      {
         SupportCaseComposite supportCaseComposite = new SupportCaseComposite(supportCase);
         PartnerComposite p2Composite = supportCaseComposite.p2;
         Child stepChild = supportCaseComposite.AddStepChild(p2Composite);
         // The first step child added to P2 is expected to be named "Child S1".
         Assert.AreEqual("Child S1", stepChild.Name);

         ChildComposite child = p2Composite.StepChildren[0];
         // A new step child is expected to start with all three credits set to
         // `AlwaysDisqualified`; the setters below are then read back through the same composite
         // to check that each mode stores its own value.
         Assert.AreEqual(CreditQualificationMode.AlwaysDisqualified, child.EnableChildTaxCredit);
         Assert.AreEqual(CreditQualificationMode.AlwaysDisqualified, child.EnableChildCareCredit);
         Assert.AreEqual(CreditQualificationMode.AlwaysDisqualified, child.EnableEarnedIncomeCredit);

         child.EnableChildTaxCredit = CreditQualificationMode.AlwaysQualified;
         child.EnableChildCareCredit = CreditQualificationMode.AlwaysQualified;
         child.EnableEarnedIncomeCredit = CreditQualificationMode.AlwaysQualified;

         Assert.AreEqual(CreditQualificationMode.AlwaysQualified, child.EnableChildTaxCredit);
         Assert.AreEqual(CreditQualificationMode.AlwaysQualified, child.EnableChildCareCredit);
         Assert.AreEqual(CreditQualificationMode.AlwaysQualified, child.EnableEarnedIncomeCredit);
      }
   }
}
