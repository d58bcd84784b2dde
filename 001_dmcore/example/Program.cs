/*
 * Sets the year and both partners' wages on a taxes-only case model before calling Calculate, then
 * reads each partner's US tax liability out of that run's results. The QBI worksheet is built
 * apart from the model, so nothing from the calculation above feeds it.
 */
using System;
using west.support;
using west.tax;

namespace west.example
{
    /// <summary>
    /// Calculates the taxes of a two-partner case and one QBI worksheet, and prints them.
    /// </summary>
    internal static class Program
    {
        private static void Main()
        {
            var model = CaseModel.GetTaxesOnlyModel();
            model.SupportCase.Year = 2019;
            model.SupportCase.P1.Wages = 85000M;
            model.SupportCase.P2.Wages = 42000M;
            model.Calculate();

            var finances = model.Results.Finances;
            Console.WriteLine("Year {0}", model.SupportCase.Year);
            Console.WriteLine("P1 wages {0:N2}: US tax liability {1:N2}", model.SupportCase.P1.Wages, finances.P1Finances.TaxPackage.UsTaxPackage.TaxLiability);
            Console.WriteLine("P2 wages {0:N2}: US tax liability {1:N2}", model.SupportCase.P2.Wages, finances.P2Finances.TaxPackage.UsTaxPackage.TaxLiability);

            // Standalone worksheet: only the values set in this initializer are given to it before
            // TotalQbi is read below.
            var worksheet = new QualifiedBusinessIncomeDeduction
            {
                BusinessName = "ABC Towing",
                QualifiedBusinessIncome = 60000M,
                TaxableIncome = 180000M,
                BusinessWages = 20000M
            };
            Console.WriteLine("QBI deduction of {0}: {1:N2}", worksheet.BusinessName, worksheet.TotalQbi);
        }
    }
}
