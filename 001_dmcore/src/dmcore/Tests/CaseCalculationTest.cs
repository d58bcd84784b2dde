namespace dmcore.Tests
{
   using System;
   using System.IO;

   using NUnit.Framework;

   using west.reports;
   using west.support;
   using west.tax;
   using west.tax.us;

   /// <summary>
   /// Checks the taxes and guideline support that a case model computes against figures worked
   /// out by hand from the year's tables.
   /// </summary>
   [TestFixture]
   public class CaseCalculationTest
   {
      private static CaseModel Calculate(CaseModel model, int year, decimal p1Wages, decimal p2Wages)
      {
         model.SupportCase.Year = year;
         model.SupportCase.P1.Wages = p1Wages;
         model.SupportCase.P2.Wages = p2Wages;
         model.Calculate();
         return model;
      }

      [Test]
      public void TaxesOfSingleFilers2019()
      {
         var finances = Calculate(CaseModel.GetTaxesOnlyModel(), 2019, 85000M, 42000M).Results.Finances;

         // 85000 - 12200 standard deduction = 72800 taxable: 970 + 3573 + 7331.50 = 11874.50,
         // plus 7.65% social security and Medicare, 6502.50.
         Assert.AreEqual(18377.00M, finances.P1Finances.TaxPackage.UsTaxPackage.TaxLiability);
         // 42000 - 12200 = 29800 taxable: 970 + 2412 = 3382, plus 3213.
         Assert.AreEqual(6595.00M, finances.P2Finances.TaxPackage.UsTaxPackage.TaxLiability);
         // California: 85000 - 4537 = 80463 taxable: 4651.34 by the brackets, less the 122
         // personal credit, plus 1% SDI on wages, 850.
         Assert.AreEqual(5379.34M, decimal.Round(finances.P1Finances.TaxPackage.StateTaxPackage.TaxLiability, 2));
      }

      [Test]
      public void RegisteredDomesticPartnersFileAsHeadOfHouseholdWithTheirChild2017()
      {
         var model = CaseModel.GetTaxesOnlyModel();
         model.SupportCase.IsRdp = true;
         model.SupportCase.P1Settings.FilingStatus = FilingStatus.MarriedFilingJointly;
         var child = model.SupportCase.PrimaryRelationship.AddChild();
         child.DateOfBirth = new DateTime(2010, 1, 1);
         var us = Calculate(model, 2017, 40000M, 0M).Results.Finances.P1Finances.TaxPackage.UsTaxPackage;

         // Head of household: 40000 - 9350 - 2 x 4050 = 22550 taxable, 1335 + 1380 = 2715, less
         // the 1000 child tax credit, plus 3060 social security and Medicare.
         Assert.AreEqual(FilingStatus.HeadOfHousehold, us.FilingStatus);
         Assert.AreEqual(4775.00M, us.TaxLiability);
      }

      [Test]
      public void GuidelineSupportByTimeshareAndChildren()
      {
         var supportCase = new SupportCase();
         var child = supportCase.PrimaryRelationship.AddChild();
         child.CustodianIsP2 = true;
         child.TimeWithNcp = 20M;

         // Monthly 5000 and 2000: K = (1 + 0.2) x (0.10 + 1000 / 7000); CS = K x (5000 - 0.2 x 7000).
         decimal oneChild = 1.2M * (0.10M + 1000M / 7000M) * 3600M * 12M;
         Assert.AreEqual(decimal.Round(oneChild, 6), decimal.Round(GuidelineChildSupport.AnnualP1ToP2(supportCase, 60000M, 24000M), 6));

         // A second child never with P1 halves P1's share to 10%; two children take 1.6 times.
         supportCase.PrimaryRelationship.AddChild().CustodianIsP2 = true;
         decimal twoChildren = 1.1M * (0.10M + 1000M / 7000M) * 4300M * 1.6M * 12M;
         Assert.AreEqual(decimal.Round(twoChildren, 6), decimal.Round(GuidelineChildSupport.AnnualP1ToP2(supportCase, 60000M, 24000M), 6));

         // With P2 the higher earner, at 90% of the time, K takes 2 - 0.9 and CS comes out
         // negative, K x (5000 - 0.9 x 7000): the lower earner, P1, pays.
         decimal lowerEarnerPays = 1.1M * (0.10M + 1000M / 7000M) * 1300M * 1.6M * 12M;
         Assert.AreEqual(decimal.Round(lowerEarnerPays, 6), decimal.Round(GuidelineChildSupport.AnnualP1ToP2(supportCase, 24000M, 60000M), 6));
      }

      [Test]
      public void FullModelPaysGuidelineSupport()
      {
         var model = new CaseModel();
         model.SupportCase.PrimaryRelationship.AddChild().CustodianIsP2 = true;
         Calculate(model, 2020, 120000M, 30000M);

         var composite = new SupportCaseComposite(model.SupportCase);
         Assert.Greater(new CaseReportComposite(model).OptResultComposite.P1Composite.TotalSupportPaidOut, 0M);
         Assert.AreSame(composite.p1, new UserCsPaymentComposite(composite).Payor);
      }

      [Test]
      public void OwnChildrenAndExpensesAreReadBack()
      {
         var supportCase = new SupportCase(2019);
         var child = new Child { Name = "Ann" };
         supportCase.P1.Children.Add("Ann", child);
         supportCase.P1.PerChildExpenses.Add(new PerChildExpenses(child) { ChildCareExpenses = 4000M });
         supportCase.P1.HardshipChildren.Add(child);
         supportCase.P1.HardshipChildrenFactor = 0.1 + 0.2;
         var stream = new MemoryStream();
         new CaseXmlWriter(stream).WriteCase(supportCase);

         var read = new CaseReader().Read(stream);
         Assert.AreEqual("Ann", read.P1.Children["Ann"].Name);
         Assert.AreEqual(4000M, read.P1.PerChildExpenses[0].ChildCareExpenses);
         Assert.AreEqual(2019, read.Year);
         Assert.AreEqual(0.1 + 0.2, read.P1.HardshipChildrenFactor);
         var composite = new SupportCaseComposite(read);
         Assert.IsTrue(composite.IsHardshipChild(new ChildComposite(read.P1.Children["Ann"], composite)));
      }

      private static decimal P1UsTaxLiability(SupportCase supportCase)
      {
         var model = CaseModel.GetTaxesOnlyModel();
         model.SupportCase = supportCase;
         model.Calculate();
         return model.Results.Finances.P1Finances.TaxPackage.UsTaxPackage.TaxLiability;
      }

      [Test]
      public void ACaseReadBackKeepsItsChildCareCredit()
      {
         var supportCase = new SupportCase(2019);
         supportCase.P1.Wages = 70000M;
         var child = new Child { Name = "Ann", DateOfBirth = new DateTime(2013, 5, 5) };
         supportCase.P1.Children.Add("Ann", child);
         supportCase.P1.PerChildExpenses.Add(new PerChildExpenses(child) { ChildCareExpenses = 5200M });

         // Head of household: 70000 - 18350 = 51650 taxable, 1385 + 4536 = 5921, less the 2000
         // child tax credit and 20% of 3000 in care credit, plus 5355 social security and Medicare.
         Assert.AreEqual(8676.00M, P1UsTaxLiability(supportCase));
         var stream = new MemoryStream();
         new CaseXmlWriter(stream).WriteCase(supportCase);
         Assert.AreEqual(8676.00M, P1UsTaxLiability(new CaseReader().Read(stream)));
      }

      [Test]
      public void AvailableChildCareCreditFollowsTheCalculationsRule()
      {
         var model = CaseModel.GetTaxesOnlyModel();
         var child = new Child { DateOfBirth = new DateTime(2004, 6, 1) };
         model.SupportCase.P1.Children.Add("Teen", child);
         model.SupportCase.P1.PerChildExpenses.Add(new PerChildExpenses(child) { ChildCareExpenses = 1000M });
         Calculate(model, 2019, 70000M, 0M);
         var partner = new CaseReportComposite(model).OptResultComposite.P1Composite.Partner;

         // Aged 15 at the end of 2019, past the care credit's limit of 13.
         Assert.AreEqual(0M, partner.GetAvailableChildCareCredit(child));
         child.EnableChildCareCredit = CreditQualificationMode.AlwaysQualified;
         Assert.AreEqual(200M, partner.GetAvailableChildCareCredit(child));
      }
   }
}
