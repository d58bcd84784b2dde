using System;
using System.Collections.Generic;
using west.tax.us;

namespace west.tax.state.ca.y2019
{
    /// <summary>
    /// A partner's California income tax (form 540) and SDI, by the rules of 2019; the bracket,
    /// deduction, credit and SDI figures are kept for each year the library covers.
    /// </summary>
    public class CaTaxPackage2019
    {
        private static readonly decimal[] Rates = { 0.01M, 0.02M, 0.04M, 0.06M, 0.08M, 0.093M, 0.103M, 0.113M, 0.123M };

        /// <summary>The mental health services tax: 1% of taxable income over 1,000,000.</summary>
        private const decimal MentalHealthRate = 0.01M;
        private const decimal MentalHealthThreshold = 1000000M;

        private static readonly Dictionary<int, Figures> Years = new Dictionary<int, Figures>
        {
            [2017] = new Figures
            {
                Single = new[] { 8223M, 19495M, 30769M, 42711M, 53980M, 275738M, 330884M, 551473M },
                HeadOfHousehold = new[] { 16457M, 38991M, 50264M, 62206M, 73477M, 375271M, 450326M, 750542M },
                StandardDeduction = 4236M, PersonalCredit = 114M, DependentCredit = 353M, SdiRate = 0.009M, SdiWageBase = 110902M
            },
            [2019] = new Figures
            {
                Single = new[] { 8809M, 20883M, 32960M, 45753M, 57824M, 295373M, 354445M, 590742M },
                HeadOfHousehold = new[] { 17618M, 41766M, 53840M, 66623M, 78694M, 401994M, 482393M, 803988M },
                StandardDeduction = 4537M, PersonalCredit = 122M, DependentCredit = 378M, SdiRate = 0.01M, SdiWageBase = 118371M
            },
            [2020] = new Figures
            {
                Single = new[] { 8932M, 21175M, 33421M, 46394M, 58634M, 299508M, 359407M, 599012M },
                HeadOfHousehold = new[] { 17876M, 42353M, 54597M, 67569M, 79812M, 407329M, 488796M, 814659M },
                StandardDeduction = 4601M, PersonalCredit = 124M, DependentCredit = 383M, SdiRate = 0.01M, SdiWageBase = 122909M
            }
        };

        public CaTaxPackage2019(int year)
        {
            if (!Years.ContainsKey(year))
            {
                throw new ArgumentException("No California tax figures for " + year, "year");
            }

            Year = year;
        }

        public int Year { get; private set; }

        public decimal Agi { get; private set; }

        public decimal TaxableIncome { get; private set; }

        public decimal IncomeTax { get; private set; }

        /// <summary>Personal and dependent exemption credits, no more than the income tax.</summary>
        public decimal ExemptionCredits { get; private set; }

        /// <summary>State disability insurance withheld from wages.</summary>
        public decimal Sdi { get; private set; }

        public decimal TaxLiability
        {
            get { return IncomeTax - ExemptionCredits + Sdi; }
        }

        /// <param name="status">A status resolved to Single, joint, separate or head of household.</param>
        internal void Compute(FilingStatus status, decimal agi, int dependents, decimal sdiWages)
        {
            var figures = Years[Year];
            bool joint = status == FilingStatus.MarriedFilingJointly;
            decimal[] tops = status == FilingStatus.HeadOfHousehold ? figures.HeadOfHousehold : figures.Single;
            decimal scale = joint ? 2M : 1M;

            Agi = agi;
            TaxableIncome = Math.Max(0M, agi - figures.StandardDeduction * (joint || status == FilingStatus.HeadOfHousehold ? 2M : 1M));
            decimal tax = 0M, bottom = 0M;
            for (int i = 0; i < Rates.Length && TaxableIncome > bottom; i++)
            {
                decimal top = i < tops.Length ? tops[i] * scale : decimal.MaxValue;
                tax += (Math.Min(TaxableIncome, top) - bottom) * Rates[i];
                bottom = top;
            }

            IncomeTax = tax + Math.Max(0M, TaxableIncome - MentalHealthThreshold) * MentalHealthRate;
            ExemptionCredits = Math.Min(IncomeTax, scale * figures.PersonalCredit + dependents * figures.DependentCredit);
            Sdi = Math.Min(Math.Max(0M, sdiWages), figures.SdiWageBase) * figures.SdiRate;
        }

        /// <summary>One year's figures; the brackets are the tops of all but the last, joint ones twice Single's.</summary>
        private class Figures
        {
            public decimal[] Single;
            public decimal[] HeadOfHousehold;
            public decimal StandardDeduction;
            public decimal PersonalCredit;
            public decimal DependentCredit;
            public decimal SdiRate;
            public decimal SdiWageBase;
        }
    }
}
