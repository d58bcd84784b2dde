using System;
using west.tax;
using west.xml.toolkit;

namespace west.support
{
    /// <summary>
    /// A person named on a case.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class Person
    {
        [DMSerialization]
        public string Name { get; set; } = "";
    }

    /// <summary>
    /// A child: of the partners' relationship, of one partner, or a stepchild.
    /// </summary>
    [DMSerialization(Recurse = true)]
    public class Child : Person
    {
        [DMSerialization]
        public DateTime DateOfBirth { get; set; }

        /// <summary>Whether P2, not P1, has custody of a child of the primary relationship.</summary>
        [DMSerialization]
        public bool CustodianIsP2 { get; set; }

        /// <summary>Percent of the time the child spends with the noncustodial parent.</summary>
        [DMSerialization]
        public decimal TimeWithNcp { get; set; }

        [DMSerialization]
        public CreditQualificationMode EnableChildTaxCredit { get; set; }

        [DMSerialization]
        public CreditQualificationMode EnableChildCareCredit { get; set; }

        [DMSerialization]
        public CreditQualificationMode EnableEarnedIncomeCredit { get; set; }

        /// <summary>Age in whole years on the given day.</summary>
        public int GetAgeAsOf(DateTime day)
        {
            int age = day.Year - DateOfBirth.Year;
            return DateOfBirth.AddYears(age) > day ? age - 1 : age;
        }
    }
}
