using System;
using System.Collections.Generic;

namespace west.tax.us
{
    /// <summary>
    /// The federal figures of one tax year. Arrays by status run Single, Married filing jointly,
    /// Married filing separately, Head of household.
    /// </summary>
    internal class UsTaxTable
    {
        public const decimal SocialSecurityRate = 0.062M;
        public const decimal MedicareRate = 0.0145M;
        public const decimal AdditionalMedicareRate = 0.009M;
        private static readonly decimal[] AdditionalMedicareThresholds = { 200000M, 250000M, 125000M, 200000M };

        /// <summary>Child care credit (form 2441), unchanged 2017 to 2020: expenses up to 3,000 a child, 6,000 in all, at 35% less one point for each 2,000 of AGI over 15,000, not under 20%.</summary>
        public const decimal CareExpenseLimitPerChild = 3000M;
        public const decimal CareExpenseLimit = 6000M;
        public const int CareCreditAgeLimit = 13;

        /// <summary>The child tax credit is for children under 17; it falls by 50 for each 1,000 of AGI (or part) over the threshold.</summary>
        public const int ChildTaxCreditAgeLimit = 17;

        private static readonly decimal[] Rates2017 = { 0.10M, 0.15M, 0.25M, 0.28M, 0.33M, 0.35M, 0.396M };
        private static readonly decimal[] Rates2018 = { 0.10M, 0.12M, 0.22M, 0.24M, 0.32M, 0.35M, 0.37M };

        private static readonly Dictionary<int, UsTaxTable> Tables = new Dictionary<int, UsTaxTable>
        {
            [2017] = new UsTaxTable
            {
                Rates = Rates2017,
                Brackets = new[]
                {
                    new[] { 9325M, 37950M, 91900M, 191650M, 416700M, 418400M },
                    new[] { 18650M, 75900M, 153100M, 233350M, 416700M, 470700M },
                    new[] { 9325M, 37950M, 76550M, 116675M, 208350M, 235350M },
                    new[] { 13350M, 50800M, 131200M, 212500M, 416700M, 444550M }
                },
                StandardDeductions = new[] { 6350M, 12700M, 6350M, 9350M },
                PersonalExemption = 4050M,
                ChildTaxCredit = 1000M,
                ChildTaxCreditPhaseOut = new[] { 75000M, 110000M, 55000M, 75000M },
                SocialSecurityWageBase = 127200M
            },
            [2019] = new UsTaxTable
            {
                Rates = Rates2018,
                Brackets = new[]
                {
                    new[] { 9700M, 39475M, 84200M, 160725M, 204100M, 510300M },
                    new[] { 19400M, 78950M, 168400M, 321450M, 408200M, 612350M },
                    new[] { 9700M, 39475M, 84200M, 160725M, 204100M, 306175M },
                    new[] { 13850M, 52850M, 84200M, 160700M, 204100M, 510300M }
                },
                StandardDeductions = new[] { 12200M, 24400M, 12200M, 18350M },
                ChildTaxCredit = 2000M,
                ChildTaxCreditPhaseOut = new[] { 200000M, 400000M, 200000M, 200000M },
                SocialSecurityWageBase = 132900M
            },
            [2020] = new UsTaxTable
            {
                Rates = Rates2018,
                Brackets = new[]
                {
                    new[] { 9875M, 40125M, 85525M, 163300M, 207350M, 518400M },
                    new[] { 19750M, 80250M, 171050M, 326600M, 414700M, 622050M },
                    new[] { 9875M, 40125M, 85525M, 163300M, 207350M, 311025M },
                    new[] { 14100M, 53700M, 85500M, 163300M, 207350M, 518400M }
                },
                StandardDeductions = new[] { 12400M, 24800M, 12400M, 18650M },
                ChildTaxCredit = 2000M,
                ChildTaxCreditPhaseOut = new[] { 200000M, 400000M, 200000M, 200000M },
                SocialSecurityWageBase = 137700M
            }
        };

        public decimal[] Rates { get; private set; }

        /// <summary>For each status, the top of each bracket but the last.</summary>
        public decimal[][] Brackets { get; private set; }

        public decimal[] StandardDeductions { get; private set; }

        /// <summary>Zero from 2018, when exemptions were suspended.</summary>
        public decimal PersonalExemption { get; private set; }

        public decimal ChildTaxCredit { get; private set; }

        public decimal[] ChildTaxCreditPhaseOut { get; private set; }

        public decimal SocialSecurityWageBase { get; private set; }

        public static UsTaxTable For(int year)
        {
            UsTaxTable table;
            if (!Tables.TryGetValue(year, out table))
            {
                throw new ArgumentException("No federal tax tables for " + year, "year");
            }

            return table;
        }

        /// <summary>Index of a resolved status in the arrays.</summary>
        public static int Index(FilingStatus status)
        {
            switch (status)
            {
                case FilingStatus.MarriedFilingJointly: return 1;
                case FilingStatus.MarriedFilingSeparately: return 2;
                case FilingStatus.HeadOfHousehold: return 3;
                default: return 0;
            }
        }

        /// <summary>The credit on expenses taken up to the limit, at the rate for the AGI.</summary>
        public static decimal ChildCareCredit(decimal expenses, decimal agi, decimal limit = CareExpenseLimitPerChild)
        {
            decimal steps = Math.Ceiling(Math.Max(0M, agi - 15000M) / 2000M);
            return Math.Min(expenses, limit) * Math.Max(0.20M, 0.35M - steps / 100M);
        }

        public static decimal AdditionalMedicareThreshold(FilingStatus status)
        {
            return AdditionalMedicareThresholds[Index(status)];
        }

        /// <summary>Tax on taxable income by the brackets of the status.</summary>
        public decimal IncomeTax(decimal taxableIncome, FilingStatus status)
        {
            decimal[] tops = Brackets[Index(status)];
            decimal tax = 0M, bottom = 0M;
            for (int i = 0; i < Rates.Length && taxableIncome > bottom; i++)
            {
                decimal top = i < tops.Length ? tops[i] : decimal.MaxValue;
                tax += (Math.Min(taxableIncome, top) - bottom) * Rates[i];
                bottom = top;
            }

            return tax;
        }
    }
}
